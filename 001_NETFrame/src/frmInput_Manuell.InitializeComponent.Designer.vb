Partial Class frmInput_Manuell
	Inherits frmBasis

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInput_Manuell))
		Me.numMS_SystemLaenge = New SellaVia.Windows.NumEdit
		Me.txtPositionName = New System.Windows.Forms.TextBox
		Me.Btn_Cal = New System.Windows.Forms.Button
		Me.lblSystemlaenge = New System.Windows.Forms.Label
		Me.lblPosition = New System.Windows.Forms.Label
		Me.lbl_mm5 = New System.Windows.Forms.Label
		Me.lblMaterial = New System.Windows.Forms.Label
		Me.cboMaterial = New System.Windows.Forms.ComboBox
		Me.cboStabDurchmesser = New System.Windows.Forms.ComboBox
		Me.lblStab = New System.Windows.Forms.Label
		Me.panBackgroundTop = New System.Windows.Forms.Panel
		Me.panKreuzverband = New System.Windows.Forms.Panel
		Me.lblKreuzVerb_KreuzVerbindung = New System.Windows.Forms.Label
		Me.cboKV_KreuzVerbindung = New System.Windows.Forms.ComboBox
		Me.numKV_Breite = New SellaVia.Windows.NumEdit
		Me.lblKreuzverbandBreite = New System.Windows.Forms.Label
		Me.numKV_Hoehe = New SellaVia.Windows.NumEdit
		Me.lblKreuzverbandHoehe = New System.Windows.Forms.Label
		Me.lblKreuzVerb_Muffentyp = New System.Windows.Forms.Label
		Me.lblKreuzVerb_Muffen = New System.Windows.Forms.Label
		Me.cboKV_Muffentyp = New System.Windows.Forms.ComboBox
		Me.cboKV_Muffen = New System.Windows.Forms.ComboBox
		Me.lbl_mm6 = New System.Windows.Forms.Label
		Me.lbl_mm7 = New System.Windows.Forms.Label
		Me.panKreisscheibe = New System.Windows.Forms.Panel
		Me.lblLoecherAnzahl = New System.Windows.Forms.Label
		Me.lblW4 = New System.Windows.Forms.Label
		Me.lblW5 = New System.Windows.Forms.Label
		Me.grpOptions = New System.Windows.Forms.GroupBox
		Me.chkKSDrehen = New System.Windows.Forms.CheckBox
		Me.chkShowGabel = New System.Windows.Forms.CheckBox
		Me.chkKS_W1 = New System.Windows.Forms.CheckBox
		Me.numKS_W5 = New SellaVia.Windows.NumEdit
		Me.lblMassEinh_Grad5 = New System.Windows.Forms.Label
		Me.lblMassEinh_Grad6 = New System.Windows.Forms.Label
		Me.lblW6 = New System.Windows.Forms.Label
		Me.numKS_W6 = New SellaVia.Windows.NumEdit
		Me.numKS_W7 = New SellaVia.Windows.NumEdit
		Me.lblW7 = New System.Windows.Forms.Label
		Me.lblMassEinh_Grad7 = New System.Windows.Forms.Label
		Me.lblMassEinh_Grad8 = New System.Windows.Forms.Label
		Me.numKS_W8 = New SellaVia.Windows.NumEdit
		Me.lblW8 = New System.Windows.Forms.Label
		Me.lblW1 = New System.Windows.Forms.Label
		Me.numKS_W1 = New SellaVia.Windows.NumEdit
		Me.lblMassEinh_Grad1 = New System.Windows.Forms.Label
		Me.lblMassEinh_Grad2 = New System.Windows.Forms.Label
		Me.lblW2 = New System.Windows.Forms.Label
		Me.numKS_W2 = New SellaVia.Windows.NumEdit
		Me.numKS_W3 = New SellaVia.Windows.NumEdit
		Me.lblW3 = New System.Windows.Forms.Label
		Me.lblMassEinh_Grad3 = New System.Windows.Forms.Label
		Me.lblMassEinh_Grad4 = New System.Windows.Forms.Label
		Me.numKS_W4 = New SellaVia.Windows.NumEdit
		Me.lblWinkelVerteilung = New System.Windows.Forms.Label
		Me.cboKS_WinkelVerteilung = New System.Windows.Forms.ComboBox
		Me.numKS_LoecherAnzahl = New SellaVia.Windows.NumEdit
		Me.chkKS_W2 = New System.Windows.Forms.CheckBox
		Me.chkKS_W3 = New System.Windows.Forms.CheckBox
		Me.chkKS_W4 = New System.Windows.Forms.CheckBox
		Me.chkKS_W5 = New System.Windows.Forms.CheckBox
		Me.chkKS_W6 = New System.Windows.Forms.CheckBox
		Me.chkKS_W7 = New System.Windows.Forms.CheckBox
		Me.chkKS_W8 = New System.Windows.Forms.CheckBox
		Me.lblWinkelSumme = New System.Windows.Forms.Label
		Me.panMuffenStab = New System.Windows.Forms.Panel
		Me.btnStabGewinde = New System.Windows.Forms.Button
		Me.chkMS_TeilLaenge_A = New System.Windows.Forms.CheckBox
		Me.lblMS_Kreuzverbindung = New System.Windows.Forms.Label
		Me.lblMuffentyp3 = New System.Windows.Forms.Label
		Me.lblMuffentyp2 = New System.Windows.Forms.Label
		Me.lblMuffentyp1 = New System.Windows.Forms.Label
		Me.lblMuffen = New System.Windows.Forms.Label
		Me.lblTeilLaengen = New System.Windows.Forms.Label
		Me.cboMS_Teillaengen = New System.Windows.Forms.ComboBox
		Me.lblMuffenSegel = New System.Windows.Forms.Label
		Me.panStab_MuffenSegel = New System.Windows.Forms.Panel
		Me.chkMS_MuffenSegel3 = New System.Windows.Forms.CheckBox
		Me.chkMS_MuffenSegel2 = New System.Windows.Forms.CheckBox
		Me.chkMS_MuffenSegel1 = New System.Windows.Forms.CheckBox
		Me.lblGabel = New System.Windows.Forms.Label
		Me.cboMS_Kreuzverbindung = New System.Windows.Forms.ComboBox
		Me.cboMS_Gabel = New System.Windows.Forms.ComboBox
		Me.lblTeilLaenge_A = New System.Windows.Forms.Label
		Me.numMS_TeilLaenge_A = New SellaVia.Windows.NumEdit
		Me.lbl_mm1 = New System.Windows.Forms.Label
		Me.lbl_mm2 = New System.Windows.Forms.Label
		Me.lblTeilLaenge_B = New System.Windows.Forms.Label
		Me.numMS_TeilLaenge_B = New SellaVia.Windows.NumEdit
		Me.numMS_TeilLaenge_C = New SellaVia.Windows.NumEdit
		Me.lblTeilLaenge_C = New System.Windows.Forms.Label
		Me.lbl_mm3 = New System.Windows.Forms.Label
		Me.lbl_mm4 = New System.Windows.Forms.Label
		Me.numMS_TeilLaenge_D = New SellaVia.Windows.NumEdit
		Me.lblTeilLaenge_D = New System.Windows.Forms.Label
		Me.cboMS_Muffe3 = New System.Windows.Forms.ComboBox
		Me.cboMS_Muffe2 = New System.Windows.Forms.ComboBox
		Me.cboMS_Muffe1 = New System.Windows.Forms.ComboBox
		Me.cboMS_Muffen = New System.Windows.Forms.ComboBox
		Me.chkMS_TeilLaenge_B = New System.Windows.Forms.CheckBox
		Me.chkMS_TeilLaenge_C = New System.Windows.Forms.CheckBox
		Me.chkMS_TeilLaenge_D = New System.Windows.Forms.CheckBox
		Me.numTeilLaenge_E = New SellaVia.Windows.NumEdit
		Me.lblTeilLaenge_E = New System.Windows.Forms.Label
		Me.lbl_mm8 = New System.Windows.Forms.Label
		Me.lblSystemAuswahl = New System.Windows.Forms.Label
		Me.Line3D2 = New SellaVia.Windows.Line3D
		Me.txtKdnPraegung = New System.Windows.Forms.TextBox
		Me.lblKdnPraegung = New System.Windows.Forms.Label
		Me.Button1 = New System.Windows.Forms.Button
		Me.lblElementAuswahl = New System.Windows.Forms.Label
		Me.Line3D1 = New SellaVia.Windows.Line3D
		Me.numAnzahl = New SellaVia.Windows.NumEdit
		Me.lblAnzahl = New System.Windows.Forms.Label
		Me.panEingabeTyp = New System.Windows.Forms.Panel
		Me.radStab = New System.Windows.Forms.RadioButton
		Me.radKreisscheibe = New System.Windows.Forms.RadioButton
		Me.radKreuzverband = New System.Windows.Forms.RadioButton
		Me.radZubehor = New System.Windows.Forms.RadioButton
		Me.cboMaterialAusfuehrung = New System.Windows.Forms.ComboBox
		Me.lblMatAusfuehrung = New System.Windows.Forms.Label
		Me.panZubehor = New System.Windows.Forms.Panel
		Me.lblZubehorGruppe = New System.Windows.Forms.Label
		Me.panElementPreview = New System.Windows.Forms.Panel
		Me.picZubehor = New System.Windows.Forms.PictureBox
		Me.lblZubehorInfo = New System.Windows.Forms.Label
		Me.lblZubehorOption = New System.Windows.Forms.Label
		Me.cboZubehorOption = New System.Windows.Forms.ComboBox
		Me.cboZubehorGruppe = New System.Windows.Forms.ComboBox
		Me.panBackground_Bottom = New System.Windows.Forms.Panel
		Me.btnAdoptPosition = New System.Windows.Forms.Button
		Me.panBackground = New System.Windows.Forms.Panel
		Me.panHelpOffset = New System.Windows.Forms.Panel
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.panBackgroundTop.SuspendLayout()
		Me.panKreuzverband.SuspendLayout()
		Me.panKreisscheibe.SuspendLayout()
		Me.grpOptions.SuspendLayout()
		Me.panMuffenStab.SuspendLayout()
		Me.panStab_MuffenSegel.SuspendLayout()
		Me.panEingabeTyp.SuspendLayout()
		Me.panZubehor.SuspendLayout()
		Me.panElementPreview.SuspendLayout()
		CType(Me.picZubehor, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panBackground_Bottom.SuspendLayout()
		Me.panBackground.SuspendLayout()
		Me.SuspendLayout()
		'
		'numMS_SystemLaenge
		'
		resources.ApplyResources(Me.numMS_SystemLaenge, "numMS_SystemLaenge")
		Me.numMS_SystemLaenge.Max = 100000
		Me.numMS_SystemLaenge.Min = 0
		Me.numMS_SystemLaenge.Name = "numMS_SystemLaenge"
		Me.numMS_SystemLaenge.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Positive
		Me.numMS_SystemLaenge.Value = "1000"
		'
		'txtPositionName
		'
		resources.ApplyResources(Me.txtPositionName, "txtPositionName")
		Me.txtPositionName.Name = "txtPositionName"
		'
		'Btn_Cal
		'
		Me.Btn_Cal.BackColor = System.Drawing.SystemColors.Control
		resources.ApplyResources(Me.Btn_Cal, "Btn_Cal")
		Me.Btn_Cal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Btn_Cal.Name = "Btn_Cal"
		Me.ToolTip1.SetToolTip(Me.Btn_Cal, resources.GetString("Btn_Cal.ToolTip"))
		Me.Btn_Cal.UseVisualStyleBackColor = False
		'
		'lblSystemlaenge
		'
		Me.lblSystemlaenge.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblSystemlaenge, "lblSystemlaenge")
		Me.lblSystemlaenge.Name = "lblSystemlaenge"
		'
		'lblPosition
		'
		Me.lblPosition.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblPosition, "lblPosition")
		Me.lblPosition.Name = "lblPosition"
		'
		'lbl_mm5
		'
		Me.lbl_mm5.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lbl_mm5, "lbl_mm5")
		Me.lbl_mm5.Name = "lbl_mm5"
		'
		'lblMaterial
		'
		Me.lblMaterial.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMaterial, "lblMaterial")
		Me.lblMaterial.Name = "lblMaterial"
		'
		'cboMaterial
		'
		Me.cboMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMaterial, "cboMaterial")
		Me.cboMaterial.Name = "cboMaterial"
		'
		'cboStabDurchmesser
		'
		Me.cboStabDurchmesser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboStabDurchmesser, "cboStabDurchmesser")
		Me.cboStabDurchmesser.Name = "cboStabDurchmesser"
		'
		'lblStab
		'
		Me.lblStab.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblStab, "lblStab")
		Me.lblStab.Name = "lblStab"
		'
		'panBackgroundTop
		'
		resources.ApplyResources(Me.panBackgroundTop, "panBackgroundTop")
		Me.panBackgroundTop.Controls.Add(Me.panKreuzverband)
		Me.panBackgroundTop.Controls.Add(Me.panKreisscheibe)
		Me.panBackgroundTop.Controls.Add(Me.panMuffenStab)
		Me.panBackgroundTop.Controls.Add(Me.lblSystemAuswahl)
		Me.panBackgroundTop.Controls.Add(Me.Line3D2)
		Me.panBackgroundTop.Controls.Add(Me.txtKdnPraegung)
		Me.panBackgroundTop.Controls.Add(Me.lblKdnPraegung)
		Me.panBackgroundTop.Controls.Add(Me.Button1)
		Me.panBackgroundTop.Controls.Add(Me.lblElementAuswahl)
		Me.panBackgroundTop.Controls.Add(Me.Line3D1)
		Me.panBackgroundTop.Controls.Add(Me.numAnzahl)
		Me.panBackgroundTop.Controls.Add(Me.lblAnzahl)
		Me.panBackgroundTop.Controls.Add(Me.panEingabeTyp)
		Me.panBackgroundTop.Controls.Add(Me.txtPositionName)
		Me.panBackgroundTop.Controls.Add(Me.lblPosition)
		Me.panBackgroundTop.Controls.Add(Me.lblMaterial)
		Me.panBackgroundTop.Controls.Add(Me.cboMaterial)
		Me.panBackgroundTop.Controls.Add(Me.cboMaterialAusfuehrung)
		Me.panBackgroundTop.Controls.Add(Me.lblMatAusfuehrung)
		Me.panBackgroundTop.Controls.Add(Me.cboStabDurchmesser)
		Me.panBackgroundTop.Controls.Add(Me.lblStab)
		Me.panBackgroundTop.Name = "panBackgroundTop"
		'
		'panKreuzverband
		'
		Me.panKreuzverband.Controls.Add(Me.lblKreuzVerb_KreuzVerbindung)
		Me.panKreuzverband.Controls.Add(Me.cboKV_KreuzVerbindung)
		Me.panKreuzverband.Controls.Add(Me.numKV_Breite)
		Me.panKreuzverband.Controls.Add(Me.lblKreuzverbandBreite)
		Me.panKreuzverband.Controls.Add(Me.numKV_Hoehe)
		Me.panKreuzverband.Controls.Add(Me.lblKreuzverbandHoehe)
		Me.panKreuzverband.Controls.Add(Me.lblKreuzVerb_Muffentyp)
		Me.panKreuzverband.Controls.Add(Me.lblKreuzVerb_Muffen)
		Me.panKreuzverband.Controls.Add(Me.cboKV_Muffentyp)
		Me.panKreuzverband.Controls.Add(Me.cboKV_Muffen)
		Me.panKreuzverband.Controls.Add(Me.lbl_mm6)
		Me.panKreuzverband.Controls.Add(Me.lbl_mm7)
		resources.ApplyResources(Me.panKreuzverband, "panKreuzverband")
		Me.panKreuzverband.Name = "panKreuzverband"
		'
		'lblKreuzVerb_KreuzVerbindung
		'
		Me.lblKreuzVerb_KreuzVerbindung.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblKreuzVerb_KreuzVerbindung, "lblKreuzVerb_KreuzVerbindung")
		Me.lblKreuzVerb_KreuzVerbindung.Name = "lblKreuzVerb_KreuzVerbindung"
		'
		'cboKV_KreuzVerbindung
		'
		Me.cboKV_KreuzVerbindung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboKV_KreuzVerbindung, "cboKV_KreuzVerbindung")
		Me.cboKV_KreuzVerbindung.Name = "cboKV_KreuzVerbindung"
		'
		'numKV_Breite
		'
		resources.ApplyResources(Me.numKV_Breite, "numKV_Breite")
		Me.numKV_Breite.Max = 100000
		Me.numKV_Breite.Min = 0
		Me.numKV_Breite.Name = "numKV_Breite"
		Me.numKV_Breite.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Positive
		Me.numKV_Breite.Value = "1000"
		'
		'lblKreuzverbandBreite
		'
		Me.lblKreuzverbandBreite.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblKreuzverbandBreite, "lblKreuzverbandBreite")
		Me.lblKreuzverbandBreite.Name = "lblKreuzverbandBreite"
		'
		'numKV_Hoehe
		'
		resources.ApplyResources(Me.numKV_Hoehe, "numKV_Hoehe")
		Me.numKV_Hoehe.Max = 100000
		Me.numKV_Hoehe.Min = 0
		Me.numKV_Hoehe.Name = "numKV_Hoehe"
		Me.numKV_Hoehe.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Positive
		Me.numKV_Hoehe.Value = "1000"
		'
		'lblKreuzverbandHoehe
		'
		Me.lblKreuzverbandHoehe.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblKreuzverbandHoehe, "lblKreuzverbandHoehe")
		Me.lblKreuzverbandHoehe.Name = "lblKreuzverbandHoehe"
		'
		'lblKreuzVerb_Muffentyp
		'
		Me.lblKreuzVerb_Muffentyp.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblKreuzVerb_Muffentyp, "lblKreuzVerb_Muffentyp")
		Me.lblKreuzVerb_Muffentyp.Name = "lblKreuzVerb_Muffentyp"
		'
		'lblKreuzVerb_Muffen
		'
		Me.lblKreuzVerb_Muffen.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblKreuzVerb_Muffen, "lblKreuzVerb_Muffen")
		Me.lblKreuzVerb_Muffen.Name = "lblKreuzVerb_Muffen"
		'
		'cboKV_Muffentyp
		'
		Me.cboKV_Muffentyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboKV_Muffentyp, "cboKV_Muffentyp")
		Me.cboKV_Muffentyp.Name = "cboKV_Muffentyp"
		'
		'cboKV_Muffen
		'
		Me.cboKV_Muffen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboKV_Muffen, "cboKV_Muffen")
		Me.cboKV_Muffen.Name = "cboKV_Muffen"
		'
		'lbl_mm6
		'
		Me.lbl_mm6.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lbl_mm6, "lbl_mm6")
		Me.lbl_mm6.Name = "lbl_mm6"
		'
		'lbl_mm7
		'
		Me.lbl_mm7.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lbl_mm7, "lbl_mm7")
		Me.lbl_mm7.Name = "lbl_mm7"
		'
		'panKreisscheibe
		'
		Me.panKreisscheibe.Controls.Add(Me.lblLoecherAnzahl)
		Me.panKreisscheibe.Controls.Add(Me.lblW4)
		Me.panKreisscheibe.Controls.Add(Me.lblW5)
		Me.panKreisscheibe.Controls.Add(Me.grpOptions)
		Me.panKreisscheibe.Controls.Add(Me.chkKS_W1)
		Me.panKreisscheibe.Controls.Add(Me.numKS_W5)
		Me.panKreisscheibe.Controls.Add(Me.lblMassEinh_Grad5)
		Me.panKreisscheibe.Controls.Add(Me.lblMassEinh_Grad6)
		Me.panKreisscheibe.Controls.Add(Me.lblW6)
		Me.panKreisscheibe.Controls.Add(Me.numKS_W6)
		Me.panKreisscheibe.Controls.Add(Me.numKS_W7)
		Me.panKreisscheibe.Controls.Add(Me.lblW7)
		Me.panKreisscheibe.Controls.Add(Me.lblMassEinh_Grad7)
		Me.panKreisscheibe.Controls.Add(Me.lblMassEinh_Grad8)
		Me.panKreisscheibe.Controls.Add(Me.numKS_W8)
		Me.panKreisscheibe.Controls.Add(Me.lblW8)
		Me.panKreisscheibe.Controls.Add(Me.lblW1)
		Me.panKreisscheibe.Controls.Add(Me.numKS_W1)
		Me.panKreisscheibe.Controls.Add(Me.lblMassEinh_Grad1)
		Me.panKreisscheibe.Controls.Add(Me.lblMassEinh_Grad2)
		Me.panKreisscheibe.Controls.Add(Me.lblW2)
		Me.panKreisscheibe.Controls.Add(Me.numKS_W2)
		Me.panKreisscheibe.Controls.Add(Me.numKS_W3)
		Me.panKreisscheibe.Controls.Add(Me.lblW3)
		Me.panKreisscheibe.Controls.Add(Me.lblMassEinh_Grad3)
		Me.panKreisscheibe.Controls.Add(Me.lblMassEinh_Grad4)
		Me.panKreisscheibe.Controls.Add(Me.numKS_W4)
		Me.panKreisscheibe.Controls.Add(Me.lblWinkelVerteilung)
		Me.panKreisscheibe.Controls.Add(Me.cboKS_WinkelVerteilung)
		Me.panKreisscheibe.Controls.Add(Me.numKS_LoecherAnzahl)
		Me.panKreisscheibe.Controls.Add(Me.chkKS_W2)
		Me.panKreisscheibe.Controls.Add(Me.chkKS_W3)
		Me.panKreisscheibe.Controls.Add(Me.chkKS_W4)
		Me.panKreisscheibe.Controls.Add(Me.chkKS_W5)
		Me.panKreisscheibe.Controls.Add(Me.chkKS_W6)
		Me.panKreisscheibe.Controls.Add(Me.chkKS_W7)
		Me.panKreisscheibe.Controls.Add(Me.chkKS_W8)
		Me.panKreisscheibe.Controls.Add(Me.lblWinkelSumme)
		resources.ApplyResources(Me.panKreisscheibe, "panKreisscheibe")
		Me.panKreisscheibe.Name = "panKreisscheibe"
		'
		'lblLoecherAnzahl
		'
		Me.lblLoecherAnzahl.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblLoecherAnzahl, "lblLoecherAnzahl")
		Me.lblLoecherAnzahl.Name = "lblLoecherAnzahl"
		'
		'lblW4
		'
		Me.lblW4.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblW4, "lblW4")
		Me.lblW4.Name = "lblW4"
		'
		'lblW5
		'
		Me.lblW5.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblW5, "lblW5")
		Me.lblW5.Name = "lblW5"
		'
		'grpOptions
		'
		Me.grpOptions.Controls.Add(Me.chkKSDrehen)
		Me.grpOptions.Controls.Add(Me.chkShowGabel)
		Me.grpOptions.FlatStyle = System.Windows.Forms.FlatStyle.System
		resources.ApplyResources(Me.grpOptions, "grpOptions")
		Me.grpOptions.Name = "grpOptions"
		Me.grpOptions.TabStop = False
		'
		'chkKSDrehen
		'
		resources.ApplyResources(Me.chkKSDrehen, "chkKSDrehen")
		Me.chkKSDrehen.Name = "chkKSDrehen"
		Me.ToolTip1.SetToolTip(Me.chkKSDrehen, resources.GetString("chkKSDrehen.ToolTip"))
		'
		'chkShowGabel
		'
		resources.ApplyResources(Me.chkShowGabel, "chkShowGabel")
		Me.chkShowGabel.Name = "chkShowGabel"
		Me.ToolTip1.SetToolTip(Me.chkShowGabel, resources.GetString("chkShowGabel.ToolTip"))
		'
		'chkKS_W1
		'
		resources.ApplyResources(Me.chkKS_W1, "chkKS_W1")
		Me.chkKS_W1.Name = "chkKS_W1"
		'
		'numKS_W5
		'
		resources.ApplyResources(Me.numKS_W5, "numKS_W5")
		Me.numKS_W5.Max = 180
		Me.numKS_W5.Min = 40
		Me.numKS_W5.Name = "numKS_W5"
		Me.numKS_W5.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numKS_W5.Value = "0"
		'
		'lblMassEinh_Grad5
		'
		Me.lblMassEinh_Grad5.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMassEinh_Grad5, "lblMassEinh_Grad5")
		Me.lblMassEinh_Grad5.Name = "lblMassEinh_Grad5"
		'
		'lblMassEinh_Grad6
		'
		Me.lblMassEinh_Grad6.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMassEinh_Grad6, "lblMassEinh_Grad6")
		Me.lblMassEinh_Grad6.Name = "lblMassEinh_Grad6"
		'
		'lblW6
		'
		Me.lblW6.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblW6, "lblW6")
		Me.lblW6.Name = "lblW6"
		'
		'numKS_W6
		'
		resources.ApplyResources(Me.numKS_W6, "numKS_W6")
		Me.numKS_W6.Max = 180
		Me.numKS_W6.Min = 40
		Me.numKS_W6.Name = "numKS_W6"
		Me.numKS_W6.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numKS_W6.Value = "0"
		'
		'numKS_W7
		'
		resources.ApplyResources(Me.numKS_W7, "numKS_W7")
		Me.numKS_W7.Max = 180
		Me.numKS_W7.Min = 40
		Me.numKS_W7.Name = "numKS_W7"
		Me.numKS_W7.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numKS_W7.Value = "0"
		'
		'lblW7
		'
		Me.lblW7.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblW7, "lblW7")
		Me.lblW7.Name = "lblW7"
		'
		'lblMassEinh_Grad7
		'
		Me.lblMassEinh_Grad7.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMassEinh_Grad7, "lblMassEinh_Grad7")
		Me.lblMassEinh_Grad7.Name = "lblMassEinh_Grad7"
		'
		'lblMassEinh_Grad8
		'
		Me.lblMassEinh_Grad8.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMassEinh_Grad8, "lblMassEinh_Grad8")
		Me.lblMassEinh_Grad8.Name = "lblMassEinh_Grad8"
		'
		'numKS_W8
		'
		resources.ApplyResources(Me.numKS_W8, "numKS_W8")
		Me.numKS_W8.Max = 180
		Me.numKS_W8.Min = 40
		Me.numKS_W8.Name = "numKS_W8"
		Me.numKS_W8.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numKS_W8.Value = "0"
		'
		'lblW8
		'
		Me.lblW8.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblW8, "lblW8")
		Me.lblW8.Name = "lblW8"
		'
		'lblW1
		'
		Me.lblW1.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblW1, "lblW1")
		Me.lblW1.Name = "lblW1"
		'
		'numKS_W1
		'
		resources.ApplyResources(Me.numKS_W1, "numKS_W1")
		Me.numKS_W1.Max = 180
		Me.numKS_W1.Min = 40
		Me.numKS_W1.Name = "numKS_W1"
		Me.numKS_W1.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numKS_W1.Value = "0"
		'
		'lblMassEinh_Grad1
		'
		Me.lblMassEinh_Grad1.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMassEinh_Grad1, "lblMassEinh_Grad1")
		Me.lblMassEinh_Grad1.Name = "lblMassEinh_Grad1"
		'
		'lblMassEinh_Grad2
		'
		Me.lblMassEinh_Grad2.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMassEinh_Grad2, "lblMassEinh_Grad2")
		Me.lblMassEinh_Grad2.Name = "lblMassEinh_Grad2"
		'
		'lblW2
		'
		Me.lblW2.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblW2, "lblW2")
		Me.lblW2.Name = "lblW2"
		'
		'numKS_W2
		'
		resources.ApplyResources(Me.numKS_W2, "numKS_W2")
		Me.numKS_W2.Max = 180
		Me.numKS_W2.Min = 40
		Me.numKS_W2.Name = "numKS_W2"
		Me.numKS_W2.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numKS_W2.Value = "0"
		'
		'numKS_W3
		'
		resources.ApplyResources(Me.numKS_W3, "numKS_W3")
		Me.numKS_W3.Max = 180
		Me.numKS_W3.Min = 40
		Me.numKS_W3.Name = "numKS_W3"
		Me.numKS_W3.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numKS_W3.Value = "0"
		'
		'lblW3
		'
		Me.lblW3.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblW3, "lblW3")
		Me.lblW3.Name = "lblW3"
		'
		'lblMassEinh_Grad3
		'
		Me.lblMassEinh_Grad3.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMassEinh_Grad3, "lblMassEinh_Grad3")
		Me.lblMassEinh_Grad3.Name = "lblMassEinh_Grad3"
		'
		'lblMassEinh_Grad4
		'
		Me.lblMassEinh_Grad4.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMassEinh_Grad4, "lblMassEinh_Grad4")
		Me.lblMassEinh_Grad4.Name = "lblMassEinh_Grad4"
		'
		'numKS_W4
		'
		resources.ApplyResources(Me.numKS_W4, "numKS_W4")
		Me.numKS_W4.Max = 180
		Me.numKS_W4.Min = 40
		Me.numKS_W4.Name = "numKS_W4"
		Me.numKS_W4.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numKS_W4.Value = "0"
		'
		'lblWinkelVerteilung
		'
		Me.lblWinkelVerteilung.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblWinkelVerteilung, "lblWinkelVerteilung")
		Me.lblWinkelVerteilung.Name = "lblWinkelVerteilung"
		'
		'cboKS_WinkelVerteilung
		'
		Me.cboKS_WinkelVerteilung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboKS_WinkelVerteilung, "cboKS_WinkelVerteilung")
		Me.cboKS_WinkelVerteilung.Name = "cboKS_WinkelVerteilung"
		'
		'numKS_LoecherAnzahl
		'
		resources.ApplyResources(Me.numKS_LoecherAnzahl, "numKS_LoecherAnzahl")
		Me.numKS_LoecherAnzahl.Max = 8
		Me.numKS_LoecherAnzahl.Min = 2
		Me.numKS_LoecherAnzahl.Name = "numKS_LoecherAnzahl"
		Me.numKS_LoecherAnzahl.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numKS_LoecherAnzahl.Value = "2"
		'
		'chkKS_W2
		'
		resources.ApplyResources(Me.chkKS_W2, "chkKS_W2")
		Me.chkKS_W2.Name = "chkKS_W2"
		'
		'chkKS_W3
		'
		resources.ApplyResources(Me.chkKS_W3, "chkKS_W3")
		Me.chkKS_W3.Name = "chkKS_W3"
		'
		'chkKS_W4
		'
		resources.ApplyResources(Me.chkKS_W4, "chkKS_W4")
		Me.chkKS_W4.Name = "chkKS_W4"
		'
		'chkKS_W5
		'
		resources.ApplyResources(Me.chkKS_W5, "chkKS_W5")
		Me.chkKS_W5.Name = "chkKS_W5"
		'
		'chkKS_W6
		'
		resources.ApplyResources(Me.chkKS_W6, "chkKS_W6")
		Me.chkKS_W6.Name = "chkKS_W6"
		'
		'chkKS_W7
		'
		resources.ApplyResources(Me.chkKS_W7, "chkKS_W7")
		Me.chkKS_W7.Name = "chkKS_W7"
		'
		'chkKS_W8
		'
		resources.ApplyResources(Me.chkKS_W8, "chkKS_W8")
		Me.chkKS_W8.Name = "chkKS_W8"
		'
		'lblWinkelSumme
		'
		resources.ApplyResources(Me.lblWinkelSumme, "lblWinkelSumme")
		Me.lblWinkelSumme.Name = "lblWinkelSumme"
		'
		'panMuffenStab
		'
		Me.panMuffenStab.Controls.Add(Me.btnStabGewinde)
		Me.panMuffenStab.Controls.Add(Me.chkMS_TeilLaenge_A)
		Me.panMuffenStab.Controls.Add(Me.numMS_SystemLaenge)
		Me.panMuffenStab.Controls.Add(Me.lbl_mm5)
		Me.panMuffenStab.Controls.Add(Me.lblSystemlaenge)
		Me.panMuffenStab.Controls.Add(Me.lblMS_Kreuzverbindung)
		Me.panMuffenStab.Controls.Add(Me.lblMuffentyp3)
		Me.panMuffenStab.Controls.Add(Me.lblMuffentyp2)
		Me.panMuffenStab.Controls.Add(Me.lblMuffentyp1)
		Me.panMuffenStab.Controls.Add(Me.lblMuffen)
		Me.panMuffenStab.Controls.Add(Me.lblTeilLaengen)
		Me.panMuffenStab.Controls.Add(Me.cboMS_Teillaengen)
		Me.panMuffenStab.Controls.Add(Me.lblMuffenSegel)
		Me.panMuffenStab.Controls.Add(Me.panStab_MuffenSegel)
		Me.panMuffenStab.Controls.Add(Me.lblGabel)
		Me.panMuffenStab.Controls.Add(Me.cboMS_Kreuzverbindung)
		Me.panMuffenStab.Controls.Add(Me.cboMS_Gabel)
		Me.panMuffenStab.Controls.Add(Me.lblTeilLaenge_A)
		Me.panMuffenStab.Controls.Add(Me.numMS_TeilLaenge_A)
		Me.panMuffenStab.Controls.Add(Me.lbl_mm1)
		Me.panMuffenStab.Controls.Add(Me.lbl_mm2)
		Me.panMuffenStab.Controls.Add(Me.lblTeilLaenge_B)
		Me.panMuffenStab.Controls.Add(Me.numMS_TeilLaenge_B)
		Me.panMuffenStab.Controls.Add(Me.numMS_TeilLaenge_C)
		Me.panMuffenStab.Controls.Add(Me.lblTeilLaenge_C)
		Me.panMuffenStab.Controls.Add(Me.lbl_mm3)
		Me.panMuffenStab.Controls.Add(Me.lbl_mm4)
		Me.panMuffenStab.Controls.Add(Me.numMS_TeilLaenge_D)
		Me.panMuffenStab.Controls.Add(Me.lblTeilLaenge_D)
		Me.panMuffenStab.Controls.Add(Me.cboMS_Muffe3)
		Me.panMuffenStab.Controls.Add(Me.cboMS_Muffe2)
		Me.panMuffenStab.Controls.Add(Me.cboMS_Muffe1)
		Me.panMuffenStab.Controls.Add(Me.cboMS_Muffen)
		Me.panMuffenStab.Controls.Add(Me.chkMS_TeilLaenge_B)
		Me.panMuffenStab.Controls.Add(Me.chkMS_TeilLaenge_C)
		Me.panMuffenStab.Controls.Add(Me.chkMS_TeilLaenge_D)
		Me.panMuffenStab.Controls.Add(Me.numTeilLaenge_E)
		Me.panMuffenStab.Controls.Add(Me.lblTeilLaenge_E)
		Me.panMuffenStab.Controls.Add(Me.lbl_mm8)
		resources.ApplyResources(Me.panMuffenStab, "panMuffenStab")
		Me.panMuffenStab.Name = "panMuffenStab"
		'
		'btnStabGewinde
		'
		Me.btnStabGewinde.FlatAppearance.BorderSize = 0
		Me.btnStabGewinde.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
		Me.btnStabGewinde.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
		resources.ApplyResources(Me.btnStabGewinde, "btnStabGewinde")
		Me.btnStabGewinde.Name = "btnStabGewinde"
		Me.ToolTip1.SetToolTip(Me.btnStabGewinde, resources.GetString("btnStabGewinde.ToolTip"))
		Me.btnStabGewinde.UseVisualStyleBackColor = True
		'
		'chkMS_TeilLaenge_A
		'
		resources.ApplyResources(Me.chkMS_TeilLaenge_A, "chkMS_TeilLaenge_A")
		Me.chkMS_TeilLaenge_A.Name = "chkMS_TeilLaenge_A"
		'
		'lblMS_Kreuzverbindung
		'
		Me.lblMS_Kreuzverbindung.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMS_Kreuzverbindung, "lblMS_Kreuzverbindung")
		Me.lblMS_Kreuzverbindung.Name = "lblMS_Kreuzverbindung"
		'
		'lblMuffentyp3
		'
		Me.lblMuffentyp3.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMuffentyp3, "lblMuffentyp3")
		Me.lblMuffentyp3.Name = "lblMuffentyp3"
		'
		'lblMuffentyp2
		'
		Me.lblMuffentyp2.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMuffentyp2, "lblMuffentyp2")
		Me.lblMuffentyp2.Name = "lblMuffentyp2"
		'
		'lblMuffentyp1
		'
		Me.lblMuffentyp1.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMuffentyp1, "lblMuffentyp1")
		Me.lblMuffentyp1.Name = "lblMuffentyp1"
		'
		'lblMuffen
		'
		Me.lblMuffen.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMuffen, "lblMuffen")
		Me.lblMuffen.Name = "lblMuffen"
		'
		'lblTeilLaengen
		'
		Me.lblTeilLaengen.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblTeilLaengen, "lblTeilLaengen")
		Me.lblTeilLaengen.Name = "lblTeilLaengen"
		'
		'cboMS_Teillaengen
		'
		Me.cboMS_Teillaengen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMS_Teillaengen, "cboMS_Teillaengen")
		Me.cboMS_Teillaengen.Name = "cboMS_Teillaengen"
		'
		'lblMuffenSegel
		'
		Me.lblMuffenSegel.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMuffenSegel, "lblMuffenSegel")
		Me.lblMuffenSegel.Name = "lblMuffenSegel"
		'
		'panStab_MuffenSegel
		'
		Me.panStab_MuffenSegel.Controls.Add(Me.chkMS_MuffenSegel3)
		Me.panStab_MuffenSegel.Controls.Add(Me.chkMS_MuffenSegel2)
		Me.panStab_MuffenSegel.Controls.Add(Me.chkMS_MuffenSegel1)
		resources.ApplyResources(Me.panStab_MuffenSegel, "panStab_MuffenSegel")
		Me.panStab_MuffenSegel.Name = "panStab_MuffenSegel"
		'
		'chkMS_MuffenSegel3
		'
		resources.ApplyResources(Me.chkMS_MuffenSegel3, "chkMS_MuffenSegel3")
		Me.chkMS_MuffenSegel3.Name = "chkMS_MuffenSegel3"
		'
		'chkMS_MuffenSegel2
		'
		resources.ApplyResources(Me.chkMS_MuffenSegel2, "chkMS_MuffenSegel2")
		Me.chkMS_MuffenSegel2.Name = "chkMS_MuffenSegel2"
		'
		'chkMS_MuffenSegel1
		'
		resources.ApplyResources(Me.chkMS_MuffenSegel1, "chkMS_MuffenSegel1")
		Me.chkMS_MuffenSegel1.Name = "chkMS_MuffenSegel1"
		'
		'lblGabel
		'
		Me.lblGabel.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblGabel, "lblGabel")
		Me.lblGabel.Name = "lblGabel"
		'
		'cboMS_Kreuzverbindung
		'
		Me.cboMS_Kreuzverbindung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMS_Kreuzverbindung, "cboMS_Kreuzverbindung")
		Me.cboMS_Kreuzverbindung.Name = "cboMS_Kreuzverbindung"
		'
		'cboMS_Gabel
		'
		Me.cboMS_Gabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMS_Gabel, "cboMS_Gabel")
		Me.cboMS_Gabel.Name = "cboMS_Gabel"
		'
		'lblTeilLaenge_A
		'
		Me.lblTeilLaenge_A.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblTeilLaenge_A, "lblTeilLaenge_A")
		Me.lblTeilLaenge_A.Name = "lblTeilLaenge_A"
		'
		'numMS_TeilLaenge_A
		'
		resources.ApplyResources(Me.numMS_TeilLaenge_A, "numMS_TeilLaenge_A")
		Me.numMS_TeilLaenge_A.Max = 100000
		Me.numMS_TeilLaenge_A.Min = 0
		Me.numMS_TeilLaenge_A.Name = "numMS_TeilLaenge_A"
		Me.numMS_TeilLaenge_A.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Positive
		Me.numMS_TeilLaenge_A.Value = "1000"
		'
		'lbl_mm1
		'
		Me.lbl_mm1.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lbl_mm1, "lbl_mm1")
		Me.lbl_mm1.Name = "lbl_mm1"
		'
		'lbl_mm2
		'
		Me.lbl_mm2.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lbl_mm2, "lbl_mm2")
		Me.lbl_mm2.Name = "lbl_mm2"
		'
		'lblTeilLaenge_B
		'
		Me.lblTeilLaenge_B.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblTeilLaenge_B, "lblTeilLaenge_B")
		Me.lblTeilLaenge_B.Name = "lblTeilLaenge_B"
		'
		'numMS_TeilLaenge_B
		'
		resources.ApplyResources(Me.numMS_TeilLaenge_B, "numMS_TeilLaenge_B")
		Me.numMS_TeilLaenge_B.Max = 100000
		Me.numMS_TeilLaenge_B.Min = 0
		Me.numMS_TeilLaenge_B.Name = "numMS_TeilLaenge_B"
		Me.numMS_TeilLaenge_B.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Positive
		Me.numMS_TeilLaenge_B.Value = "1000"
		'
		'numMS_TeilLaenge_C
		'
		resources.ApplyResources(Me.numMS_TeilLaenge_C, "numMS_TeilLaenge_C")
		Me.numMS_TeilLaenge_C.Max = 100000
		Me.numMS_TeilLaenge_C.Min = 0
		Me.numMS_TeilLaenge_C.Name = "numMS_TeilLaenge_C"
		Me.numMS_TeilLaenge_C.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Positive
		Me.numMS_TeilLaenge_C.Value = "1000"
		'
		'lblTeilLaenge_C
		'
		Me.lblTeilLaenge_C.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblTeilLaenge_C, "lblTeilLaenge_C")
		Me.lblTeilLaenge_C.Name = "lblTeilLaenge_C"
		'
		'lbl_mm3
		'
		Me.lbl_mm3.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lbl_mm3, "lbl_mm3")
		Me.lbl_mm3.Name = "lbl_mm3"
		'
		'lbl_mm4
		'
		Me.lbl_mm4.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lbl_mm4, "lbl_mm4")
		Me.lbl_mm4.Name = "lbl_mm4"
		'
		'numMS_TeilLaenge_D
		'
		resources.ApplyResources(Me.numMS_TeilLaenge_D, "numMS_TeilLaenge_D")
		Me.numMS_TeilLaenge_D.Max = 100000
		Me.numMS_TeilLaenge_D.Min = 0
		Me.numMS_TeilLaenge_D.Name = "numMS_TeilLaenge_D"
		Me.numMS_TeilLaenge_D.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Positive
		Me.numMS_TeilLaenge_D.Value = "1000"
		'
		'lblTeilLaenge_D
		'
		Me.lblTeilLaenge_D.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblTeilLaenge_D, "lblTeilLaenge_D")
		Me.lblTeilLaenge_D.Name = "lblTeilLaenge_D"
		'
		'cboMS_Muffe3
		'
		Me.cboMS_Muffe3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMS_Muffe3, "cboMS_Muffe3")
		Me.cboMS_Muffe3.Name = "cboMS_Muffe3"
		'
		'cboMS_Muffe2
		'
		Me.cboMS_Muffe2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMS_Muffe2, "cboMS_Muffe2")
		Me.cboMS_Muffe2.Name = "cboMS_Muffe2"
		'
		'cboMS_Muffe1
		'
		Me.cboMS_Muffe1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMS_Muffe1, "cboMS_Muffe1")
		Me.cboMS_Muffe1.Name = "cboMS_Muffe1"
		'
		'cboMS_Muffen
		'
		Me.cboMS_Muffen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMS_Muffen, "cboMS_Muffen")
		Me.cboMS_Muffen.Name = "cboMS_Muffen"
		'
		'chkMS_TeilLaenge_B
		'
		resources.ApplyResources(Me.chkMS_TeilLaenge_B, "chkMS_TeilLaenge_B")
		Me.chkMS_TeilLaenge_B.Name = "chkMS_TeilLaenge_B"
		'
		'chkMS_TeilLaenge_C
		'
		resources.ApplyResources(Me.chkMS_TeilLaenge_C, "chkMS_TeilLaenge_C")
		Me.chkMS_TeilLaenge_C.Name = "chkMS_TeilLaenge_C"
		'
		'chkMS_TeilLaenge_D
		'
		resources.ApplyResources(Me.chkMS_TeilLaenge_D, "chkMS_TeilLaenge_D")
		Me.chkMS_TeilLaenge_D.Name = "chkMS_TeilLaenge_D"
		'
		'numTeilLaenge_E
		'
		resources.ApplyResources(Me.numTeilLaenge_E, "numTeilLaenge_E")
		Me.numTeilLaenge_E.Max = 100000
		Me.numTeilLaenge_E.Min = 0
		Me.numTeilLaenge_E.Name = "numTeilLaenge_E"
		Me.numTeilLaenge_E.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Positive
		Me.numTeilLaenge_E.Value = "1000"
		'
		'lblTeilLaenge_E
		'
		Me.lblTeilLaenge_E.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblTeilLaenge_E, "lblTeilLaenge_E")
		Me.lblTeilLaenge_E.Name = "lblTeilLaenge_E"
		'
		'lbl_mm8
		'
		Me.lbl_mm8.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lbl_mm8, "lbl_mm8")
		Me.lbl_mm8.Name = "lbl_mm8"
		'
		'lblSystemAuswahl
		'
		resources.ApplyResources(Me.lblSystemAuswahl, "lblSystemAuswahl")
		Me.lblSystemAuswahl.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.lblSystemAuswahl.Name = "lblSystemAuswahl"
		'
		'Line3D2
		'
		Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
		Me.Line3D2.Color2 = System.Drawing.Color.White
		resources.ApplyResources(Me.Line3D2, "Line3D2")
		Me.Line3D2.Name = "Line3D2"
		'
		'txtKdnPraegung
		'
		resources.ApplyResources(Me.txtKdnPraegung, "txtKdnPraegung")
		Me.txtKdnPraegung.Name = "txtKdnPraegung"
		'
		'lblKdnPraegung
		'
		Me.lblKdnPraegung.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblKdnPraegung, "lblKdnPraegung")
		Me.lblKdnPraegung.Name = "lblKdnPraegung"
		'
		'Button1
		'
		resources.ApplyResources(Me.Button1, "Button1")
		Me.Button1.Name = "Button1"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'lblElementAuswahl
		'
		resources.ApplyResources(Me.lblElementAuswahl, "lblElementAuswahl")
		Me.lblElementAuswahl.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.lblElementAuswahl.Name = "lblElementAuswahl"
		'
		'Line3D1
		'
		Me.Line3D1.Color1 = System.Drawing.Color.DarkGray
		Me.Line3D1.Color2 = System.Drawing.Color.White
		resources.ApplyResources(Me.Line3D1, "Line3D1")
		Me.Line3D1.Name = "Line3D1"
		'
		'numAnzahl
		'
		resources.ApplyResources(Me.numAnzahl, "numAnzahl")
		Me.numAnzahl.Max = 5000
		Me.numAnzahl.Min = 0
		Me.numAnzahl.Name = "numAnzahl"
		Me.numAnzahl.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.PositiveOrZero
		Me.numAnzahl.Value = "1"
		'
		'lblAnzahl
		'
		Me.lblAnzahl.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblAnzahl, "lblAnzahl")
		Me.lblAnzahl.Name = "lblAnzahl"
		'
		'panEingabeTyp
		'
		Me.panEingabeTyp.Controls.Add(Me.radStab)
		Me.panEingabeTyp.Controls.Add(Me.radKreisscheibe)
		Me.panEingabeTyp.Controls.Add(Me.radKreuzverband)
		Me.panEingabeTyp.Controls.Add(Me.radZubehor)
		resources.ApplyResources(Me.panEingabeTyp, "panEingabeTyp")
		Me.panEingabeTyp.Name = "panEingabeTyp"
		Me.panEingabeTyp.TabStop = True
		'
		'radStab
		'
		resources.ApplyResources(Me.radStab, "radStab")
		Me.radStab.Checked = True
		Me.radStab.Image = My.Resources.Resources.Stab
		Me.radStab.Name = "radStab"
		Me.radStab.TabStop = True
		Me.ToolTip1.SetToolTip(Me.radStab, resources.GetString("radStab.ToolTip"))
		'
		'radKreisscheibe
		'
		resources.ApplyResources(Me.radKreisscheibe, "radKreisscheibe")
		Me.radKreisscheibe.Image = My.Resources.Resources.Kreisscheibe
		Me.radKreisscheibe.Name = "radKreisscheibe"
		Me.ToolTip1.SetToolTip(Me.radKreisscheibe, resources.GetString("radKreisscheibe.ToolTip"))
		'
		'radKreuzverband
		'
		resources.ApplyResources(Me.radKreuzverband, "radKreuzverband")
		Me.radKreuzverband.Image = My.Resources.Resources.Stab_Kreuzung
		Me.radKreuzverband.Name = "radKreuzverband"
		Me.ToolTip1.SetToolTip(Me.radKreuzverband, resources.GetString("radKreuzverband.ToolTip"))
		'
		'radZubehor
		'
		resources.ApplyResources(Me.radZubehor, "radZubehor")
		Me.radZubehor.Image = My.Resources.Resources.Zubehoer
		Me.radZubehor.Name = "radZubehor"
		Me.ToolTip1.SetToolTip(Me.radZubehor, resources.GetString("radZubehor.ToolTip"))
		'
		'cboMaterialAusfuehrung
		'
		Me.cboMaterialAusfuehrung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMaterialAusfuehrung, "cboMaterialAusfuehrung")
		Me.cboMaterialAusfuehrung.Name = "cboMaterialAusfuehrung"
		'
		'lblMatAusfuehrung
		'
		Me.lblMatAusfuehrung.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblMatAusfuehrung, "lblMatAusfuehrung")
		Me.lblMatAusfuehrung.Name = "lblMatAusfuehrung"
		'
		'panZubehor
		'
		Me.panZubehor.Controls.Add(Me.lblZubehorGruppe)
		Me.panZubehor.Controls.Add(Me.panElementPreview)
		Me.panZubehor.Controls.Add(Me.lblZubehorOption)
		Me.panZubehor.Controls.Add(Me.cboZubehorOption)
		Me.panZubehor.Controls.Add(Me.cboZubehorGruppe)
		resources.ApplyResources(Me.panZubehor, "panZubehor")
		Me.panZubehor.Name = "panZubehor"
		'
		'lblZubehorGruppe
		'
		Me.lblZubehorGruppe.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblZubehorGruppe, "lblZubehorGruppe")
		Me.lblZubehorGruppe.Name = "lblZubehorGruppe"
		'
		'panElementPreview
		'
		Me.panElementPreview.Controls.Add(Me.picZubehor)
		Me.panElementPreview.Controls.Add(Me.lblZubehorInfo)
		resources.ApplyResources(Me.panElementPreview, "panElementPreview")
		Me.panElementPreview.Name = "panElementPreview"
		'
		'picZubehor
		'
		Me.picZubehor.BackColor = System.Drawing.SystemColors.Control
		resources.ApplyResources(Me.picZubehor, "picZubehor")
		Me.picZubehor.Name = "picZubehor"
		Me.picZubehor.TabStop = False
		'
		'lblZubehorInfo
		'
		Me.lblZubehorInfo.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblZubehorInfo, "lblZubehorInfo")
		Me.lblZubehorInfo.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.lblZubehorInfo.Name = "lblZubehorInfo"
		'
		'lblZubehorOption
		'
		Me.lblZubehorOption.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.lblZubehorOption, "lblZubehorOption")
		Me.lblZubehorOption.Name = "lblZubehorOption"
		'
		'cboZubehorOption
		'
		Me.cboZubehorOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboZubehorOption, "cboZubehorOption")
		Me.cboZubehorOption.Name = "cboZubehorOption"
		'
		'cboZubehorGruppe
		'
		Me.cboZubehorGruppe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboZubehorGruppe, "cboZubehorGruppe")
		Me.cboZubehorGruppe.Name = "cboZubehorGruppe"
		'
		'panBackground_Bottom
		'
		Me.panBackground_Bottom.BackColor = System.Drawing.SystemColors.Control
		Me.panBackground_Bottom.Controls.Add(Me.btnAdoptPosition)
		Me.panBackground_Bottom.Controls.Add(Me.Btn_Cal)
		resources.ApplyResources(Me.panBackground_Bottom, "panBackground_Bottom")
		Me.panBackground_Bottom.Name = "panBackground_Bottom"
		'
		'btnAdoptPosition
		'
		Me.btnAdoptPosition.BackColor = System.Drawing.SystemColors.Control
		resources.ApplyResources(Me.btnAdoptPosition, "btnAdoptPosition")
		Me.btnAdoptPosition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnAdoptPosition.Name = "btnAdoptPosition"
		Me.ToolTip1.SetToolTip(Me.btnAdoptPosition, resources.GetString("btnAdoptPosition.ToolTip"))
		Me.btnAdoptPosition.UseVisualStyleBackColor = False
		'
		'panBackground
		'
		Me.panBackground.Controls.Add(Me.panZubehor)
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
		'$this
		'
		resources.ApplyResources(Me, "$this")
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Controls.Add(Me.panBackground)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmInput_Manuell"
		Me.ShowInTaskbar = False
		Me.panBackgroundTop.ResumeLayout(False)
		Me.panBackgroundTop.PerformLayout()
		Me.panKreuzverband.ResumeLayout(False)
		Me.panKreuzverband.PerformLayout()
		Me.panKreisscheibe.ResumeLayout(False)
		Me.panKreisscheibe.PerformLayout()
		Me.grpOptions.ResumeLayout(False)
		Me.panMuffenStab.ResumeLayout(False)
		Me.panMuffenStab.PerformLayout()
		Me.panStab_MuffenSegel.ResumeLayout(False)
		Me.panEingabeTyp.ResumeLayout(False)
		Me.panZubehor.ResumeLayout(False)
		Me.panElementPreview.ResumeLayout(False)
		CType(Me.picZubehor, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panBackground_Bottom.ResumeLayout(False)
		Me.panBackground.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
