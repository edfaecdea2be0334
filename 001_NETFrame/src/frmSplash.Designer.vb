<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
    Me.btnStart = New System.Windows.Forms.Button()
    Me.cboLanguages = New System.Windows.Forms.ImageCombo()
    Me.panRegistration = New System.Windows.Forms.Panel()
    Me.lblHeaderText = New System.Windows.Forms.Label()
    Me.PicBetaVersion = New System.Windows.Forms.PictureBox()
    CType(Me.PicBetaVersion, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'btnStart
    '
    resources.ApplyResources(Me.btnStart, "btnStart")
    Me.btnStart.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnStart.Name = "btnStart"
    Me.btnStart.UseVisualStyleBackColor = True
    '
    'cboLanguages
    '
    resources.ApplyResources(Me.cboLanguages, "cboLanguages")
    Me.cboLanguages.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.cboLanguages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboLanguages.FormattingEnabled = True
    Me.cboLanguages.Name = "cboLanguages"
    '
    'panRegistration
    '
    resources.ApplyResources(Me.panRegistration, "panRegistration")
    Me.panRegistration.Name = "panRegistration"
    '
    'lblHeaderText
    '
    Me.lblHeaderText.AutoEllipsis = True
    resources.ApplyResources(Me.lblHeaderText, "lblHeaderText")
    Me.lblHeaderText.Name = "lblHeaderText"
    '
    'PicBetaVersion
    '
    resources.ApplyResources(Me.PicBetaVersion, "PicBetaVersion")
    Me.PicBetaVersion.Image = Global.NETFrame.My.Resources.Resources.Note_BETA
    Me.PicBetaVersion.Name = "PicBetaVersion"
    Me.PicBetaVersion.TabStop = False
    '
    'frmSplash
    '
    Me.AcceptButton = Me.btnStart
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackgroundImage = Global.NETFrame.My.Resources.Resources.detan
    Me.Controls.Add(Me.PicBetaVersion)
    Me.Controls.Add(Me.lblHeaderText)
    Me.Controls.Add(Me.panRegistration)
    Me.Controls.Add(Me.cboLanguages)
    Me.Controls.Add(Me.btnStart)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmSplash"
    CType(Me.PicBetaVersion, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents cboLanguages As System.Windows.Forms.ImageCombo
    Friend WithEvents panRegistration As System.Windows.Forms.Panel
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents PicBetaVersion As System.Windows.Forms.PictureBox
End Class
