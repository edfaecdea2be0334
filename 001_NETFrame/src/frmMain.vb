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
    ''' <summary>
    ''' A ToolBar raises one ButtonClick for every button, so the handler has to tell the TBB_
    ''' buttons apart by the button given in its event arguments.
    ''' </summary>
    Friend WithEvents MainToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents mnuEMail As System.Windows.Forms.MenuItem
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
    Friend WithEvents PanelInput As System.Windows.Forms.Panel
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

    ''' <summary>
    ''' A Font holds a GDI handle and is IDisposable. Any instance stored here stays allocated until
    ''' it is disposed.
    ''' </summary>
    Private fMenu As Font
    Private _Printer As SellaVia.Print_PHYSICAL

    ''' <summary>
    ''' Windows Forms file dialogs read this text as pairs of display text and pattern, split by
    ''' "|". A second file type therefore needs two more parts, not one.
    ''' </summary>
    Private Const _Filter As String = "DETAN - Dateien (*.DET)|*.DET"
    ''' <summary>
    ''' The extension is written without the leading dot, unlike the "*.DET" pattern in the filter
    ''' above. Both must name the same extension.
    ''' </summary>
    Private Const _DefaultExt As String = "DET"
    ''' <summary>
    ''' This is declared without WithEvents, so Handles clauses cannot attach to it. Events from
    ''' this form need AddHandler.
    ''' </summary>
    Private wProject As frmProject

    Private splash As frmSplash

    Private _Calculation As cCalculation_Bemessung
    Private _Calculation_DetanConfig As cCalculation_DetanKonfig
    Private _PageFrame As SellaVia.PageFrame
    Private _PageResult As cPageResult_Bemessung
    ''' <summary>
    ''' The page number starts at 0 until it is set.
    ''' </summary>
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

    ''' <summary>
    ''' Unlike the two Shared settings below, this one belongs to each instance, and it starts as
    ''' False.
    ''' </summary>
    Private _BackGroundUpdaterAskUser As Boolean

    ''' <summary>
    ''' This value is Shared, so every instance of this form and every other class sees the same
    ''' one. It is held as a String, and under Option Strict Off, converting it to Boolean works
    ''' only for numeric text or "True"/"False". Any other text throws InvalidCastException at run
    ''' time.
    ''' </summary>
    Public Shared BackgroundUpdaterAutomaticAllowed As String

    ''' <summary>
    ''' The same rule applies here as in the field above: one shared value, held as text.
    ''' </summary>
    Public Shared BackGroundUpdaterMustAsk As String

    ''' <summary>
    ''' This is a public field without WithEvents, so other classes may replace it, and no Handles
    ''' clause here follows the replacement.
    ''' </summary>
    Public myPrinting As cPrinting

#End Region

End Class
