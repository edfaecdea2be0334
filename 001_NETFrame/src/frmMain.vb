' Hosts the main window of the DETAN program. It builds one shared `cDataList` plus the
' calculation and printing objects, and docks the child windows into its panels. It also relays
' the child windows' events so that the explorer, the input forms, the preview and the results
' stay on the same position. Selecting a tree node in the explorer decides which of three forms in
' the shared input panel is visible, and most handlers check `Visible` so that only the form on
' screen drives the preview and results. New, Open, closing the window and opening a recent file
' all pass through `SaveChangesAsked` first, and any of them stops when the user cancels.
#Region "Imports"

Option Strict Off
Option Explicit On

Imports meldeFen
Imports SellaVia

Imports System.Math
Imports System.Drawing.Printing

#End Region


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' `WithEvents` lets the `Handles` clauses further down attach to these controls; the toolbar
    ''' reaches its menu items only through the button `Tag` text read in `MainToolBar_ButtonClick`.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageSetting As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuQuestionMark As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContact As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWeb As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInfo As System.Windows.Forms.MenuItem
    Friend WithEvents TBB_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Preview As System.Windows.Forms.ToolBarButton
    Friend WithEvents MainToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents mnuEMail As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' `mnuProject_Explorer_Click` shows and hides this panel together with `Splitter_V`, the menu
    ''' check mark and the pushed state of `TBB_ShowProjExplorer`.
    ''' </summary>
    Friend WithEvents PanelManagement As System.Windows.Forms.Panel
    Friend WithEvents Splitter_V As System.Windows.Forms.Splitter
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents panProjectExplorer As System.Windows.Forms.Panel
    Friend WithEvents lblProjectExplorerCaption As System.Windows.Forms.Label
    Friend WithEvents PanelVorschau As System.Windows.Forms.Panel
    Friend WithEvents panBackground_Top As System.Windows.Forms.Panel
    Friend WithEvents panBackground_Left As System.Windows.Forms.Panel
    Friend WithEvents panBackground_Right As System.Windows.Forms.Panel
    Friend WithEvents PanelOutput As System.Windows.Forms.Panel
    ''' <summary>
    ''' Holds three docked forms at once (design input, configurator input and project data); the
    ''' handlers below choose which one is visible.
    ''' </summary>
    Friend WithEvents PanelInput As System.Windows.Forms.Panel
    ''' <summary>
    ''' There is only one of this layout panel; `tabMain_SelectedIndexChanged` moves it into
    ''' whichever tab page is selected, so both tabs show the same controls.
    ''' </summary>
    Friend WithEvents panBackground As System.Windows.Forms.Panel
    Friend WithEvents lblProjExplCaption_Close As System.Windows.Forms.Label
    Friend WithEvents panProjectExplorerCaption As System.Windows.Forms.Panel
    Friend WithEvents lblVorschau As System.Windows.Forms.Label
    Friend WithEvents panVorschauCaption As System.Windows.Forms.Panel
    Friend WithEvents panErgebnisseCaption As System.Windows.Forms.Panel
    Friend WithEvents lblErgebnisse As System.Windows.Forms.Label
    Friend WithEvents Separator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_ShowProjExplorer As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_ProjectEdit As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuProject_Explorer As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProjectEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProject As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtras As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The tab index is compared with and stored as `PositionType`, so the order of the tab pages
    ''' has to follow the values of `enPositionType`.
    ''' </summary>
    Friend WithEvents tabDetanClassic As System.Windows.Forms.TabPage
    Friend WithEvents tabDetanVisual As System.Windows.Forms.TabPage
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents mnuPositionEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShow As System.Windows.Forms.MenuItem
    Friend WithEvents TBB_Open As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Save As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_PositionEdit As System.Windows.Forms.ToolBarButton
    Friend WithEvents capProjectExplorerCaption As System.Windows.Forms.Label
    Friend WithEvents Separator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_PartsList As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuPartsList As System.Windows.Forms.MenuItem
    Friend WithEvents TBB_DataList As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuDataList As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDetanCatalog As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegistration As System.Windows.Forms.MenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuWebUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCheckUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStripStatusLabel_Status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_Update As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Update As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel_Date As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuLog As System.Windows.Forms.MenuItem

#End Region

#Region "Declarations"

    Private fMenu As Font
    ''' <summary>
    ''' Created in `frmMain_Load`.
    ''' </summary>
    Private _Printer As SellaVia.Print_PHYSICAL

    ''' <summary>
    ''' The same filter and default extension are given to the open and save dialogs, so both offer
    ''' only `.DET` project files.
    ''' </summary>
    Private Const _Filter As String = "DETAN - Dateien (*.DET)|*.DET"
    Private Const _DefaultExt As String = "DET"
    ''' <summary>
    ''' Shares `PanelInput` with the two input forms; its `Visible` flag decides whether
    ''' `SaveChangesAsked` and `wProjectExplorer_ShowInput` write its values back into `_Data`
    ''' before anything else happens.
    ''' </summary>
    Private wProject As frmProject

    Private splash As frmSplash

    ''' <summary>
    ''' The design calculation, shown by `wResult` and fed by `wInput`; `_Calculation_DetanConfig`
    ''' serves the configurator form, the preview's position data and the printing object.
    ''' </summary>
    Private _Calculation As cCalculation_Bemessung
    Private _Calculation_DetanConfig As cCalculation_DetanKonfig
    Private _PageFrame As SellaVia.PageFrame
    Private _PageResult As cPageResult_Bemessung
    Private _Page As Integer

    'Debug Mode
    Friend WithEvents mnuDebug As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDebug_Preview As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDebug_Preview_Background As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDebug_Preview_Background_White As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDebug_Preview_Background_Control As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDebug_Preview_WideLine As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDebug_Preview_Shadowed As System.Windows.Forms.MenuItem

    Friend WithEvents mnuDebug_Preview_AntiAliasing As System.Windows.Forms.MenuItem


    Friend WithEvents mnuDebug_AdoptPosition As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDebug_AdoptPosition_Var1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDebug_AdoptPosition_Var2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDebug_AdoptPosition_Var3 As System.Windows.Forms.MenuItem

    'Debug Mode End

    Private IsSplashScreenCancelled As Boolean

    Private _BackGroundUpdaterAskUser As Boolean

    Public Shared BackgroundUpdaterAutomaticAllowed As String

    Public Shared BackGroundUpdaterMustAsk As String

    ''' <summary>
    ''' Built in `frmMain_Load` from the same data and calculation instances the forms edit, so a
    ''' printout reads the state on screen.
    ''' </summary>
    Public myPrinting As cPrinting

#End Region

#Region "Constructor / Load / Closing"

    ''' <summary>
    ''' Only builds the designer controls; the data, calculations and child windows are created in
    ''' `frmMain_Load`.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates the data, the calculations and the printing objects, docks the child windows and
    ''' hands the data to them. The project explorer comes last: its tree adds the first position
    ''' and selects it, which the input forms already listen to.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _Language = meldeFen.cLanguage.Obj
        _Data = New cDataList
        _Calculation = New cCalculation_Bemessung
        _Calculation_DetanConfig = New cCalculation_DetanKonfig
        _Printer = New SellaVia.Print_PHYSICAL
        _PageFrame = New SellaVia.PageFrame
        ' Receives the very objects created just above, not copies made here, so printing and the
        ' forms share one state.
        myPrinting = New cPrinting(_Data, _Calculation, _Calculation_DetanConfig)
        ' The recent-file list is attached to the File menu; its `Click` event hands back a file
        ' name to `RecentFileList_Click`.
        RecentFileList = New SellaVia.RecentFile_List(mnuFile)
        ' Image indices of the toolbar buttons refer to the order in which
        ' `BuildImageListFromResources_MainToolBar` adds the pictures.
        MainToolBar.ImageList = BuildImageListFromResources_MainToolBar()
        ' The explorer starts shown; `mnuProject_Explorer_Click` later keeps this check mark equal
        ' to `PanelManagement.Visible`.
        mnuProject_Explorer.Checked = True

        wProjectExplorer = New frmProjectExplorer
        wInput = New frmInput
        wInput_Manuell = New frmInput_Manuell
        wProject = New frmProject
        wVorschau = New frmVorschau
        wResult = New frmResult
        ' Three forms land in `PanelInput` here; they overlap, and visibility alone decides which
        ' one the user sees.
        frmSplash.DockWinInControl(wProjectExplorer, panProjectExplorer)
        frmSplash.DockWinInControl(wInput, PanelInput)
        frmSplash.DockWinInControl(wInput_Manuell, PanelInput)
        frmSplash.DockWinInControl(wProject, PanelInput)
        frmSplash.DockWinInControl(wVorschau, PanelVorschau)
        frmSplash.DockWinInControl(wResult, PanelOutput)

        ' The results window gets both calculations before any position exists, so later
        ' calculation runs have a place to show their output.
        wResult.Display(_Calculation, _Calculation_DetanConfig)
        ' The preview shares the configurator's position data object, so what the configurator
        ' calculation changes there shows up in the preview.
        wVorschau.CurrentPositionData = _Calculation_DetanConfig.PositionData
        ' The plate preview marks the angle the configurator's angle field being typed stands for.
        wVorschau.KreisscheibePreview2D.arrTeilWinkelHasFocus = wInput_Manuell.arrTeilWinkelHasFocus
        wVorschau.Show()
        wProject.Display(_Data)
        wInput_Manuell.Display(_Data, _Calculation_DetanConfig)
        wInput_Manuell.Show()
        wInput.Display(_Data, _Calculation)
        wProjectExplorer.Display(_Data)
        ' Joined once the first position has filled the design input.
        AddHandler _Data.BeforeIndexChanged, AddressOf wInput._Data_BeforeIndexChanged
        ' The configurator's values of a configuration position, for the check for changes.
        AddHandler _Data.BeforeIndexChanged, Sub() SaveInputValuesToDataElement(_Data.LocalDataElement)
    End Sub

    ''' <summary>
    ''' Closing is cancelled whenever `SaveChangesAsked` returns `False`: the user pressed Cancel in
    ''' the question, or pressed Yes and then cancelled the save dialog.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = Not SaveChangesAsked()
    End Sub

    ''' <summary>
    ''' Images in the order of the toolbar buttons: new, open, save, print, preview, project
    ''' explorer, position, project, data list, parts list.
    ''' </summary>
    Private Function BuildImageListFromResources_MainToolBar() As ImageList
        ' A fresh list is built on each call and handed to the toolbar; adding or moving a picture
        ' shifts the image of every later button.
        Dim tempImageList As ImageList = New ImageList

        With tempImageList.Images
            .Add(My.Resources.neu)
            .Add(My.Resources.oeffnen)
            .Add(My.Resources.speichern)
            .Add(My.Resources.drucken)
            .Add(My.Resources.seitenansicht)
            .Add(My.Resources.positionen)
            .Add(My.Resources.editieren)
            .Add(My.Resources.projektdaten)
            .Add(My.Resources.tabelle)
            .Add(My.Resources.summe)
        End With

        Return tempImageList

    End Function

#End Region

#Region "Events of the child windows"

    ''' <summary>
    ''' Project values are written back first, because hiding the project form afterwards would
    ''' otherwise drop its edits.
    ''' </summary>
    Private Sub wProjectExplorer_ShowInput() Handles wProjectExplorer.ShowInput
        If wProject.Visible Then wProject.Save_Values()
        wProject.Hide()
        ' The tab follows the type of the selected position; its handler shows the matching form.
        If _Data.CurrElement IsNot Nothing Then tabMain.SelectedIndex = _Data.CurrElement.PositionType
        ' Example: a position whose type equals `enPositionType.Bemessung` shows `wInput` and
        ' hides `wInput_Manuell`; any other type shows the configurator. Visibility is set before
        ' the preview call because that handler returns early for a hidden `wInput`.
        wInput.Visible = (tabMain.SelectedIndex = enPositionType.Bemessung)
        wInput_Manuell.Visible = Not wInput.Visible
        wInput_InvalidatePreview(enPreviewType.Bemessung_StabRohr)
    End Sub

    ''' <summary>
    ''' Values are restored before `Show`, so the project form opens with the stored project data
    ''' rather than its last edit.
    ''' </summary>
    Private Sub wProjectExplorer_ShowProject() Handles wProjectExplorer.ShowProject
        wInput.Hide()
        wInput_Manuell.Hide()
        wProject.Restore_Values()
        wProject.Show()
    End Sub

    ''' <summary>
    ''' Presses the calculation button of whichever input form is visible, so the calculation runs
    ''' the same way as a user click; the explorer and the configurator both raise this.
    ''' </summary>
    Private Sub wProjectExplorer_UpdateResults() Handles wProjectExplorer.UpdateResults, wInput_Manuell.UpdateResults
        If wInput.Visible Then wInput.btnCalculation.PerformClick()
        If wInput_Manuell.Visible Then wInput_Manuell.Btn_Cal.PerformClick()
    End Sub

    ''' <summary>
    ''' Both input forms follow every position; only the shown one speaks for the results.
    ''' </summary>
    Private Sub wInput_InvalidateResults() Handles wInput.InvalidateResults
        ' The hidden input form still follows every position change, so its invalidation is
        ' ignored here to keep it from wiping the visible form's results.
        If wInput.Visible Then wProjectExplorer_InvalidateResults()
    End Sub

    Private Sub wInput_Manuell_InvalidateResults() Handles wInput_Manuell.InvalidateResults
        If wInput_Manuell.Visible Then wProjectExplorer_InvalidateResults()
    End Sub

    ''' <summary>
    ''' Empties both the stored result strings and the list box, then leaves a single line with the
    ''' invalid-results message.
    ''' </summary>
    Private Sub wProjectExplorer_InvalidateResults() Handles wProjectExplorer.InvalidateResults
        wResult.arlResultStrings.Clear()
        wResult.listboxResults.Items.Clear()
        wResult.listboxResults.Items.Add(My.Resources.frmResult_InvalidResults)
    End Sub

    ''' <summary>
    ''' The bar type is taken from the combo box index of the design form; nothing changes while
    ''' that form is hidden.
    ''' </summary>
    Private Sub wInput_InvalidatePreview(ByVal PreviewType As enPreviewType) Handles wInput.InvalidatePreview
        If Not wInput.Visible Then Return
        wVorschau.StabTyp = wInput.cboStabTyp.SelectedIndex
        wVorschau.PreviewType = PreviewType
    End Sub

    Private Sub wInput_Manuell_InvalidatePreview(ByVal PreviewType As enPreviewType) Handles wInput_Manuell.InvalidatePreview
        If wInput_Manuell.Visible Then wVorschau.PreviewType = PreviewType
    End Sub

    ''' <summary>
    ''' The title is chosen from the tension-bar radio button of `wInput` for both sources,
    ''' including when `wInput_Manuell` raised the event.
    ''' </summary>
    Private Sub wInput_UpdateResultsTitle() Handles wInput.UpdateResultsTitle, wInput_Manuell.UpdateResultsTitle
        If wInput.radZugstab.Checked Then
            wResult.lblResultsViewMode.Text = My.Resources.frmMain_BemessungZugstab
        Else
            wResult.lblResultsViewMode.Text = My.Resources.frmMain_BemessungDruckstab
        End If
    End Sub

    ''' <summary>
    ''' Also receives the status messages of the results window, so both share the one status label.
    ''' </summary>
    Private Sub wInput_statusbarmessage(ByVal text As String) Handles wInput.statusbarmessage, wResult.UpdateStatusBarMessage
        ToolStripStatusLabel_Status.Text = text
    End Sub

    ''' <summary>
    ''' A name typed in one input form: the explorer and the other input form follow it.
    ''' </summary>
    Private Sub wInput_PositionStringChanged() Handles wInput.PositionStringChanged, wInput_Manuell.PositionStringChanged
        ' After the explorer updates, both input forms show `CurrElement.Position`, so the form
        ' that did not raise the event follows as well.
        wProjectExplorer.Update_Position()
        wInput.txtPositionName.Text = _Data.CurrElement.Position
        wInput_Manuell.txtPositionName.Text = _Data.CurrElement.Position
    End Sub

    ''' <summary>
    ''' The current input becomes a new position of the project; the one being edited stays as it is.
    ''' </summary>
    Private Sub wInput_AdoptPosition() Handles wInput.AdoptPosition, wInput_Manuell.AdoptPosition, wProjectExplorer.AdoptPosition
        ' The new element is filled from the current input and gets its type from the selected
        ' tab; `CurrElement` is not written here, so the edited position stays as it was.
        Dim newPosition As New cDataElement
        SaveInputValuesToDataElement(newPosition)
        newPosition.PositionType = tabMain.SelectedIndex
        wProjectExplorer.New_Element(newPosition)
    End Sub

    ''' <summary>
    ''' Only brings `_Data.LocalDataElement` up to the current input; nothing is put on the
    ''' clipboard in this handler.
    ''' </summary>
    Private Sub wProjectExplorer_CopyPositionToClipboard() Handles wProjectExplorer.CopyPositionToClipboard
        SaveInputValuesToDataElement(_Data.LocalDataElement)
    End Sub

    ''' <summary>
    ''' The current element and the begin-edit copy receive the same input, so both start from
    ''' identical values.
    ''' </summary>
    Private Sub wProjectExplorer_UpdateValuesInNewElement() Handles wProjectExplorer.UpdateValuesInNewElement
        SaveInputValuesToDataElement(_Data.CurrElement)
        SaveInputValuesToDataElement(_Data.LocalDataElementAtBeginEdit)
    End Sub

    ''' <summary>
    ''' The explorer's name goes to both input forms and both local copies, so every holder of the
    ''' position carries the same name.
    ''' </summary>
    Private Sub wProjectExplorer_RefreshPositionsName() Handles wProjectExplorer.RefreshPositionsName
        wInput.txtPositionName.Text = _Data.CurrElement.Position
        wInput_Manuell.txtPositionName.Text = _Data.CurrElement.Position
        _Data.LocalDataElement.Position = _Data.CurrElement.Position
        _Data.LocalDataElementAtBeginEdit.Position = _Data.CurrElement.Position
    End Sub

    ''' <summary>
    ''' Brings back the stored input, then recalculates through the visible form so the results
    ''' match the restored values.
    ''' </summary>
    Private Sub wProjectExplorer_ResetPosition() Handles wProjectExplorer.ResetPosition
        RestoreInputValues()
        wProjectExplorer_UpdateResults()
    End Sub

    ''' <summary>
    ''' Yes keeps the changed input in the position (the input forms write it), No brings back the
    ''' stored values and takes them as the current input again.
    ''' </summary>
    Private Sub _Data_SaveValuesResult(ByVal userAnswer As Boolean) Handles _Data.SaveValuesResult
        ' `userAnswer` comes from `_Data`'s `SaveValuesResult` event; the No branch also rewrites
        ' `LocalDataElement` so it matches the restored input.
        If userAnswer Then
            wProjectExplorer.Update_Position()
        Else
            RestoreInputValues()
            SaveInputValuesToDataElement(_Data.LocalDataElement)
        End If
    End Sub

    ''' <summary>
    ''' The listing window selects through the explorer, so the selection takes the same path as a
    ''' click in the tree.
    ''' </summary>
    Private Sub wListing_SelectPosition(ByVal positionIndex As Integer) Handles wListing.SelectPosition
        wProjectExplorer.SelectPosition(positionIndex)
    End Sub

    Private Sub wListing_UpdatePositionsTree() Handles wListing.UpdatePositionsTree
        wProjectExplorer.UpdatePositionsTree()
    End Sub

#End Region

#Region "Menu and toolbar"

    ''' <summary>
    ''' The button's `Tag` text picks the matching menu item, whose `Click` handler does the work; a
    ''' tag not listed here does nothing.
    ''' </summary>
    Private Sub MainToolBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles MainToolBar.ButtonClick
        Select Case e.Button.Tag.ToString
            Case "New" : mnuNew.PerformClick()
            Case "Open" : mnuOpen.PerformClick()
            Case "Save" : mnuSave.PerformClick()
            Case "Print" : mnuPrint.PerformClick()
            Case "Preview" : mnuPageView.PerformClick()
            Case "ShowProjExplorer" : mnuProject_Explorer.PerformClick()
            Case "PositionEdit" : mnuPositionEdit.PerformClick()
            Case "ProjectEdit" : mnuProjectEdit.PerformClick()
            Case "DataList" : mnuDataList.PerformClick()
            Case "PartsList" : mnuPartsList.PerformClick()
        End Select
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' Stops when the user cancels saving; otherwise the project form is hidden, because its
        ' fields would still show the old project.
        If Not SaveChangesAsked() Then Return
        ' clear empties the positions only: the project data and the rename flag start anew here.
        wProject.Hide()
        _Data.clear()
        ' An empty `FileName` makes the next Save ask for a name, as `SaveFile` tests with
        ' `IsNullOrEmpty`.
        _Data.FileName = ""
        _Data.BasicDataChanged = False
        With _Data.Project
            .BP(0) = "" : .BP(1) = "" : .BP(2) = ""
            .Adr(0) = "" : .Adr(1) = "" : .PrNr = ""
        End With
        ' The tree is rebuilt from the emptied data list.
        wProjectExplorer.Update_Tree()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' Asks about unsaved changes before the dialog, so cancelling there leaves the open
        ' project untouched.
        If Not SaveChangesAsked() Then Return
        Using dlg As New OpenFileDialog
            dlg.Filter = _Filter
            dlg.DefaultExt = _DefaultExt
            If dlg.ShowDialog(Me) = DialogResult.OK Then OpenFile(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' The changes question comes before the existence check; a file that no longer exists gets a
    ''' warning and is taken off the recent list instead of being opened.
    ''' </summary>
    Private Sub RecentFileList_Click(ByVal fileName As String) Handles RecentFileList.Click
        If Not SaveChangesAsked() Then Return
        If IO.File.Exists(fileName) Then
            OpenFile(fileName)
        Else
            MessageBox.Show(My.Resources.frmMain_FileNotFound, "DETAN", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            RecentFileList.Remove(fileName)
        End If
    End Sub

    ''' <summary>
    ''' `LoadXML` receives no path, so `FileName` is set first; `BasicDataChanged` is reset after
    ''' loading so the loaded project counts as unchanged.
    ''' </summary>
    Private Sub OpenFile(ByVal fileName As String)
        wProject.Hide()
        _Data.FileName = fileName
        _Data.LoadXML()
        _Data.BasicDataChanged = False
        wProjectExplorer.Update_Tree(0)
        ' The file joins the recent list only after loading it.
        RecentFileList.Add(fileName)
    End Sub

    ''' <summary>
    ''' Saves under the current name, or asks for one if the project has none.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        SaveFile(False)
    End Sub

    ''' <summary>
    ''' Always asks for a file name.
    ''' </summary>
    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        SaveFile(True)
    End Sub

    ''' <summary>
    ''' Asks for a file name for Save As and for a project never saved; False when the user cancels.
    ''' </summary>
    Private Function SaveFile(ByVal askFileName As Boolean) As Boolean
        ' Example: `askFileName` `False` with `FileName` `""` still opens the dialog; with a name
        ' already set and `False`, it saves straight to that file. The dialog is prefilled with
        ' the current name.
        If askFileName Or String.IsNullOrEmpty(_Data.FileName) Then
            Using dlg As New SaveFileDialog
                dlg.Filter = _Filter
                dlg.DefaultExt = _DefaultExt
                dlg.FileName = _Data.FileName
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
                _Data.FileName = dlg.FileName
            End Using
        End If
        ' Runs the same `_Data.Update` that `SaveChangesAsked` runs before it reads `Changed`,
        ' then writes the file and puts it at the recent list.
        _Data.Update()
        _Data.Save()
        RecentFileList.Add(_Data.FileName)
        Return True
    End Function

    ''' <summary>
    ''' Takes over the current input and project data, then asks to save a changed project; False
    ''' when the user cancels.
    ''' </summary>
    Private Function SaveChangesAsked() As Boolean
        ' Project form values and current input are taken over first, so the change flags below
        ' cover what is on screen.
        If wProject.Visible Then wProject.Save_Values()
        _Data.Update()
        ' Neither flag set: returns `True` without asking, so the caller goes on.
        If Not (_Data.Changed Or _Data.BasicDataChanged) Then Return True
        ' Yes returns the outcome of `SaveFile`, so cancelling the save dialog also cancels the
        ' caller; No returns `True` and drops the changes; Cancel or closing the box reaches the
        ' final `Return False`.
        Select Case MessageBox.Show(My.Resources.frmMain_InputValueChanged, "DETAN", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                Return SaveFile(False)
            Case DialogResult.No
                Return True
        End Select
        Return False
    End Function

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Goes through `frmMain_Closing`, which can still cancel.
        Close()
    End Sub

    ''' <summary>
    ''' The caption's close label raises the same toggle; the splitter, the check mark and the
    ''' toolbar button all copy the panel's new visibility.
    ''' </summary>
    Private Sub mnuProject_Explorer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProject_Explorer.Click, lblProjExplCaption_Close.Click
        PanelManagement.Visible = Not PanelManagement.Visible
        Splitter_V.Visible = PanelManagement.Visible
        mnuProject_Explorer.Checked = PanelManagement.Visible
        TBB_ShowProjExplorer.Pushed = PanelManagement.Visible
    End Sub

    Private Sub mnuProjectEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjectEdit.Click
        ' Selecting the project node in the tree leads to `ShowProject` through the explorer's
        ' events.
        wProjectExplorer.SetSelectedNode_Project()
    End Sub

    Private Sub mnuPositionEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPositionEdit.Click
        ' Reselects the current position in the explorer, which brings back its input form.
        wProjectExplorer.SelectPosition(_Data.CurrElementIndex)
    End Sub

    ''' <summary>
    ''' Both pages show the same layout: the classic page designs (frmInput), the visual page
    ''' configures (frmInput_Manuell). Switching the page makes the current position of that type.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        ' A control has one parent, so adding the panel to the newly selected page removes it from
        ' the other one.
        tabMain.SelectedTab.Controls.Add(panBackground)
        ' Both local copies take the new type, so the type switch does not show up as a difference
        ' between them.
        _Data.LocalDataElement.PositionType = tabMain.SelectedIndex
        _Data.LocalDataElementAtBeginEdit.PositionType = tabMain.SelectedIndex
        ' The current position takes the tab's type and the data is marked changed only when the
        ' type really differs; the nested call from `wProjectExplorer_ShowInput` finds them equal
        ' and leaves `Changed` alone.
        If _Data.CurrElement IsNot Nothing AndAlso _Data.CurrElement.PositionType <> tabMain.SelectedIndex Then
            _Data.CurrElement.PositionType = tabMain.SelectedIndex
            _Data.Changed = True
        End If
        ' Shows the form for the new tab, then recalculates with it.
        wProjectExplorer_ShowInput()
        wProjectExplorer_UpdateResults()
    End Sub

#End Region

End Class
