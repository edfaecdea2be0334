<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRename
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblPositionsName As System.Windows.Forms.Label
    Friend WithEvents txtPositionsName As System.Windows.Forms.TextBox
    Friend WithEvents Line3D2 As SellaVia.Windows.Line3D
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPositionsName = New System.Windows.Forms.Label()
        Me.txtPositionsName = New System.Windows.Forms.TextBox()
        Me.Line3D2 = New SellaVia.Windows.Line3D()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPositionsName
        '
        Me.lblPositionsName.AutoSize = True
        Me.lblPositionsName.Location = New System.Drawing.Point(12, 15)
        Me.lblPositionsName.Name = "lblPositionsName"
        Me.lblPositionsName.TabIndex = 0
        Me.lblPositionsName.Text = "Positionsname:"
        '
        'txtPositionsName
        '
        Me.txtPositionsName.Location = New System.Drawing.Point(12, 35)
        Me.txtPositionsName.Name = "txtPositionsName"
        Me.txtPositionsName.Size = New System.Drawing.Size(290, 20)
        Me.txtPositionsName.TabIndex = 1
        '
        'Line3D2
        '
        Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
        Me.Line3D2.Color2 = System.Drawing.Color.White
        Me.Line3D2.Location = New System.Drawing.Point(12, 68)
        Me.Line3D2.Name = "Line3D2"
        Me.Line3D2.Size = New System.Drawing.Size(290, 2)
        Me.Line3D2.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(146, 80)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(227, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Abbrechen"
        '
        'frmRename
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(314, 115)
        Me.Controls.Add(Me.lblPositionsName)
        Me.Controls.Add(Me.txtPositionsName)
        Me.Controls.Add(Me.Line3D2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRename"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Position umbenennen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
