<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IndexLabel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextLabel = New System.Windows.Forms.Label()
        Me.NotationLabel = New System.Windows.Forms.Label()
        Me.Index_Label = New System.Windows.Forms.Label()
        Me.MeasureLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextLabel
        '
        Me.TextLabel.AutoSize = True
        Me.TextLabel.BackColor = System.Drawing.Color.Transparent
        Me.TextLabel.Location = New System.Drawing.Point(0, 0)
        Me.TextLabel.Name = "TextLabel"
        Me.TextLabel.Size = New System.Drawing.Size(28, 13)
        Me.TextLabel.TabIndex = 0
        Me.TextLabel.Text = "Text"
        '
        'NotationLabel
        '
        Me.NotationLabel.AutoSize = True
        Me.NotationLabel.BackColor = System.Drawing.Color.Transparent
        Me.NotationLabel.Location = New System.Drawing.Point(100, 0)
        Me.NotationLabel.Name = "NotationLabel"
        Me.NotationLabel.Size = New System.Drawing.Size(14, 13)
        Me.NotationLabel.TabIndex = 1
        Me.NotationLabel.Text = "X"
        '
        'Index_Label
        '
        Me.Index_Label.AutoSize = True
        Me.Index_Label.BackColor = System.Drawing.Color.Transparent
        Me.Index_Label.Location = New System.Drawing.Point(120, 10)
        Me.Index_Label.Name = "Index_Label"
        Me.Index_Label.Size = New System.Drawing.Size(9, 13)
        Me.Index_Label.TabIndex = 2
        Me.Index_Label.Text = "i"
        '
        'MeasureLabel
        '
        Me.MeasureLabel.AutoSize = True
        Me.MeasureLabel.BackColor = System.Drawing.Color.Transparent
        Me.MeasureLabel.Location = New System.Drawing.Point(157, 0)
        Me.MeasureLabel.Name = "MeasureLabel"
        Me.MeasureLabel.Size = New System.Drawing.Size(27, 13)
        Me.MeasureLabel.TabIndex = 3
        Me.MeasureLabel.Text = "[cm]"
        '
        'IndexLabel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.MeasureLabel)
        Me.Controls.Add(Me.Index_Label)
        Me.Controls.Add(Me.NotationLabel)
        Me.Controls.Add(Me.TextLabel)
        Me.Name = "IndexLabel"
        Me.Size = New System.Drawing.Size(231, 32)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextLabel As System.Windows.Forms.Label
    Friend WithEvents NotationLabel As System.Windows.Forms.Label
    Friend WithEvents Index_Label As System.Windows.Forms.Label
    Friend WithEvents MeasureLabel As System.Windows.Forms.Label

End Class
