Imports SellaVia.hdCompoItem
Imports SellaVia.hdCompound
Imports SellaVia.hdElement
Imports DETAN.NativeComponents
Imports SellaVia.Data.InfoEnvironment
Imports SellaVia.Data.Categorie
Imports SellaVia.Update.OnlineUpdate


Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_Update = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Update = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel_Date = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabDetanClassic = New System.Windows.Forms.TabPage()
        Me.panBackground = New System.Windows.Forms.Panel()
        Me.panBackground_Right = New System.Windows.Forms.Panel()
        Me.PanelOutput = New System.Windows.Forms.Panel()
        Me.panErgebnisseCaption = New System.Windows.Forms.Panel()
        Me.lblErgebnisse = New System.Windows.Forms.Label()
        Me.Splitter_H = New System.Windows.Forms.Splitter()
        Me.panBackground_Top = New System.Windows.Forms.Panel()
        Me.PanelVorschau = New System.Windows.Forms.Panel()
        Me.panVorschauCaption = New System.Windows.Forms.Panel()
        Me.lblVorschau = New System.Windows.Forms.Label()
        Me.panBackground_Left = New System.Windows.Forms.Panel()
        Me.PanelInput = New System.Windows.Forms.Panel()
        Me.tabDetanVisual = New System.Windows.Forms.TabPage()
        Me.Splitter_V = New System.Windows.Forms.Splitter()
        Me.PanelManagement = New System.Windows.Forms.Panel()
        Me.panProjectExplorer = New System.Windows.Forms.Panel()
        Me.panProjectExplorerCaption = New System.Windows.Forms.Panel()
        Me.MainToolBar = New System.Windows.Forms.ToolBar()
        Me.TBB_New = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Open = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Save = New System.Windows.Forms.ToolBarButton()
        Me.Separator1 = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Print = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Preview = New System.Windows.Forms.ToolBarButton()
        Me.Separator2 = New System.Windows.Forms.ToolBarButton()
        Me.TBB_ShowProjExplorer = New System.Windows.Forms.ToolBarButton()
        Me.TBB_PositionEdit = New System.Windows.Forms.ToolBarButton()
        Me.TBB_ProjectEdit = New System.Windows.Forms.ToolBarButton()
        Me.Separator3 = New System.Windows.Forms.ToolBarButton()
        Me.TBB_DataList = New System.Windows.Forms.ToolBarButton()
        Me.TBB_PartsList = New System.Windows.Forms.ToolBarButton()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuNew = New System.Windows.Forms.MenuItem()
        Me.mnuOpen = New System.Windows.Forms.MenuItem()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuPageSetting = New System.Windows.Forms.MenuItem()
        Me.mnuPageView = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuClose = New System.Windows.Forms.MenuItem()
        Me.mnuShow = New System.Windows.Forms.MenuItem()
        Me.mnuProject_Explorer = New System.Windows.Forms.MenuItem()
        Me.mnuProject = New System.Windows.Forms.MenuItem()
        Me.mnuProjectEdit = New System.Windows.Forms.MenuItem()
        Me.mnuPositionEdit = New System.Windows.Forms.MenuItem()
        Me.mnuDataList = New System.Windows.Forms.MenuItem()
        Me.mnuPartsList = New System.Windows.Forms.MenuItem()
        Me.mnuExtras = New System.Windows.Forms.MenuItem()
        Me.mnuOptions = New System.Windows.Forms.MenuItem()
        Me.mnuRegistration = New System.Windows.Forms.MenuItem()
        Me.mnuDetanCatalog = New System.Windows.Forms.MenuItem()
        Me.mnuQuestionMark = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuContact = New System.Windows.Forms.MenuItem()
        Me.mnuEMail = New System.Windows.Forms.MenuItem()
        Me.mnuWeb = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuCheckUpdate = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuWebUpdate = New System.Windows.Forms.MenuItem()
        Me.mnuInfo = New System.Windows.Forms.MenuItem()
        Me.mnuLog = New System.Windows.Forms.MenuItem()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.lblProjExplCaption_Close = New System.Windows.Forms.Label()
        Me.lblProjectExplorerCaption = New System.Windows.Forms.Label()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabDetanClassic.SuspendLayout()
        Me.panBackground.SuspendLayout()
        Me.panBackground_Right.SuspendLayout()
        Me.panErgebnisseCaption.SuspendLayout()
        Me.panBackground_Top.SuspendLayout()
        Me.panVorschauCaption.SuspendLayout()
        Me.panBackground_Left.SuspendLayout()
        Me.PanelManagement.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        resources.ApplyResources(Me.ToolStripContainer1.ContentPanel, "ToolStripContainer1.ContentPanel")
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.tabMain)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Splitter_V)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PanelManagement)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.MainToolBar)
        resources.ApplyResources(Me.ToolStripContainer1, "ToolStripContainer1")
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Status, Me.ToolStripStatusLabel_Update, Me.ToolStripProgressBar_Update, Me.ToolStripStatusLabel_Date})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel_Status
        '
        resources.ApplyResources(Me.ToolStripStatusLabel_Status, "ToolStripStatusLabel_Status")
        Me.ToolStripStatusLabel_Status.Name = "ToolStripStatusLabel_Status"
        '
        'ToolStripStatusLabel_Update
        '
        Me.ToolStripStatusLabel_Update.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel_Update.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel_Update.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolStripStatusLabel_Update, "ToolStripStatusLabel_Update")
        Me.ToolStripStatusLabel_Update.Name = "ToolStripStatusLabel_Update"
        '
        'ToolStripProgressBar_Update
        '
        Me.ToolStripProgressBar_Update.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStripProgressBar_Update.Name = "ToolStripProgressBar_Update"
        Me.ToolStripProgressBar_Update.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        resources.ApplyResources(Me.ToolStripProgressBar_Update, "ToolStripProgressBar_Update")
        Me.ToolStripProgressBar_Update.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'ToolStripStatusLabel_Date
        '
        resources.ApplyResources(Me.ToolStripStatusLabel_Date, "ToolStripStatusLabel_Date")
        Me.ToolStripStatusLabel_Date.Name = "ToolStripStatusLabel_Date"
        Me.ToolStripStatusLabel_Date.Spring = True
        Me.ToolStripStatusLabel_Date.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabDetanClassic)
        Me.tabMain.Controls.Add(Me.tabDetanVisual)
        resources.ApplyResources(Me.tabMain, "tabMain")
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        '
        'tabDetanClassic
        '
        Me.tabDetanClassic.BackColor = System.Drawing.Color.Transparent
        Me.tabDetanClassic.Controls.Add(Me.panBackground)
        resources.ApplyResources(Me.tabDetanClassic, "tabDetanClassic")
        Me.tabDetanClassic.Name = "tabDetanClassic"
        Me.tabDetanClassic.UseVisualStyleBackColor = True
        '
        'panBackground
        '
        Me.panBackground.Controls.Add(Me.panBackground_Right)
        Me.panBackground.Controls.Add(Me.Splitter_H)
        Me.panBackground.Controls.Add(Me.panBackground_Top)
        Me.panBackground.Controls.Add(Me.panBackground_Left)
        resources.ApplyResources(Me.panBackground, "panBackground")
        Me.panBackground.Name = "panBackground"
        '
        'panBackground_Right
        '
        Me.panBackground_Right.BackColor = System.Drawing.Color.White
        Me.panBackground_Right.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panBackground_Right.Controls.Add(Me.PanelOutput)
        Me.panBackground_Right.Controls.Add(Me.panErgebnisseCaption)
        resources.ApplyResources(Me.panBackground_Right, "panBackground_Right")
        Me.panBackground_Right.Name = "panBackground_Right"
        '
        'PanelOutput
        '
        resources.ApplyResources(Me.PanelOutput, "PanelOutput")
        Me.PanelOutput.Name = "PanelOutput"
        '
        'panErgebnisseCaption
        '
        Me.panErgebnisseCaption.BackColor = System.Drawing.SystemColors.Control
        Me.panErgebnisseCaption.Controls.Add(Me.lblErgebnisse)
        resources.ApplyResources(Me.panErgebnisseCaption, "panErgebnisseCaption")
        Me.panErgebnisseCaption.Name = "panErgebnisseCaption"
        '
        'lblErgebnisse
        '
        resources.ApplyResources(Me.lblErgebnisse, "lblErgebnisse")
        Me.lblErgebnisse.BackColor = System.Drawing.SystemColors.Control
        Me.lblErgebnisse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblErgebnisse.Name = "lblErgebnisse"
        '
        'Splitter_H
        '
        resources.ApplyResources(Me.Splitter_H, "Splitter_H")
        Me.Splitter_H.Name = "Splitter_H"
        Me.Splitter_H.TabStop = False
        '
        'panBackground_Top
        '
        Me.panBackground_Top.BackColor = System.Drawing.Color.White
        Me.panBackground_Top.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panBackground_Top.Controls.Add(Me.PanelVorschau)
        Me.panBackground_Top.Controls.Add(Me.panVorschauCaption)
        resources.ApplyResources(Me.panBackground_Top, "panBackground_Top")
        Me.panBackground_Top.Name = "panBackground_Top"
        '
        'PanelVorschau
        '
        Me.PanelVorschau.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PanelVorschau, "PanelVorschau")
        Me.PanelVorschau.Name = "PanelVorschau"
        '
        'panVorschauCaption
        '
        Me.panVorschauCaption.BackColor = System.Drawing.SystemColors.Control
        Me.panVorschauCaption.Controls.Add(Me.lblVorschau)
        resources.ApplyResources(Me.panVorschauCaption, "panVorschauCaption")
        Me.panVorschauCaption.Name = "panVorschauCaption"
        '
        'lblVorschau
        '
        resources.ApplyResources(Me.lblVorschau, "lblVorschau")
        Me.lblVorschau.BackColor = System.Drawing.SystemColors.Control
        Me.lblVorschau.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblVorschau.Name = "lblVorschau"
        '
        'panBackground_Left
        '
        Me.panBackground_Left.Controls.Add(Me.PanelInput)
        resources.ApplyResources(Me.panBackground_Left, "panBackground_Left")
        Me.panBackground_Left.Name = "panBackground_Left"
        '
        'PanelInput
        '
        Me.PanelInput.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.PanelInput, "PanelInput")
        Me.PanelInput.Name = "PanelInput"
        '
        'tabDetanVisual
        '
        Me.tabDetanVisual.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.tabDetanVisual, "tabDetanVisual")
        Me.tabDetanVisual.Name = "tabDetanVisual"
        '
        'Splitter_V
        '
        Me.Splitter_V.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Splitter_V, "Splitter_V")
        Me.Splitter_V.Name = "Splitter_V"
        Me.Splitter_V.TabStop = False
        '
        'PanelManagement
        '
        Me.PanelManagement.Controls.Add(Me.panProjectExplorer)
        Me.PanelManagement.Controls.Add(Me.panProjectExplorerCaption)
        resources.ApplyResources(Me.PanelManagement, "PanelManagement")
        Me.PanelManagement.Name = "PanelManagement"
        '
        'panProjectExplorerCaption
        '
        Me.panProjectExplorerCaption.Controls.Add(Me.lblProjectExplorerCaption)
        Me.panProjectExplorerCaption.Controls.Add(Me.lblProjExplCaption_Close)
        Me.panProjectExplorerCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.panProjectExplorerCaption.Name = "panProjectExplorerCaption"
        Me.panProjectExplorerCaption.Size = New System.Drawing.Size(220, 20)
        '
        'panProjectExplorer
        '
        resources.ApplyResources(Me.panProjectExplorer, "panProjectExplorer")
        Me.panProjectExplorer.Name = "panProjectExplorer"
        '
        'MainToolBar
        '
        resources.ApplyResources(Me.MainToolBar, "MainToolBar")
        Me.MainToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBB_New, Me.TBB_Open, Me.TBB_Save, Me.Separator1, Me.TBB_Print, Me.TBB_Preview, Me.Separator2, Me.TBB_ShowProjExplorer, Me.TBB_PositionEdit, Me.TBB_ProjectEdit, Me.Separator3, Me.TBB_DataList, Me.TBB_PartsList})
        Me.MainToolBar.Name = "MainToolBar"
        Me.MainToolBar.TabStop = True
        '
        'TBB_New
        '
        resources.ApplyResources(Me.TBB_New, "TBB_New")
        Me.TBB_New.Name = "TBB_New"
        Me.TBB_New.Tag = "New"
        '
        'TBB_Open
        '
        resources.ApplyResources(Me.TBB_Open, "TBB_Open")
        Me.TBB_Open.Name = "TBB_Open"
        Me.TBB_Open.Tag = "Open"
        '
        'TBB_Save
        '
        resources.ApplyResources(Me.TBB_Save, "TBB_Save")
        Me.TBB_Save.Name = "TBB_Save"
        Me.TBB_Save.Tag = "Save"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_Print
        '
        resources.ApplyResources(Me.TBB_Print, "TBB_Print")
        Me.TBB_Print.Name = "TBB_Print"
        Me.TBB_Print.Tag = "Print"
        '
        'TBB_Preview
        '
        resources.ApplyResources(Me.TBB_Preview, "TBB_Preview")
        Me.TBB_Preview.Name = "TBB_Preview"
        Me.TBB_Preview.Tag = "Preview"
        '
        'Separator2
        '
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_ShowProjExplorer
        '
        resources.ApplyResources(Me.TBB_ShowProjExplorer, "TBB_ShowProjExplorer")
        Me.TBB_ShowProjExplorer.Name = "TBB_ShowProjExplorer"
        Me.TBB_ShowProjExplorer.Pushed = True
        Me.TBB_ShowProjExplorer.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_ShowProjExplorer.Tag = "ShowProjExplorer"
        '
        'TBB_PositionEdit
        '
        resources.ApplyResources(Me.TBB_PositionEdit, "TBB_PositionEdit")
        Me.TBB_PositionEdit.Name = "TBB_PositionEdit"
        Me.TBB_PositionEdit.Tag = "PositionEdit"
        '
        'TBB_ProjectEdit
        '
        resources.ApplyResources(Me.TBB_ProjectEdit, "TBB_ProjectEdit")
        Me.TBB_ProjectEdit.Name = "TBB_ProjectEdit"
        Me.TBB_ProjectEdit.Tag = "ProjectEdit"
        '
        'Separator3
        '
        Me.Separator3.Name = "Separator3"
        Me.Separator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_DataList
        '
        resources.ApplyResources(Me.TBB_DataList, "TBB_DataList")
        Me.TBB_DataList.Name = "TBB_DataList"
        Me.TBB_DataList.Tag = "DataList"
        '
        'TBB_PartsList
        '
        resources.ApplyResources(Me.TBB_PartsList, "TBB_PartsList")
        Me.TBB_PartsList.Name = "TBB_PartsList"
        Me.TBB_PartsList.Tag = "PartsList"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuShow, Me.mnuProject, Me.mnuExtras, Me.mnuQuestionMark})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs, Me.MenuItem1, Me.mnuPageSetting, Me.mnuPageView, Me.mnuPrint, Me.MenuItem2, Me.mnuClose})
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        '
        'mnuNew
        '
        Me.mnuNew.Index = 0
        resources.ApplyResources(Me.mnuNew, "mnuNew")
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 1
        resources.ApplyResources(Me.mnuOpen, "mnuOpen")
        '
        'mnuSave
        '
        Me.mnuSave.Index = 2
        resources.ApplyResources(Me.mnuSave, "mnuSave")
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Index = 3
        resources.ApplyResources(Me.mnuSaveAs, "mnuSaveAs")
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'mnuPageSetting
        '
        Me.mnuPageSetting.Index = 5
        resources.ApplyResources(Me.mnuPageSetting, "mnuPageSetting")
        '
        'mnuPageView
        '
        Me.mnuPageView.Index = 6
        resources.ApplyResources(Me.mnuPageView, "mnuPageView")
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 7
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 8
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'mnuClose
        '
        Me.mnuClose.Index = 9
        resources.ApplyResources(Me.mnuClose, "mnuClose")
        '
        'mnuShow
        '
        Me.mnuShow.Index = 1
        Me.mnuShow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuProject_Explorer})
        resources.ApplyResources(Me.mnuShow, "mnuShow")
        '
        'mnuProject_Explorer
        '
        Me.mnuProject_Explorer.Index = 0
        resources.ApplyResources(Me.mnuProject_Explorer, "mnuProject_Explorer")
        '
        'mnuProject
        '
        Me.mnuProject.Index = 2
        Me.mnuProject.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuProjectEdit, Me.mnuPositionEdit, Me.mnuDataList, Me.mnuPartsList})
        resources.ApplyResources(Me.mnuProject, "mnuProject")
        '
        'mnuProjectEdit
        '
        Me.mnuProjectEdit.Index = 0
        resources.ApplyResources(Me.mnuProjectEdit, "mnuProjectEdit")
        '
        'mnuPositionEdit
        '
        Me.mnuPositionEdit.Index = 1
        resources.ApplyResources(Me.mnuPositionEdit, "mnuPositionEdit")
        '
        'mnuDataList
        '
        Me.mnuDataList.Index = 2
        resources.ApplyResources(Me.mnuDataList, "mnuDataList")
        '
        'mnuPartsList
        '
        Me.mnuPartsList.Index = 3
        resources.ApplyResources(Me.mnuPartsList, "mnuPartsList")
        '
        'mnuExtras
        '
        Me.mnuExtras.Index = 3
        Me.mnuExtras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptions, Me.mnuRegistration, Me.mnuDetanCatalog})
        resources.ApplyResources(Me.mnuExtras, "mnuExtras")
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 0
        resources.ApplyResources(Me.mnuOptions, "mnuOptions")
        '
        'mnuRegistration
        '
        Me.mnuRegistration.Index = 1
        resources.ApplyResources(Me.mnuRegistration, "mnuRegistration")
        '
        'mnuDetanCatalog
        '
        Me.mnuDetanCatalog.Index = 2
        resources.ApplyResources(Me.mnuDetanCatalog, "mnuDetanCatalog")
        '
        'mnuQuestionMark
        '
        Me.mnuQuestionMark.Index = 4
        Me.mnuQuestionMark.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelp, Me.mnuContact, Me.mnuEMail, Me.mnuWeb, Me.MenuItem4, Me.mnuCheckUpdate, Me.MenuItem3, Me.mnuWebUpdate, Me.mnuInfo, Me.mnuLog})
        resources.ApplyResources(Me.mnuQuestionMark, "mnuQuestionMark")
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 0
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        '
        'mnuContact
        '
        Me.mnuContact.Index = 1
        resources.ApplyResources(Me.mnuContact, "mnuContact")
        '
        'mnuEMail
        '
        Me.mnuEMail.Index = 2
        resources.ApplyResources(Me.mnuEMail, "mnuEMail")
        '
        'mnuWeb
        '
        Me.mnuWeb.Index = 3
        resources.ApplyResources(Me.mnuWeb, "mnuWeb")
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        '
        'mnuCheckUpdate
        '
        Me.mnuCheckUpdate.Index = 5
        resources.ApplyResources(Me.mnuCheckUpdate, "mnuCheckUpdate")
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 6
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'mnuWebUpdate
        '
        Me.mnuWebUpdate.Index = 7
        resources.ApplyResources(Me.mnuWebUpdate, "mnuWebUpdate")
        '
        'mnuInfo
        '
        Me.mnuInfo.Index = 8
        resources.ApplyResources(Me.mnuInfo, "mnuInfo")
        '
        'mnuLog
        '
        Me.mnuLog.Index = 9
        resources.ApplyResources(Me.mnuLog, "mnuLog")
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "DETAN 4 document"
        '
        'lblProjExplCaption_Close
        '
        resources.ApplyResources(Me.lblProjExplCaption_Close, "lblProjExplCaption_Close")
        Me.lblProjExplCaption_Close.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblProjExplCaption_Close.Name = "lblProjExplCaption_Close"
        '
        'lblProjectExplorerCaption
        '
        Me.lblProjectExplorerCaption.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblProjectExplorerCaption.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblProjectExplorerCaption, "lblProjectExplorerCaption")
        Me.lblProjectExplorerCaption.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblProjectExplorerCaption.Name = "lblProjectExplorerCaption"
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.PrintDocument1
        Me.PageSetupDialog1.EnableMetric = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tabDetanClassic.ResumeLayout(False)
        Me.panBackground.ResumeLayout(False)
        Me.panBackground_Right.ResumeLayout(False)
        Me.panErgebnisseCaption.ResumeLayout(False)
        Me.panErgebnisseCaption.PerformLayout()
        Me.panBackground_Top.ResumeLayout(False)
        Me.panVorschauCaption.ResumeLayout(False)
        Me.panVorschauCaption.PerformLayout()
        Me.panBackground_Left.ResumeLayout(False)
        Me.PanelManagement.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents RecentFileList As SellaVia.RecentFile_List

    Private WithEvents _Data As cDataList

    Private WithEvents _Language As meldeFen.cLanguage

    Private WithEvents wProjectExplorer As frmProjectExplorer

    Private WithEvents wInput As frmInput

    Private WithEvents wResult As frmResult

    Private WithEvents wVorschau As frmVorschau
End Class
