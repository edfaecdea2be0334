<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContact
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

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblKontakt As System.Windows.Forms.Label
    Friend WithEvents lblDalnonoLanladex As System.Windows.Forms.Label
    Friend WithEvents lblKompetenzCenter As System.Windows.Forms.Label
    Friend WithEvents lblStrasse As System.Windows.Forms.Label
    Friend WithEvents lblStadt As System.Windows.Forms.Label
    Friend WithEvents lblStadt2 As System.Windows.Forms.Label
    Friend WithEvents lblInternet As System.Windows.Forms.Label
    Friend WithEvents lblAnsprechpartner As System.Windows.Forms.Label
    Friend WithEvents lblTelefon As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblSalesPhone As System.Windows.Forms.Label
    Friend WithEvents lblSalesFax As System.Windows.Forms.Label
    Friend WithEvents lblSalesInfo As System.Windows.Forms.Label
    Friend WithEvents lblVertrieb As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContact))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblKontakt = New System.Windows.Forms.Label()
        Me.lblDalnonoLanladex = New System.Windows.Forms.Label()
        Me.lblKompetenzCenter = New System.Windows.Forms.Label()
        Me.lblVertrieb = New System.Windows.Forms.Label()
        Me.lblStrasse = New System.Windows.Forms.Label()
        Me.lblStadt = New System.Windows.Forms.Label()
        Me.lblStadt2 = New System.Windows.Forms.Label()
        Me.lblInternet = New System.Windows.Forms.Label()
        Me.lblAnsprechpartner = New System.Windows.Forms.Label()
        Me.lblTelefon = New System.Windows.Forms.Label()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblSalesPhone = New System.Windows.Forms.Label()
        Me.lblSalesFax = New System.Windows.Forms.Label()
        Me.lblSalesInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblKontakt
        '
        resources.ApplyResources(Me.lblKontakt, "lblKontakt")
        Me.lblKontakt.BackColor = System.Drawing.Color.White
        Me.lblKontakt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKontakt.Name = "lblKontakt"
        '
        'lblDalnonoLanladex
        '
        resources.ApplyResources(Me.lblDalnonoLanladex, "lblDalnonoLanladex")
        Me.lblDalnonoLanladex.BackColor = System.Drawing.Color.White
        Me.lblDalnonoLanladex.Name = "lblDalnonoLanladex"
        '
        'lblKompetenzCenter
        '
        resources.ApplyResources(Me.lblKompetenzCenter, "lblKompetenzCenter")
        Me.lblKompetenzCenter.BackColor = System.Drawing.Color.White
        Me.lblKompetenzCenter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKompetenzCenter.Name = "lblKompetenzCenter"
        '
        'lblVertrieb
        '
        resources.ApplyResources(Me.lblVertrieb, "lblVertrieb")
        Me.lblVertrieb.BackColor = System.Drawing.Color.White
        Me.lblVertrieb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVertrieb.Name = "lblVertrieb"
        '
        'lblStrasse
        '
        resources.ApplyResources(Me.lblStrasse, "lblStrasse")
        Me.lblStrasse.BackColor = System.Drawing.Color.White
        Me.lblStrasse.Name = "lblStrasse"
        '
        'lblStadt
        '
        resources.ApplyResources(Me.lblStadt, "lblStadt")
        Me.lblStadt.BackColor = System.Drawing.Color.White
        Me.lblStadt.Name = "lblStadt"
        '
        'lblStadt2
        '
        resources.ApplyResources(Me.lblStadt2, "lblStadt2")
        Me.lblStadt2.BackColor = System.Drawing.Color.White
        Me.lblStadt2.Name = "lblStadt2"
        '
        'lblInternet
        '
        resources.ApplyResources(Me.lblInternet, "lblInternet")
        Me.lblInternet.BackColor = System.Drawing.Color.White
        Me.lblInternet.Name = "lblInternet"
        '
        'lblAnsprechpartner
        '
        resources.ApplyResources(Me.lblAnsprechpartner, "lblAnsprechpartner")
        Me.lblAnsprechpartner.BackColor = System.Drawing.Color.White
        Me.lblAnsprechpartner.Name = "lblAnsprechpartner"
        '
        'lblTelefon
        '
        resources.ApplyResources(Me.lblTelefon, "lblTelefon")
        Me.lblTelefon.BackColor = System.Drawing.Color.White
        Me.lblTelefon.Name = "lblTelefon"
        '
        'lblFax
        '
        resources.ApplyResources(Me.lblFax, "lblFax")
        Me.lblFax.BackColor = System.Drawing.Color.White
        Me.lblFax.Name = "lblFax"
        '
        'lblInfo
        '
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.BackColor = System.Drawing.Color.White
        Me.lblInfo.Name = "lblInfo"
        '
        'lblSalesPhone
        '
        resources.ApplyResources(Me.lblSalesPhone, "lblSalesPhone")
        Me.lblSalesPhone.BackColor = System.Drawing.Color.White
        Me.lblSalesPhone.Name = "lblSalesPhone"
        '
        'lblSalesFax
        '
        resources.ApplyResources(Me.lblSalesFax, "lblSalesFax")
        Me.lblSalesFax.BackColor = System.Drawing.Color.White
        Me.lblSalesFax.Name = "lblSalesFax"
        '
        'lblSalesInfo
        '
        resources.ApplyResources(Me.lblSalesInfo, "lblSalesInfo")
        Me.lblSalesInfo.BackColor = System.Drawing.Color.White
        Me.lblSalesInfo.Name = "lblSalesInfo"
        '
        'frmContact
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lblSalesInfo)
        Me.Controls.Add(Me.lblSalesFax)
        Me.Controls.Add(Me.lblSalesPhone)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.lblTelefon)
        Me.Controls.Add(Me.lblAnsprechpartner)
        Me.Controls.Add(Me.lblInternet)
        Me.Controls.Add(Me.lblStadt2)
        Me.Controls.Add(Me.lblStadt)
        Me.Controls.Add(Me.lblStrasse)
        Me.Controls.Add(Me.lblVertrieb)
        Me.Controls.Add(Me.lblKompetenzCenter)
        Me.Controls.Add(Me.lblDalnonoLanladex)
        Me.Controls.Add(Me.lblKontakt)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContact"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
End Class
