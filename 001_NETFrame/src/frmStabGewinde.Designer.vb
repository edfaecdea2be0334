<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStabGewinde
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStabGewinde))
        Me.lblGewindeLinks = New System.Windows.Forms.Label()
        Me.Line3D2 = New SellaVia.Windows.Line3D()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.panGewindeLaengeLinks = New System.Windows.Forms.Panel()
        Me.lblEinh_mm01 = New System.Windows.Forms.Label()
        Me.numGewLaenge_Links = New SellaVia.Windows.NumEdit()
        Me.lblGewLaengeLinks = New System.Windows.Forms.Label()
        Me.panGewindeLaengeRechts = New System.Windows.Forms.Panel()
        Me.lblEinh_mm02 = New System.Windows.Forms.Label()
        Me.numGewLaenge_Rechts = New SellaVia.Windows.NumEdit()
        Me.lblGewLaengeRechts = New System.Windows.Forms.Label()
        Me.lblGewindeRechts = New System.Windows.Forms.Label()
        Me.panGewindeLinks = New System.Windows.Forms.Panel()
        Me.cboGewindelaengeModusLinks = New System.Windows.Forms.ComboBox()
        Me.cboGewindetypLinks = New System.Windows.Forms.ComboBox()
        Me.lblGewindelaengeModusLinks = New System.Windows.Forms.Label()
        Me.lblGewindeTypLinks = New System.Windows.Forms.Label()
        Me.panGewindeRechts = New System.Windows.Forms.Panel()
        Me.cboGewindelaengeModusRechts = New System.Windows.Forms.ComboBox()
        Me.cboGewindetypRechts = New System.Windows.Forms.ComboBox()
        Me.lblGewindelaengeModusRechts = New System.Windows.Forms.Label()
        Me.lblGewindeTypRechts = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnSetDefaults = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.panGewindeLaengeLinks.SuspendLayout()
        Me.panGewindeLaengeRechts.SuspendLayout()
        Me.panGewindeLinks.SuspendLayout()
        Me.panGewindeRechts.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblGewindeLinks
        '
        resources.ApplyResources(Me.lblGewindeLinks, "lblGewindeLinks")
        Me.lblGewindeLinks.Name = "lblGewindeLinks"
        '
        'Line3D2
        '
        resources.ApplyResources(Me.Line3D2, "Line3D2")
        Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
        Me.Line3D2.Color2 = System.Drawing.Color.White
        Me.Line3D2.Name = "Line3D2"
        Me.Line3D2.TabStop = False
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Name = "btnOK"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblTitle.Name = "lblTitle"
        '
        'panGewindeLaengeLinks
        '
        Me.panGewindeLaengeLinks.Controls.Add(Me.lblEinh_mm01)
        Me.panGewindeLaengeLinks.Controls.Add(Me.numGewLaenge_Links)
        Me.panGewindeLaengeLinks.Controls.Add(Me.lblGewLaengeLinks)
        resources.ApplyResources(Me.panGewindeLaengeLinks, "panGewindeLaengeLinks")
        Me.panGewindeLaengeLinks.Name = "panGewindeLaengeLinks"
        '
        'lblEinh_mm01
        '
        Me.lblEinh_mm01.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblEinh_mm01, "lblEinh_mm01")
        Me.lblEinh_mm01.Name = "lblEinh_mm01"
        '
        'numGewLaenge_Links
        '
        resources.ApplyResources(Me.numGewLaenge_Links, "numGewLaenge_Links")
        Me.numGewLaenge_Links.Max = 200.0R
        Me.numGewLaenge_Links.Min = 0R
        Me.numGewLaenge_Links.Name = "numGewLaenge_Links"
        Me.numGewLaenge_Links.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.drMinToMax
        Me.numGewLaenge_Links.Value = "100"
        '
        'lblGewLaengeLinks
        '
        resources.ApplyResources(Me.lblGewLaengeLinks, "lblGewLaengeLinks")
        Me.lblGewLaengeLinks.Name = "lblGewLaengeLinks"
        '
        'panGewindeLaengeRechts
        '
        Me.panGewindeLaengeRechts.Controls.Add(Me.lblEinh_mm02)
        Me.panGewindeLaengeRechts.Controls.Add(Me.numGewLaenge_Rechts)
        Me.panGewindeLaengeRechts.Controls.Add(Me.lblGewLaengeRechts)
        resources.ApplyResources(Me.panGewindeLaengeRechts, "panGewindeLaengeRechts")
        Me.panGewindeLaengeRechts.Name = "panGewindeLaengeRechts"
        '
        'lblEinh_mm02
        '
        Me.lblEinh_mm02.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblEinh_mm02, "lblEinh_mm02")
        Me.lblEinh_mm02.Name = "lblEinh_mm02"
        '
        'numGewLaenge_Rechts
        '
        resources.ApplyResources(Me.numGewLaenge_Rechts, "numGewLaenge_Rechts")
        Me.numGewLaenge_Rechts.Max = 200.0R
        Me.numGewLaenge_Rechts.Min = 0R
        Me.numGewLaenge_Rechts.Name = "numGewLaenge_Rechts"
        Me.numGewLaenge_Rechts.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.drMinToMax
        Me.numGewLaenge_Rechts.Value = "100"
        '
        'lblGewLaengeRechts
        '
        resources.ApplyResources(Me.lblGewLaengeRechts, "lblGewLaengeRechts")
        Me.lblGewLaengeRechts.Name = "lblGewLaengeRechts"
        '
        'lblGewindeRechts
        '
        resources.ApplyResources(Me.lblGewindeRechts, "lblGewindeRechts")
        Me.lblGewindeRechts.Name = "lblGewindeRechts"
        '
        'panGewindeLinks
        '
        Me.panGewindeLinks.Controls.Add(Me.cboGewindelaengeModusLinks)
        Me.panGewindeLinks.Controls.Add(Me.cboGewindetypLinks)
        Me.panGewindeLinks.Controls.Add(Me.lblGewindelaengeModusLinks)
        Me.panGewindeLinks.Controls.Add(Me.lblGewindeTypLinks)
        Me.panGewindeLinks.Controls.Add(Me.lblGewindeLinks)
        Me.panGewindeLinks.Controls.Add(Me.panGewindeLaengeLinks)
        resources.ApplyResources(Me.panGewindeLinks, "panGewindeLinks")
        Me.panGewindeLinks.Name = "panGewindeLinks"
        '
        'cboGewindelaengeModusLinks
        '
        Me.cboGewindelaengeModusLinks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGewindelaengeModusLinks.FormattingEnabled = True
        Me.cboGewindelaengeModusLinks.Items.AddRange(New Object() {resources.GetString("cboGewindelaengeModusLinks.Items"), resources.GetString("cboGewindelaengeModusLinks.Items1"), resources.GetString("cboGewindelaengeModusLinks.Items2")})
        resources.ApplyResources(Me.cboGewindelaengeModusLinks, "cboGewindelaengeModusLinks")
        Me.cboGewindelaengeModusLinks.Name = "cboGewindelaengeModusLinks"
        '
        'cboGewindetypLinks
        '
        Me.cboGewindetypLinks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGewindetypLinks.FormattingEnabled = True
        Me.cboGewindetypLinks.Items.AddRange(New Object() {resources.GetString("cboGewindetypLinks.Items"), resources.GetString("cboGewindetypLinks.Items1"), resources.GetString("cboGewindetypLinks.Items2")})
        resources.ApplyResources(Me.cboGewindetypLinks, "cboGewindetypLinks")
        Me.cboGewindetypLinks.Name = "cboGewindetypLinks"
        '
        'lblGewindelaengeModusLinks
        '
        resources.ApplyResources(Me.lblGewindelaengeModusLinks, "lblGewindelaengeModusLinks")
        Me.lblGewindelaengeModusLinks.Name = "lblGewindelaengeModusLinks"
        '
        'lblGewindeTypLinks
        '
        resources.ApplyResources(Me.lblGewindeTypLinks, "lblGewindeTypLinks")
        Me.lblGewindeTypLinks.Name = "lblGewindeTypLinks"
        '
        'panGewindeRechts
        '
        Me.panGewindeRechts.Controls.Add(Me.cboGewindelaengeModusRechts)
        Me.panGewindeRechts.Controls.Add(Me.cboGewindetypRechts)
        Me.panGewindeRechts.Controls.Add(Me.lblGewindelaengeModusRechts)
        Me.panGewindeRechts.Controls.Add(Me.lblGewindeTypRechts)
        Me.panGewindeRechts.Controls.Add(Me.lblGewindeRechts)
        Me.panGewindeRechts.Controls.Add(Me.panGewindeLaengeRechts)
        resources.ApplyResources(Me.panGewindeRechts, "panGewindeRechts")
        Me.panGewindeRechts.Name = "panGewindeRechts"
        '
        'cboGewindelaengeModusRechts
        '
        Me.cboGewindelaengeModusRechts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGewindelaengeModusRechts.FormattingEnabled = True
        Me.cboGewindelaengeModusRechts.Items.AddRange(New Object() {resources.GetString("cboGewindelaengeModusRechts.Items"), resources.GetString("cboGewindelaengeModusRechts.Items1"), resources.GetString("cboGewindelaengeModusRechts.Items2")})
        resources.ApplyResources(Me.cboGewindelaengeModusRechts, "cboGewindelaengeModusRechts")
        Me.cboGewindelaengeModusRechts.Name = "cboGewindelaengeModusRechts"
        '
        'cboGewindetypRechts
        '
        Me.cboGewindetypRechts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGewindetypRechts.FormattingEnabled = True
        Me.cboGewindetypRechts.Items.AddRange(New Object() {resources.GetString("cboGewindetypRechts.Items"), resources.GetString("cboGewindetypRechts.Items1"), resources.GetString("cboGewindetypRechts.Items2")})
        resources.ApplyResources(Me.cboGewindetypRechts, "cboGewindetypRechts")
        Me.cboGewindetypRechts.Name = "cboGewindetypRechts"
        '
        'lblGewindelaengeModusRechts
        '
        resources.ApplyResources(Me.lblGewindelaengeModusRechts, "lblGewindelaengeModusRechts")
        Me.lblGewindelaengeModusRechts.Name = "lblGewindelaengeModusRechts"
        '
        'lblGewindeTypRechts
        '
        resources.ApplyResources(Me.lblGewindeTypRechts, "lblGewindeTypRechts")
        Me.lblGewindeTypRechts.Name = "lblGewindeTypRechts"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'btnSetDefaults
        '
        resources.ApplyResources(Me.btnSetDefaults, "btnSetDefaults")
        Me.btnSetDefaults.Name = "btnSetDefaults"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'frmStabGewinde
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panGewindeRechts)
        Me.Controls.Add(Me.panGewindeLinks)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Line3D2)
        Me.Controls.Add(Me.btnSetDefaults)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStabGewinde"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.panGewindeLaengeLinks.ResumeLayout(False)
        Me.panGewindeLaengeLinks.PerformLayout()
        Me.panGewindeLaengeRechts.ResumeLayout(False)
        Me.panGewindeLaengeRechts.PerformLayout()
        Me.panGewindeLinks.ResumeLayout(False)
        Me.panGewindeLinks.PerformLayout()
        Me.panGewindeRechts.ResumeLayout(False)
        Me.panGewindeRechts.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblGewindeLinks As Label
    Friend WithEvents Line3D2 As SellaVia.Windows.Line3D
    Friend WithEvents btnOK As Button
    Friend WithEvents lblTitle As Label
    Friend WithEvents panGewindeLaengeLinks As Panel
    Friend WithEvents lblGewLaengeLinks As Label
    Friend WithEvents numGewLaenge_Links As SellaVia.Windows.NumEdit
    Friend WithEvents panGewindeLaengeRechts As Panel
    Friend WithEvents numGewLaenge_Rechts As SellaVia.Windows.NumEdit
    Friend WithEvents lblGewLaengeRechts As Label
    Friend WithEvents lblGewindeRechts As Label
    Friend WithEvents lblEinh_mm01 As Label
    Friend WithEvents lblEinh_mm02 As Label
    Friend WithEvents panGewindeLinks As Panel
    Friend WithEvents panGewindeRechts As Panel
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cboGewindelaengeModusLinks As ComboBox
    Friend WithEvents cboGewindetypLinks As ComboBox
    Friend WithEvents lblGewindelaengeModusLinks As Label
    Friend WithEvents lblGewindeTypLinks As Label
    Friend WithEvents cboGewindelaengeModusRechts As ComboBox
    Friend WithEvents cboGewindetypRechts As ComboBox
    Friend WithEvents lblGewindelaengeModusRechts As Label
    Friend WithEvents lblGewindeTypRechts As Label
    Friend WithEvents btnSetDefaults As Button
    Friend WithEvents btnCancel As Button
End Class
