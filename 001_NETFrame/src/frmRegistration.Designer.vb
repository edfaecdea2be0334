<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistration
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents UnLockButton As System.Windows.Forms.Button
    Friend WithEvents AnswerKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lblRegKey5 As System.Windows.Forms.Label
    Friend WithEvents RequestKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lblRegKey4 As System.Windows.Forms.Label
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents RemainingTermLabel As System.Windows.Forms.Label
    Friend WithEvents ExpirationDateLabel As System.Windows.Forms.Label
    Friend WithEvents lblRemainingTerm As System.Windows.Forms.Label
    Friend WithEvents lblExpiryDate As System.Windows.Forms.Label
    Friend WithEvents VisualStatus_RegKey As SellaVia.Windows.VisualStatus
    Friend WithEvents lblRegKey8 As System.Windows.Forms.Label
    Friend WithEvents lblRegKey7 As System.Windows.Forms.Label
    Friend WithEvents lblWeb_Link As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRegKey2 As System.Windows.Forms.Label
    Friend WithEvents EMailLabel As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistration))
        Me.UnLockButton = New System.Windows.Forms.Button
        Me.AnswerKeyTextBox = New System.Windows.Forms.TextBox
        Me.lblRegKey5 = New System.Windows.Forms.Label
        Me.RequestKeyTextBox = New System.Windows.Forms.TextBox
        Me.lblRegKey4 = New System.Windows.Forms.Label
        Me.btnAbbrechen = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.RemainingTermLabel = New System.Windows.Forms.Label
        Me.ExpirationDateLabel = New System.Windows.Forms.Label
        Me.lblRemainingTerm = New System.Windows.Forms.Label
        Me.lblExpiryDate = New System.Windows.Forms.Label
        Me.VisualStatus_RegKey = New SellaVia.Windows.VisualStatus
        Me.lblRegKey8 = New System.Windows.Forms.Label
        Me.lblRegKey7 = New System.Windows.Forms.Label
        Me.lblWeb_Link = New System.Windows.Forms.LinkLabel
        Me.lblRegKey2 = New System.Windows.Forms.Label
        Me.EMailLabel = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'UnLockButton
        '
        resources.ApplyResources(Me.UnLockButton, "UnLockButton")
        Me.UnLockButton.Name = "UnLockButton"
        '
        'AnswerKeyTextBox
        '
        resources.ApplyResources(Me.AnswerKeyTextBox, "AnswerKeyTextBox")
        Me.AnswerKeyTextBox.Name = "AnswerKeyTextBox"
        '
        'lblRegKey5
        '
        resources.ApplyResources(Me.lblRegKey5, "lblRegKey5")
        Me.lblRegKey5.Name = "lblRegKey5"
        '
        'RequestKeyTextBox
        '
        resources.ApplyResources(Me.RequestKeyTextBox, "RequestKeyTextBox")
        Me.RequestKeyTextBox.Name = "RequestKeyTextBox"
        Me.RequestKeyTextBox.ReadOnly = True
        '
        'lblRegKey4
        '
        resources.ApplyResources(Me.lblRegKey4, "lblRegKey4")
        Me.lblRegKey4.Name = "lblRegKey4"
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.CausesValidation = False
        Me.btnAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnAbbrechen, "btnAbbrechen")
        Me.btnAbbrechen.Name = "btnAbbrechen"
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.OKButton, "OKButton")
        Me.OKButton.Name = "OKButton"
        '
        'RemainingTermLabel
        '
        resources.ApplyResources(Me.RemainingTermLabel, "RemainingTermLabel")
        Me.RemainingTermLabel.Name = "RemainingTermLabel"
        '
        'ExpirationDateLabel
        '
        resources.ApplyResources(Me.ExpirationDateLabel, "ExpirationDateLabel")
        Me.ExpirationDateLabel.Name = "ExpirationDateLabel"
        '
        'lblRemainingTerm
        '
        resources.ApplyResources(Me.lblRemainingTerm, "lblRemainingTerm")
        Me.lblRemainingTerm.Name = "lblRemainingTerm"
        '
        'lblExpiryDate
        '
        resources.ApplyResources(Me.lblExpiryDate, "lblExpiryDate")
        Me.lblExpiryDate.Name = "lblExpiryDate"
        '
        'VisualStatus_RegKey
        '
        Me.VisualStatus_RegKey.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.VisualStatus_RegKey, "VisualStatus_RegKey")
        Me.VisualStatus_RegKey.Name = "VisualStatus_RegKey"
        Me.VisualStatus_RegKey.Status = SellaVia.Windows.VisualStatus.eVisualStatus.NotOkey
        '
        'lblRegKey8
        '
        resources.ApplyResources(Me.lblRegKey8, "lblRegKey8")
        Me.lblRegKey8.BackColor = System.Drawing.Color.Transparent
        Me.lblRegKey8.Name = "lblRegKey8"
        '
        'lblRegKey7
        '
        resources.ApplyResources(Me.lblRegKey7, "lblRegKey7")
        Me.lblRegKey7.BackColor = System.Drawing.Color.Transparent
        Me.lblRegKey7.Name = "lblRegKey7"
        '
        'lblWeb_Link
        '
        resources.ApplyResources(Me.lblWeb_Link, "lblWeb_Link")
        Me.lblWeb_Link.Name = "lblWeb_Link"
        Me.lblWeb_Link.TabStop = True
        '
        'lblRegKey2
        '
        resources.ApplyResources(Me.lblRegKey2, "lblRegKey2")
        Me.lblRegKey2.BackColor = System.Drawing.Color.Transparent
        Me.lblRegKey2.Name = "lblRegKey2"
        '
        'EMailLabel
        '
        resources.ApplyResources(Me.EMailLabel, "EMailLabel")
        Me.EMailLabel.Name = "EMailLabel"
        Me.EMailLabel.TabStop = True
        '
        'frmRegistration
        '
        Me.AcceptButton = Me.OKButton
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAbbrechen
        Me.Controls.Add(Me.lblRegKey8)
        Me.Controls.Add(Me.lblRegKey7)
        Me.Controls.Add(Me.lblWeb_Link)
        Me.Controls.Add(Me.lblRegKey2)
        Me.Controls.Add(Me.EMailLabel)
        Me.Controls.Add(Me.VisualStatus_RegKey)
        Me.Controls.Add(Me.UnLockButton)
        Me.Controls.Add(Me.AnswerKeyTextBox)
        Me.Controls.Add(Me.lblRegKey5)
        Me.Controls.Add(Me.RequestKeyTextBox)
        Me.Controls.Add(Me.lblRegKey4)
        Me.Controls.Add(Me.btnAbbrechen)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.RemainingTermLabel)
        Me.Controls.Add(Me.ExpirationDateLabel)
        Me.Controls.Add(Me.lblRemainingTerm)
        Me.Controls.Add(Me.lblExpiryDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmRegistration"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
