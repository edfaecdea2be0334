<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInput
    Inherits NETFrame.frmBasis

    'Form überschreibt Dispose, um die Komponentenliste zu bereinigen.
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

    Friend WithEvents btnCalculation As System.Windows.Forms.Button
    Friend WithEvents panBackground_Bottom As System.Windows.Forms.Panel
    Friend WithEvents panBackgroundTop As System.Windows.Forms.Panel
    Friend WithEvents panBackground As System.Windows.Forms.Panel
    Friend WithEvents panHelpOffset As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnAdoptPosition As System.Windows.Forms.Button
    Friend WithEvents cboCalcNorm As System.Windows.Forms.ComboBox
    Friend WithEvents lblCalcNorm As System.Windows.Forms.Label
    Friend WithEvents lblGammaM2 As System.Windows.Forms.Label
    Friend WithEvents numGammaM2 As SellaVia.Windows.NumEdit
    Friend WithEvents lblGammaM1 As System.Windows.Forms.Label
    Friend WithEvents lblGammaM0 As System.Windows.Forms.Label
    Friend WithEvents panBerechnVorschrift As System.Windows.Forms.Panel
    Friend WithEvents panBemessung As System.Windows.Forms.Panel
    Friend WithEvents btnRohrDt As System.Windows.Forms.Button
    Friend WithEvents cboMatAusfuehrung As System.Windows.Forms.ComboBox
    Friend WithEvents lblMatAusfuehrung As System.Windows.Forms.Label
    Friend WithEvents numAnzahl As SellaVia.Windows.NumEdit
    Friend WithEvents panTeilsicherheit As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents gf_NumEdit As SellaVia.Windows.NumEdit
    Friend WithEvents gm_NumEdit As SellaVia.Windows.NumEdit
    Friend WithEvents lblTeilsicherheit As System.Windows.Forms.Label
    Friend WithEvents lblEinwirkung As System.Windows.Forms.Label
    Friend WithEvents lblMaterial As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents fyk_NumEdit As SellaVia.Windows.NumEdit
    Friend WithEvents cboGabel As System.Windows.Forms.ComboBox
    Friend WithEvents lblMassEinheit_EModul As System.Windows.Forms.Label
    Friend WithEvents lblEModul As System.Windows.Forms.Label
    Friend WithEvents EMod_NumEdit As SellaVia.Windows.NumEdit
    Friend WithEvents cboStabTyp As System.Windows.Forms.ComboBox
    Friend WithEvents lblStab As System.Windows.Forms.Label
    Friend WithEvents cboRohr As System.Windows.Forms.ComboBox
    Friend WithEvents lblRohr As System.Windows.Forms.Label
    Friend WithEvents radDruckstab As System.Windows.Forms.RadioButton
    Friend WithEvents lblGabel As System.Windows.Forms.Label
    Friend WithEvents numNz_Zugkraft As SellaVia.Windows.NumEdit
    Friend WithEvents radZugstab As System.Windows.Forms.RadioButton
    Friend WithEvents numNd_Druckkraft As SellaVia.Windows.NumEdit
    Friend WithEvents numSysLaenge As SellaVia.Windows.NumEdit
    Friend WithEvents txtPositionName As System.Windows.Forms.TextBox
    Friend WithEvents lblZugkraft As System.Windows.Forms.Label
    Friend WithEvents lblDruckkraft As System.Windows.Forms.Label
    Friend WithEvents lblSystemlaenge As System.Windows.Forms.Label
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents lblMassEinheit_Zugkraft As System.Windows.Forms.Label
    Friend WithEvents lblMassEinheit_Druckkraft As System.Windows.Forms.Label
    Friend WithEvents lblMassEinheit_SystemLaenge As System.Windows.Forms.Label
    Friend WithEvents lblMaterialNorm As System.Windows.Forms.Label
    Friend WithEvents cboMaterialNorm As System.Windows.Forms.ComboBox
    Friend WithEvents lblMassEinheit_Zugfestigkeit As System.Windows.Forms.Label
    Friend WithEvents lblMassEinheit_Streckgrenze As System.Windows.Forms.Label
    Friend WithEvents lblZugfestigkeit As System.Windows.Forms.Label
    Friend WithEvents lblStreckgrenze As System.Windows.Forms.Label
    Friend WithEvents fuk_NumEdit As SellaVia.Windows.NumEdit
    Friend WithEvents lblAnzahl As System.Windows.Forms.Label
    Friend WithEvents ImgCboBerechnVorschrift As System.Windows.Forms.ImageCombo
    Friend WithEvents btnLieferzeitRohre As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtKdnPraegung As System.Windows.Forms.TextBox
    Friend WithEvents lblKdnPraegung As System.Windows.Forms.Label
    Friend WithEvents numUpDownGammaM2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numUpDownGammaM1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numUpDownGammaM0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents lblBemerkung As System.Windows.Forms.Label
    Friend WithEvents numGammaM1 As SellaVia.Windows.NumEdit

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInput))
        Me.btnCalculation = New System.Windows.Forms.Button()
        Me.panBackgroundTop = New System.Windows.Forms.Panel()
        Me.panBemessung = New System.Windows.Forms.Panel()
        Me.txtBemerkung = New System.Windows.Forms.TextBox()
        Me.lblBemerkung = New System.Windows.Forms.Label()
        Me.btnLieferzeitRohre = New System.Windows.Forms.Button()
        Me.btnRohrDt = New System.Windows.Forms.Button()
        Me.cboMatAusfuehrung = New System.Windows.Forms.ComboBox()
        Me.lblMatAusfuehrung = New System.Windows.Forms.Label()
        Me.numAnzahl = New SellaVia.Windows.NumEdit()
        Me.fyk_NumEdit = New SellaVia.Windows.NumEdit()
        Me.cboGabel = New System.Windows.Forms.ComboBox()
        Me.lblMassEinheit_EModul = New System.Windows.Forms.Label()
        Me.lblEModul = New System.Windows.Forms.Label()
        Me.EMod_NumEdit = New SellaVia.Windows.NumEdit()
        Me.cboStabTyp = New System.Windows.Forms.ComboBox()
        Me.lblStab = New System.Windows.Forms.Label()
        Me.cboRohr = New System.Windows.Forms.ComboBox()
        Me.lblRohr = New System.Windows.Forms.Label()
        Me.radDruckstab = New System.Windows.Forms.RadioButton()
        Me.lblGabel = New System.Windows.Forms.Label()
        Me.numNz_Zugkraft = New SellaVia.Windows.NumEdit()
        Me.radZugstab = New System.Windows.Forms.RadioButton()
        Me.numNd_Druckkraft = New SellaVia.Windows.NumEdit()
        Me.numSysLaenge = New SellaVia.Windows.NumEdit()
        Me.txtKdnPraegung = New System.Windows.Forms.TextBox()
        Me.txtPositionName = New System.Windows.Forms.TextBox()
        Me.lblZugkraft = New System.Windows.Forms.Label()
        Me.lblDruckkraft = New System.Windows.Forms.Label()
        Me.lblSystemlaenge = New System.Windows.Forms.Label()
        Me.lblKdnPraegung = New System.Windows.Forms.Label()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.lblMassEinheit_Zugkraft = New System.Windows.Forms.Label()
        Me.lblMassEinheit_Druckkraft = New System.Windows.Forms.Label()
        Me.lblMassEinheit_SystemLaenge = New System.Windows.Forms.Label()
        Me.lblMaterialNorm = New System.Windows.Forms.Label()
        Me.cboMaterialNorm = New System.Windows.Forms.ComboBox()
        Me.lblMassEinheit_Zugfestigkeit = New System.Windows.Forms.Label()
        Me.lblMassEinheit_Streckgrenze = New System.Windows.Forms.Label()
        Me.lblZugfestigkeit = New System.Windows.Forms.Label()
        Me.lblStreckgrenze = New System.Windows.Forms.Label()
        Me.fuk_NumEdit = New SellaVia.Windows.NumEdit()
        Me.lblAnzahl = New System.Windows.Forms.Label()
        Me.panBerechnVorschrift = New System.Windows.Forms.Panel()
        Me.numUpDownGammaM2 = New System.Windows.Forms.NumericUpDown()
        Me.numUpDownGammaM1 = New System.Windows.Forms.NumericUpDown()
        Me.numUpDownGammaM0 = New System.Windows.Forms.NumericUpDown()
        Me.ImgCboBerechnVorschrift = New System.Windows.Forms.ImageCombo()
        Me.lblCalcNorm = New System.Windows.Forms.Label()
        Me.lblGammaM0 = New System.Windows.Forms.Label()
        Me.lblGammaM1 = New System.Windows.Forms.Label()
        Me.lblGammaM2 = New System.Windows.Forms.Label()
        Me.numGammaM1 = New SellaVia.Windows.NumEdit()
        Me.cboCalcNorm = New System.Windows.Forms.ComboBox()
        Me.numGammaM2 = New SellaVia.Windows.NumEdit()
        Me.panTeilsicherheit = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gf_NumEdit = New SellaVia.Windows.NumEdit()
        Me.gm_NumEdit = New SellaVia.Windows.NumEdit()
        Me.lblTeilsicherheit = New System.Windows.Forms.Label()
        Me.lblEinwirkung = New System.Windows.Forms.Label()
        Me.lblMaterial = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.panBackground_Bottom = New System.Windows.Forms.Panel()
        Me.btnAdoptPosition = New System.Windows.Forms.Button()
        Me.panBackground = New System.Windows.Forms.Panel()
        Me.panHelpOffset = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panBackgroundTop.SuspendLayout()
        Me.panBemessung.SuspendLayout()
        Me.panBerechnVorschrift.SuspendLayout()
        CType(Me.numUpDownGammaM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUpDownGammaM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUpDownGammaM0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panTeilsicherheit.SuspendLayout()
        Me.panBackground_Bottom.SuspendLayout()
        Me.panBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCalculation
        '
        Me.btnCalculation.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnCalculation, "btnCalculation")
        Me.btnCalculation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCalculation.Name = "btnCalculation"
        Me.btnCalculation.UseVisualStyleBackColor = False
        '
        'panBackgroundTop
        '
        resources.ApplyResources(Me.panBackgroundTop, "panBackgroundTop")
        Me.panBackgroundTop.Controls.Add(Me.panBemessung)
        Me.panBackgroundTop.Controls.Add(Me.panBerechnVorschrift)
        Me.panBackgroundTop.Controls.Add(Me.panTeilsicherheit)
        Me.panBackgroundTop.Name = "panBackgroundTop"
        '
        'panBemessung
        '
        Me.panBemessung.Controls.Add(Me.txtBemerkung)
        Me.panBemessung.Controls.Add(Me.lblBemerkung)
        Me.panBemessung.Controls.Add(Me.btnLieferzeitRohre)
        Me.panBemessung.Controls.Add(Me.btnRohrDt)
        Me.panBemessung.Controls.Add(Me.cboMatAusfuehrung)
        Me.panBemessung.Controls.Add(Me.lblMatAusfuehrung)
        Me.panBemessung.Controls.Add(Me.numAnzahl)
        Me.panBemessung.Controls.Add(Me.fyk_NumEdit)
        Me.panBemessung.Controls.Add(Me.cboGabel)
        Me.panBemessung.Controls.Add(Me.lblMassEinheit_EModul)
        Me.panBemessung.Controls.Add(Me.lblEModul)
        Me.panBemessung.Controls.Add(Me.EMod_NumEdit)
        Me.panBemessung.Controls.Add(Me.cboStabTyp)
        Me.panBemessung.Controls.Add(Me.lblStab)
        Me.panBemessung.Controls.Add(Me.cboRohr)
        Me.panBemessung.Controls.Add(Me.lblRohr)
        Me.panBemessung.Controls.Add(Me.radDruckstab)
        Me.panBemessung.Controls.Add(Me.lblGabel)
        Me.panBemessung.Controls.Add(Me.numNz_Zugkraft)
        Me.panBemessung.Controls.Add(Me.radZugstab)
        Me.panBemessung.Controls.Add(Me.numNd_Druckkraft)
        Me.panBemessung.Controls.Add(Me.numSysLaenge)
        Me.panBemessung.Controls.Add(Me.txtKdnPraegung)
        Me.panBemessung.Controls.Add(Me.txtPositionName)
        Me.panBemessung.Controls.Add(Me.lblZugkraft)
        Me.panBemessung.Controls.Add(Me.lblDruckkraft)
        Me.panBemessung.Controls.Add(Me.lblSystemlaenge)
        Me.panBemessung.Controls.Add(Me.lblKdnPraegung)
        Me.panBemessung.Controls.Add(Me.lblPosition)
        Me.panBemessung.Controls.Add(Me.lblMassEinheit_Zugkraft)
        Me.panBemessung.Controls.Add(Me.lblMassEinheit_Druckkraft)
        Me.panBemessung.Controls.Add(Me.lblMassEinheit_SystemLaenge)
        Me.panBemessung.Controls.Add(Me.lblMaterialNorm)
        Me.panBemessung.Controls.Add(Me.cboMaterialNorm)
        Me.panBemessung.Controls.Add(Me.lblMassEinheit_Zugfestigkeit)
        Me.panBemessung.Controls.Add(Me.lblMassEinheit_Streckgrenze)
        Me.panBemessung.Controls.Add(Me.lblZugfestigkeit)
        Me.panBemessung.Controls.Add(Me.lblStreckgrenze)
        Me.panBemessung.Controls.Add(Me.fuk_NumEdit)
        Me.panBemessung.Controls.Add(Me.lblAnzahl)
        resources.ApplyResources(Me.panBemessung, "panBemessung")
        Me.panBemessung.Name = "panBemessung"
        '
        'txtBemerkung
        '
        resources.ApplyResources(Me.txtBemerkung, "txtBemerkung")
        Me.txtBemerkung.Name = "txtBemerkung"
        '
        'lblBemerkung
        '
        Me.lblBemerkung.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblBemerkung, "lblBemerkung")
        Me.lblBemerkung.Name = "lblBemerkung"
        '
        'btnLieferzeitRohre
        '
        Me.btnLieferzeitRohre.FlatAppearance.BorderSize = 0
        Me.btnLieferzeitRohre.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.btnLieferzeitRohre.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnLieferzeitRohre, "btnLieferzeitRohre")
        Me.btnLieferzeitRohre.Name = "btnLieferzeitRohre"
        Me.ToolTip1.SetToolTip(Me.btnLieferzeitRohre, resources.GetString("btnLieferzeitRohre.ToolTip"))
        Me.btnLieferzeitRohre.UseVisualStyleBackColor = True
        '
        'btnRohrDt
        '
        resources.ApplyResources(Me.btnRohrDt, "btnRohrDt")
        Me.btnRohrDt.Name = "btnRohrDt"
        Me.btnRohrDt.Visible = True
        '
        'cboMatAusfuehrung
        '
        Me.cboMatAusfuehrung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMatAusfuehrung, "cboMatAusfuehrung")
        Me.cboMatAusfuehrung.Name = "cboMatAusfuehrung"
        '
        'lblMatAusfuehrung
        '
        Me.lblMatAusfuehrung.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMatAusfuehrung, "lblMatAusfuehrung")
        Me.lblMatAusfuehrung.Name = "lblMatAusfuehrung"
        '
        'numAnzahl
        '
        resources.ApplyResources(Me.numAnzahl, "numAnzahl")
        Me.numAnzahl.Max = 5000.0R
        Me.numAnzahl.Min = 0.0R
        Me.numAnzahl.Name = "numAnzahl"
        Me.numAnzahl.RangeOfValue = CType(3, SellaVia.Windows.NumEdit.RangeValue)
        Me.numAnzahl.Value = "1"
        '
        'fyk_NumEdit
        '
        resources.ApplyResources(Me.fyk_NumEdit, "fyk_NumEdit")
        Me.fyk_NumEdit.Max = 1000.0R
        Me.fyk_NumEdit.Min = 0.0R
        Me.fyk_NumEdit.Name = "fyk_NumEdit"
        Me.fyk_NumEdit.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.fyk_NumEdit.ReadOnly = True
        Me.fyk_NumEdit.Value = "0"
        '
        'cboGabel
        '
        Me.cboGabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGabel, "cboGabel")
        Me.cboGabel.Items.AddRange(New Object() {resources.GetString("cboGabel.Items"), resources.GetString("cboGabel.Items1"), resources.GetString("cboGabel.Items2"), resources.GetString("cboGabel.Items3")})
        Me.cboGabel.Name = "cboGabel"
        '
        'lblMassEinheit_EModul
        '
        Me.lblMassEinheit_EModul.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMassEinheit_EModul, "lblMassEinheit_EModul")
        Me.lblMassEinheit_EModul.Name = "lblMassEinheit_EModul"
        '
        'lblEModul
        '
        Me.lblEModul.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblEModul, "lblEModul")
        Me.lblEModul.Name = "lblEModul"
        '
        'EMod_NumEdit
        '
        resources.ApplyResources(Me.EMod_NumEdit, "EMod_NumEdit")
        Me.EMod_NumEdit.Max = 500000.0R
        Me.EMod_NumEdit.Min = 0.0R
        Me.EMod_NumEdit.Name = "EMod_NumEdit"
        Me.EMod_NumEdit.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.EMod_NumEdit.ReadOnly = True
        Me.EMod_NumEdit.Value = "0"
        '
        'cboStabTyp
        '
        Me.cboStabTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboStabTyp, "cboStabTyp")
        Me.cboStabTyp.Items.AddRange(New Object() {resources.GetString("cboStabTyp.Items"), resources.GetString("cboStabTyp.Items1")})
        Me.cboStabTyp.Name = "cboStabTyp"
        '
        'lblStab
        '
        Me.lblStab.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblStab, "lblStab")
        Me.lblStab.Name = "lblStab"
        '
        'cboRohr
        '
        Me.cboRohr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboRohr, "cboRohr")
        Me.cboRohr.Items.AddRange(New Object() {resources.GetString("cboRohr.Items"), resources.GetString("cboRohr.Items1"), resources.GetString("cboRohr.Items2"), resources.GetString("cboRohr.Items3"), resources.GetString("cboRohr.Items4"), resources.GetString("cboRohr.Items5"), resources.GetString("cboRohr.Items6"), resources.GetString("cboRohr.Items7")})
        Me.cboRohr.Name = "cboRohr"
        '
        'lblRohr
        '
        Me.lblRohr.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblRohr, "lblRohr")
        Me.lblRohr.Name = "lblRohr"
        '
        'radDruckstab
        '
        resources.ApplyResources(Me.radDruckstab, "radDruckstab")
        Me.radDruckstab.Checked = True
        Me.radDruckstab.Name = "radDruckstab"
        Me.radDruckstab.TabStop = True
        '
        'lblGabel
        '
        Me.lblGabel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblGabel, "lblGabel")
        Me.lblGabel.Name = "lblGabel"
        '
        'numNz_Zugkraft
        '
        resources.ApplyResources(Me.numNz_Zugkraft, "numNz_Zugkraft")
        Me.numNz_Zugkraft.Max = 5000.0R
        Me.numNz_Zugkraft.Min = 0.0R
        Me.numNz_Zugkraft.Name = "numNz_Zugkraft"
        Me.numNz_Zugkraft.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.numNz_Zugkraft.Value = "0"
        '
        'radZugstab
        '
        resources.ApplyResources(Me.radZugstab, "radZugstab")
        Me.radZugstab.Name = "radZugstab"
        '
        'numNd_Druckkraft
        '
        resources.ApplyResources(Me.numNd_Druckkraft, "numNd_Druckkraft")
        Me.numNd_Druckkraft.Max = 5000.0R
        Me.numNd_Druckkraft.Min = 0.0R
        Me.numNd_Druckkraft.Name = "numNd_Druckkraft"
        Me.numNd_Druckkraft.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.numNd_Druckkraft.Value = "0"
        '
        'numSysLaenge
        '
        resources.ApplyResources(Me.numSysLaenge, "numSysLaenge")
        Me.numSysLaenge.Max = 20000.0R
        Me.numSysLaenge.Min = 0.0R
        Me.numSysLaenge.Name = "numSysLaenge"
        Me.numSysLaenge.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.numSysLaenge.Value = "1000"
        '
        'txtKdnPraegung
        '
        resources.ApplyResources(Me.txtKdnPraegung, "txtKdnPraegung")
        Me.txtKdnPraegung.Name = "txtKdnPraegung"
        '
        'txtPositionName
        '
        resources.ApplyResources(Me.txtPositionName, "txtPositionName")
        Me.txtPositionName.Name = "txtPositionName"
        '
        'lblZugkraft
        '
        Me.lblZugkraft.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblZugkraft, "lblZugkraft")
        Me.lblZugkraft.Name = "lblZugkraft"
        '
        'lblDruckkraft
        '
        Me.lblDruckkraft.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDruckkraft, "lblDruckkraft")
        Me.lblDruckkraft.Name = "lblDruckkraft"
        '
        'lblSystemlaenge
        '
        Me.lblSystemlaenge.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblSystemlaenge, "lblSystemlaenge")
        Me.lblSystemlaenge.Name = "lblSystemlaenge"
        '
        'lblKdnPraegung
        '
        Me.lblKdnPraegung.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblKdnPraegung, "lblKdnPraegung")
        Me.lblKdnPraegung.Name = "lblKdnPraegung"
        '
        'lblPosition
        '
        Me.lblPosition.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblPosition, "lblPosition")
        Me.lblPosition.Name = "lblPosition"
        '
        'lblMassEinheit_Zugkraft
        '
        Me.lblMassEinheit_Zugkraft.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMassEinheit_Zugkraft, "lblMassEinheit_Zugkraft")
        Me.lblMassEinheit_Zugkraft.Name = "lblMassEinheit_Zugkraft"
        '
        'lblMassEinheit_Druckkraft
        '
        Me.lblMassEinheit_Druckkraft.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMassEinheit_Druckkraft, "lblMassEinheit_Druckkraft")
        Me.lblMassEinheit_Druckkraft.Name = "lblMassEinheit_Druckkraft"
        '
        'lblMassEinheit_SystemLaenge
        '
        Me.lblMassEinheit_SystemLaenge.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMassEinheit_SystemLaenge, "lblMassEinheit_SystemLaenge")
        Me.lblMassEinheit_SystemLaenge.Name = "lblMassEinheit_SystemLaenge"
        '
        'lblMaterialNorm
        '
        Me.lblMaterialNorm.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMaterialNorm, "lblMaterialNorm")
        Me.lblMaterialNorm.Name = "lblMaterialNorm"
        '
        'cboMaterialNorm
        '
        Me.cboMaterialNorm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMaterialNorm, "cboMaterialNorm")
        Me.cboMaterialNorm.Name = "cboMaterialNorm"
        '
        'lblMassEinheit_Zugfestigkeit
        '
        Me.lblMassEinheit_Zugfestigkeit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMassEinheit_Zugfestigkeit, "lblMassEinheit_Zugfestigkeit")
        Me.lblMassEinheit_Zugfestigkeit.Name = "lblMassEinheit_Zugfestigkeit"
        '
        'lblMassEinheit_Streckgrenze
        '
        Me.lblMassEinheit_Streckgrenze.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMassEinheit_Streckgrenze, "lblMassEinheit_Streckgrenze")
        Me.lblMassEinheit_Streckgrenze.Name = "lblMassEinheit_Streckgrenze"
        '
        'lblZugfestigkeit
        '
        Me.lblZugfestigkeit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblZugfestigkeit, "lblZugfestigkeit")
        Me.lblZugfestigkeit.Name = "lblZugfestigkeit"
        '
        'lblStreckgrenze
        '
        Me.lblStreckgrenze.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblStreckgrenze, "lblStreckgrenze")
        Me.lblStreckgrenze.Name = "lblStreckgrenze"
        '
        'fuk_NumEdit
        '
        resources.ApplyResources(Me.fuk_NumEdit, "fuk_NumEdit")
        Me.fuk_NumEdit.Max = 1000.0R
        Me.fuk_NumEdit.Min = 0.0R
        Me.fuk_NumEdit.Name = "fuk_NumEdit"
        Me.fuk_NumEdit.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.fuk_NumEdit.ReadOnly = True
        Me.fuk_NumEdit.Value = "0"
        '
        'lblAnzahl
        '
        Me.lblAnzahl.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblAnzahl, "lblAnzahl")
        Me.lblAnzahl.Name = "lblAnzahl"
        '
        'panBerechnVorschrift
        '
        Me.panBerechnVorschrift.Controls.Add(Me.numUpDownGammaM2)
        Me.panBerechnVorschrift.Controls.Add(Me.numUpDownGammaM1)
        Me.panBerechnVorschrift.Controls.Add(Me.numUpDownGammaM0)
        Me.panBerechnVorschrift.Controls.Add(Me.ImgCboBerechnVorschrift)
        Me.panBerechnVorschrift.Controls.Add(Me.lblCalcNorm)
        Me.panBerechnVorschrift.Controls.Add(Me.lblGammaM0)
        Me.panBerechnVorschrift.Controls.Add(Me.lblGammaM1)
        Me.panBerechnVorschrift.Controls.Add(Me.lblGammaM2)
        Me.panBerechnVorschrift.Controls.Add(Me.numGammaM1)
        Me.panBerechnVorschrift.Controls.Add(Me.cboCalcNorm)
        Me.panBerechnVorschrift.Controls.Add(Me.numGammaM2)
        resources.ApplyResources(Me.panBerechnVorschrift, "panBerechnVorschrift")
        Me.panBerechnVorschrift.Name = "panBerechnVorschrift"
        '
        'numUpDownGammaM2
        '
        Me.numUpDownGammaM2.DecimalPlaces = 2
        resources.ApplyResources(Me.numUpDownGammaM2, "numUpDownGammaM2")
        Me.numUpDownGammaM2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numUpDownGammaM2.Minimum = New Decimal(New Integer() {110, 0, 0, 131072})
        Me.numUpDownGammaM2.Name = "numUpDownGammaM2"
        Me.numUpDownGammaM2.Value = New Decimal(New Integer() {125, 0, 0, 131072})
        '
        'numUpDownGammaM1
        '
        Me.numUpDownGammaM1.DecimalPlaces = 2
        resources.ApplyResources(Me.numUpDownGammaM1, "numUpDownGammaM1")
        Me.numUpDownGammaM1.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numUpDownGammaM1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUpDownGammaM1.Name = "numUpDownGammaM1"
        Me.numUpDownGammaM1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numUpDownGammaM0
        '
        Me.numUpDownGammaM0.DecimalPlaces = 2
        resources.ApplyResources(Me.numUpDownGammaM0, "numUpDownGammaM0")
        Me.numUpDownGammaM0.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numUpDownGammaM0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUpDownGammaM0.Name = "numUpDownGammaM0"
        Me.numUpDownGammaM0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ImgCboBerechnVorschrift
        '
        Me.ImgCboBerechnVorschrift.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ImgCboBerechnVorschrift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ImgCboBerechnVorschrift, "ImgCboBerechnVorschrift")
        Me.ImgCboBerechnVorschrift.FormattingEnabled = True
        Me.ImgCboBerechnVorschrift.Name = "ImgCboBerechnVorschrift"
        '
        'lblCalcNorm
        '
        Me.lblCalcNorm.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCalcNorm, "lblCalcNorm")
        Me.lblCalcNorm.Name = "lblCalcNorm"
        '
        'lblGammaM0
        '
        Me.lblGammaM0.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblGammaM0, "lblGammaM0")
        Me.lblGammaM0.Name = "lblGammaM0"
        '
        'lblGammaM1
        '
        Me.lblGammaM1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblGammaM1, "lblGammaM1")
        Me.lblGammaM1.Name = "lblGammaM1"
        '
        'lblGammaM2
        '
        Me.lblGammaM2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblGammaM2, "lblGammaM2")
        Me.lblGammaM2.Name = "lblGammaM2"
        '
        'numGammaM1
        '
        resources.ApplyResources(Me.numGammaM1, "numGammaM1")
        Me.numGammaM1.Max = 1000.0R
        Me.numGammaM1.Min = 1.0R
        Me.numGammaM1.Name = "numGammaM1"
        Me.numGammaM1.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.numGammaM1.ReadOnly = True
        Me.numGammaM1.Value = "1"
        '
        'cboCalcNorm
        '
        Me.cboCalcNorm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCalcNorm, "cboCalcNorm")
        Me.cboCalcNorm.Name = "cboCalcNorm"
        '
        'numGammaM2
        '
        resources.ApplyResources(Me.numGammaM2, "numGammaM2")
        Me.numGammaM2.Max = 1000.0R
        Me.numGammaM2.Min = 1.0R
        Me.numGammaM2.Name = "numGammaM2"
        Me.numGammaM2.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.numGammaM2.ReadOnly = True
        Me.numGammaM2.Value = "1"
        '
        'panTeilsicherheit
        '
        Me.panTeilsicherheit.Controls.Add(Me.Button1)
        Me.panTeilsicherheit.Controls.Add(Me.Label10)
        Me.panTeilsicherheit.Controls.Add(Me.gf_NumEdit)
        Me.panTeilsicherheit.Controls.Add(Me.gm_NumEdit)
        Me.panTeilsicherheit.Controls.Add(Me.lblTeilsicherheit)
        Me.panTeilsicherheit.Controls.Add(Me.lblEinwirkung)
        Me.panTeilsicherheit.Controls.Add(Me.lblMaterial)
        Me.panTeilsicherheit.Controls.Add(Me.Label11)
        Me.panTeilsicherheit.Controls.Add(Me.Label9)
        Me.panTeilsicherheit.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.panTeilsicherheit, "panTeilsicherheit")
        Me.panTeilsicherheit.Name = "panTeilsicherheit"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'gf_NumEdit
        '
        resources.ApplyResources(Me.gf_NumEdit, "gf_NumEdit")
        Me.gf_NumEdit.Max = 10.0R
        Me.gf_NumEdit.Min = 1.0R
        Me.gf_NumEdit.Name = "gf_NumEdit"
        Me.gf_NumEdit.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.gf_NumEdit.Value = "1"
        '
        'gm_NumEdit
        '
        resources.ApplyResources(Me.gm_NumEdit, "gm_NumEdit")
        Me.gm_NumEdit.Max = 10.0R
        Me.gm_NumEdit.Min = 1.0R
        Me.gm_NumEdit.Name = "gm_NumEdit"
        Me.gm_NumEdit.RangeOfValue = CType(2, SellaVia.Windows.NumEdit.RangeValue)
        Me.gm_NumEdit.Value = "0"
        '
        'lblTeilsicherheit
        '
        Me.lblTeilsicherheit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTeilsicherheit, "lblTeilsicherheit")
        Me.lblTeilsicherheit.Name = "lblTeilsicherheit"
        '
        'lblEinwirkung
        '
        Me.lblEinwirkung.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblEinwirkung, "lblEinwirkung")
        Me.lblEinwirkung.Name = "lblEinwirkung"
        '
        'lblMaterial
        '
        Me.lblMaterial.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMaterial, "lblMaterial")
        Me.lblMaterial.Name = "lblMaterial"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'panBackground_Bottom
        '
        Me.panBackground_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me.panBackground_Bottom.Controls.Add(Me.btnAdoptPosition)
        Me.panBackground_Bottom.Controls.Add(Me.btnCalculation)
        resources.ApplyResources(Me.panBackground_Bottom, "panBackground_Bottom")
        Me.panBackground_Bottom.Name = "panBackground_Bottom"
        '
        'btnAdoptPosition
        '
        Me.btnAdoptPosition.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnAdoptPosition, "btnAdoptPosition")
        Me.btnAdoptPosition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdoptPosition.Name = "btnAdoptPosition"
        Me.btnAdoptPosition.UseVisualStyleBackColor = False
        '
        'panBackground
        '
        Me.panBackground.Controls.Add(Me.panBackgroundTop)
        Me.panBackground.Controls.Add(Me.panHelpOffset)
        Me.panBackground.Controls.Add(Me.panBackground_Bottom)
        resources.ApplyResources(Me.panBackground, "panBackground")
        Me.panBackground.Name = "panBackground"
        '
        'panHelpOffset
        '
        resources.ApplyResources(Me.panHelpOffset, "panHelpOffset")
        Me.panHelpOffset.Name = "panHelpOffset"
        '
        'frmInput
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.panBackground)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInput"
        Me.ShowInTaskbar = False
        Me.panBackgroundTop.ResumeLayout(False)
        Me.panBemessung.ResumeLayout(False)
        Me.panBemessung.PerformLayout()
        Me.panBerechnVorschrift.ResumeLayout(False)
        Me.panBerechnVorschrift.PerformLayout()
        CType(Me.numUpDownGammaM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUpDownGammaM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUpDownGammaM0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panTeilsicherheit.ResumeLayout(False)
        Me.panTeilsicherheit.PerformLayout()
        Me.panBackground_Bottom.ResumeLayout(False)
        Me.panBackground.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
