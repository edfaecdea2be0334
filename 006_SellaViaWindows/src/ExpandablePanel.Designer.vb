<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExpandablePanel
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExpandablePanel))
        Me.DropDownButton1 = New SellaVia.Windows.DropDownButton()
        Me.SuspendLayout()
        '
        'DropDownButton1
        '
        Me.DropDownButton1.BackColor = System.Drawing.Color.Transparent
        Me.DropDownButton1.ColorDown = System.Drawing.Color.LightSteelBlue
        Me.DropDownButton1.ColorLine = System.Drawing.Color.Blue
        Me.DropDownButton1.ColorUp1 = System.Drawing.Color.White
        Me.DropDownButton1.ColorUp2 = System.Drawing.Color.SkyBlue
        Me.DropDownButton1.Image = CType(resources.GetObject("DropDownButton1.Image"), System.Drawing.Image)
        Me.DropDownButton1.Location = New System.Drawing.Point(275, 3)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(18, 18)
        Me.DropDownButton1.Style = SellaVia.Windows.DropDownButton.ButtonStyle.Down
        Me.DropDownButton1.TabIndex = 21
        Me.DropDownButton1.TabStop = False
        '
        'ExpandablePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.DropDownButton1)
        Me.Name = "ExpandablePanel"
        Me.Size = New System.Drawing.Size(298, 167)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DropDownButton1 As SellaVia.Windows.DropDownButton

End Class
