<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAbout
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

    Friend WithEvents lblProgVersion_short As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblProgVersion_full As System.Windows.Forms.Label
    Friend WithEvents panBackground_Ersteller As System.Windows.Forms.Panel
    Friend WithEvents lblBackgrErsteller As System.Windows.Forms.Label
    Friend WithEvents picDalnonoGroupLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblInternet As Label
    Friend WithEvents picProgramLogo As PictureBox
    Friend WithEvents lblStrasse As Label
    Friend WithEvents lblStadt As Label
    Friend WithEvents lblTelefon As Label
    Friend WithEvents lblFax As Label
    Friend WithEvents lblErsteller As Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.lblProgVersion_short = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblProgVersion_full = New System.Windows.Forms.Label()
        Me.lblEMail = New System.Windows.Forms.Label()
        Me.linkWeb = New System.Windows.Forms.LinkLabel()
        Me.linkEMail = New System.Windows.Forms.LinkLabel()
        Me.panBackground_Ersteller = New System.Windows.Forms.Panel()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.lblTelefon = New System.Windows.Forms.Label()
        Me.lblStadt = New System.Windows.Forms.Label()
        Me.lblStrasse = New System.Windows.Forms.Label()
        Me.lblErsteller = New System.Windows.Forms.Label()
        Me.lblInternet = New System.Windows.Forms.Label()
        Me.picDalnonoGroupLogo = New System.Windows.Forms.PictureBox()
        Me.lblBackgrErsteller = New System.Windows.Forms.Label()
        Me.picProgramLogo = New System.Windows.Forms.PictureBox()
        Me.panBackground_Ersteller.SuspendLayout()
        CType(Me.picDalnonoGroupLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgramLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblProgVersion_short
        '
        resources.ApplyResources(Me.lblProgVersion_short, "lblProgVersion_short")
        Me.lblProgVersion_short.BackColor = System.Drawing.Color.Transparent
        Me.lblProgVersion_short.Name = "lblProgVersion_short"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblProgVersion_full
        '
        resources.ApplyResources(Me.lblProgVersion_full, "lblProgVersion_full")
        Me.lblProgVersion_full.Name = "lblProgVersion_full"
        '
        'lblEMail
        '
        Me.lblEMail.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblEMail, "lblEMail")
        Me.lblEMail.Name = "lblEMail"
        '
        'linkWeb
        '
        resources.ApplyResources(Me.linkWeb, "linkWeb")
        Me.linkWeb.BackColor = System.Drawing.Color.White
        Me.linkWeb.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkWeb.Name = "linkWeb"
        Me.linkWeb.TabStop = True
        '
        'linkEMail
        '
        resources.ApplyResources(Me.linkEMail, "linkEMail")
        Me.linkEMail.BackColor = System.Drawing.Color.White
        Me.linkEMail.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkEMail.Name = "linkEMail"
        Me.linkEMail.TabStop = True
        '
        'panBackground_Ersteller
        '
        Me.panBackground_Ersteller.Controls.Add(Me.lblFax)
        Me.panBackground_Ersteller.Controls.Add(Me.lblTelefon)
        Me.panBackground_Ersteller.Controls.Add(Me.lblStadt)
        Me.panBackground_Ersteller.Controls.Add(Me.lblStrasse)
        Me.panBackground_Ersteller.Controls.Add(Me.lblErsteller)
        Me.panBackground_Ersteller.Controls.Add(Me.linkWeb)
        Me.panBackground_Ersteller.Controls.Add(Me.lblInternet)
        Me.panBackground_Ersteller.Controls.Add(Me.linkEMail)
        Me.panBackground_Ersteller.Controls.Add(Me.lblEMail)
        Me.panBackground_Ersteller.Controls.Add(Me.picDalnonoGroupLogo)
        Me.panBackground_Ersteller.Controls.Add(Me.lblBackgrErsteller)
        resources.ApplyResources(Me.panBackground_Ersteller, "panBackground_Ersteller")
        Me.panBackground_Ersteller.Name = "panBackground_Ersteller"
        '
        'lblFax
        '
        resources.ApplyResources(Me.lblFax, "lblFax")
        Me.lblFax.BackColor = System.Drawing.Color.White
        Me.lblFax.Name = "lblFax"
        '
        'lblTelefon
        '
        resources.ApplyResources(Me.lblTelefon, "lblTelefon")
        Me.lblTelefon.BackColor = System.Drawing.Color.White
        Me.lblTelefon.Name = "lblTelefon"
        '
        'lblStadt
        '
        resources.ApplyResources(Me.lblStadt, "lblStadt")
        Me.lblStadt.BackColor = System.Drawing.Color.White
        Me.lblStadt.Name = "lblStadt"
        '
        'lblStrasse
        '
        resources.ApplyResources(Me.lblStrasse, "lblStrasse")
        Me.lblStrasse.BackColor = System.Drawing.Color.White
        Me.lblStrasse.Name = "lblStrasse"
        '
        'lblErsteller
        '
        Me.lblErsteller.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblErsteller, "lblErsteller")
        Me.lblErsteller.Name = "lblErsteller"
        '
        'lblInternet
        '
        Me.lblInternet.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblInternet, "lblInternet")
        Me.lblInternet.Name = "lblInternet"
        '
        'picDalnonoGroupLogo
        '
        Me.picDalnonoGroupLogo.BackColor = System.Drawing.Color.White
        Me.picDalnonoGroupLogo.Image = My.Resources.DALNONO_logo
        resources.ApplyResources(Me.picDalnonoGroupLogo, "picDalnonoGroupLogo")
        Me.picDalnonoGroupLogo.Name = "picDalnonoGroupLogo"
        Me.picDalnonoGroupLogo.TabStop = False
        '
        'lblBackgrErsteller
        '
        Me.lblBackgrErsteller.BackColor = System.Drawing.Color.White
        Me.lblBackgrErsteller.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblBackgrErsteller, "lblBackgrErsteller")
        Me.lblBackgrErsteller.Name = "lblBackgrErsteller"
        '
        'picProgramLogo
        '
        Me.picProgramLogo.Image = My.Resources.DETAN_D_klein
        resources.ApplyResources(Me.picProgramLogo, "picProgramLogo")
        Me.picProgramLogo.Name = "picProgramLogo"
        Me.picProgramLogo.TabStop = False
        '
        'frmAbout
        '
        Me.AcceptButton = Me.btnClose
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.panBackground_Ersteller)
        Me.Controls.Add(Me.lblProgVersion_full)
        Me.Controls.Add(Me.picProgramLogo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblProgVersion_short)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.panBackground_Ersteller.ResumeLayout(False)
        Me.panBackground_Ersteller.PerformLayout()
        CType(Me.picDalnonoGroupLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgramLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents linkEMail As System.Windows.Forms.LinkLabel
    Friend WithEvents linkWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents lblEMail As System.Windows.Forms.Label
End Class
