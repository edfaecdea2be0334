' Holds the shared state of the manual-input form, which other parts of the partial class read and
' change. This includes fixed diameter lists, parallel arrays that link four part-length and eight
' angle edit controls to their checkboxes, values and flags, and lists of sleeve types. The
' constructor hands the form's DataSet to cCalculation_DetanKonfig, builds the controls, and then
' fills the arrays by index so that code can loop over the controls instead of naming each one.
' Dispose releases the designer's component container before the base form cleans up.
#Region "Imports"
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Reflection.Emit
Imports System.Security.Cryptography
Imports DetanBase
Imports rennerix
Imports SellaVia
Imports SellaVia.Extensions
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports dk.goodies
Imports SellaVia.Windows
#End Region

' __________________________________________________________________________________________________________________
' Parameterübergabe bei Formular-initialisierung: None !!!

' __________________________________________________________________________________________________________________
''' <summary>
''' Deklarationen für Formularklasse "frmInput_Manuell"
''' </summary>
''' <remarks></remarks>
Partial Public Class frmInput_Manuell
    Inherits frmBasis
    ' __________________________________________________________________________________________________________________
    Private _flag As Boolean = False                 ' flag to tell if we are changing the name manually or automaticly
    ' True ist änderbar (manuell), False ist fix! (automatik)
    Private _bRenameMode As Boolean = False
    Friend bValidResults As Boolean = False
    Friend htRunTimeBcpValues As New Hashtable
    Friend dsDetanSystem As New DataSet
    Friend myUtilities As New cUtilities
    Private PositionType As enPositionType = enPositionType.Konfiguration
    ''' <summary>
    ''' Diameters are kept as strings in ascending order, one list per material and part
    ''' combination. The lists differ in range: the Vorspannmuffe list runs only from 30 to 60,
    ''' while the plain steel list runs from 10 to 76.
    ''' </summary>
    Private arrStabDurchm_Stahl() As String = {"10", "12", "16", "20", "24", "27", "30", "36", "42", "48", "52", "56", "60", "76"}
    Private arrStabDurchm_Edelstahl() As String = {"6", "8", "10", "12", "16", "20", "24", "27", "30"}
    Private arrStabDurchm_Stahl_Kreuzmuffe() As String = {"10", "12", "16", "20", "24", "27", "30", "36", "42", "48", "52", "56", "60", "76"}
    Private arrStabDurchm_Edelstahl_Kreuzmuffe() As String = {"6", "8", "10", "12", "16", "20", "24", "27", "30"}
    Private arrStabDurchm_Stahl_Hakenschluessel() As String = {"16", "20", "24", "27", "30", "36", "42", "48", "52", "56", "60", "76"}
    Private arrStabDurchm_Stahl_MuffenSet_MitSegel() As String = {"12", "16", "20", "24", "27", "30", "36", "42", "48", "52", "56", "60", "76"}
    Private arrStabDurchm_Edelstahl_MuffenSet_MitSegel() As String = {"12", "16", "20", "24", "27", "30"}
    Private arrStabDurchm_Stahl_MuffenSet_OhneSegel() As String = {"10", "12", "16", "20", "24", "27", "30", "36", "42", "48", "52", "56", "60", "76"}
    Private arrStabDurchm_Stahl_Dichtung() As String = {"16", "20", "24", "27", "30", "36", "42", "48", "52", "56", "60", "76"}
    Private arrStabDurchm_Stahl_Vorspannmuffe() As String = {"30", "36", "42", "48", "52", "56", "60"}
    Private arrStabDurchm_Stahl_SpatenMitVorspannmuffe() As String = {"30", "36"}
    Private arrStabDurchm_Stahl_Spaten() As String = {"10", "12", "16", "20", "24", "27", "30", "36"}
    Private arrStabDurchm_Duplexstahl() As String = {"8", "10", "12", "16", "20", "24", "30", "36", "42"}
    Private arrStabDurchm_Duplexstahl_MuffenSet_MitSegel() As String = {"12", "16", "20", "24", "30", "36", "42"}

    ''' <summary>
    ''' Arrays declared with bound 3 have four slots, 0 to 3, matching parts A to D. A given index
    ''' refers to the same part in every one of these arrays. Values start at 0 and the Boolean
    ''' flags start at False until other code sets them.
    ''' </summary>
    Private localTeillaengenAnzahl As Integer = 0
    Private arrTeilLaengenControls(3) As SellaVia.Windows.NumEdit
    Private arrTeilLaengenChecks(3) As CheckBox
    Private arrTeilLaengenValues(3) As Single
    Private arrTeilLaengenSecurs(3) As Boolean
    Private arrTeilLaengenHasFocus(3) As Boolean
    ' 
    Private arrMuffentypen(2) As List(Of enMuffentyp)
    Private arrSelMuffentyp(2) As enMuffentyp
    '
    Private arrTeilWinkelControls(7) As SellaVia.Windows.NumEdit
    Private arrTeilWinkelChecks(7) As CheckBox
    Private arrTeilWinkelValues(7) As Single
    Private arrTeilWinkelSecurs(7) As Boolean
    Friend arrTeilWinkelHasFocus(7) As Boolean
    ' 
    Private IsMaterialUpdateRequired As Boolean = False
    Private previousConfigOption As RadioButton = radStab

    Private liCurrMatAusf As New List(Of enMaterialAusfuehrung)
    Private _DetanValidierung As New cRenneRix

    Private iAdoptVariante As Integer = 1

    Public Sub New()
        ' dsDetanSystem already exists here, because field initializers run before the constructor
        ' body.
        cCalculation_DetanKonfig.SetDetanSystemMasse(dsDetanSystem)
        InitializeComponent()
        ' This wiring must come after InitializeComponent, since the designer fields are Nothing
        ' until that call creates them.
        arrTeilLaengenControls(0) = numMS_TeilLaenge_A
        arrTeilLaengenControls(1) = numMS_TeilLaenge_B
        arrTeilLaengenControls(2) = numMS_TeilLaenge_C
        arrTeilLaengenControls(3) = numMS_TeilLaenge_D
        arrTeilLaengenChecks(0) = chkMS_TeilLaenge_A
        arrTeilLaengenChecks(1) = chkMS_TeilLaenge_B
        arrTeilLaengenChecks(2) = chkMS_TeilLaenge_C
        arrTeilLaengenChecks(3) = chkMS_TeilLaenge_D
        arrMuffentypen(0) = New List(Of enMuffentyp)
        arrMuffentypen(1) = New List(Of enMuffentyp)
        arrMuffentypen(2) = New List(Of enMuffentyp)
        arrTeilWinkelControls(0) = numKS_W1
        arrTeilWinkelControls(1) = numKS_W2
        arrTeilWinkelControls(2) = numKS_W3
        arrTeilWinkelControls(3) = numKS_W4
        arrTeilWinkelControls(4) = numKS_W5
        arrTeilWinkelControls(5) = numKS_W6
        arrTeilWinkelControls(6) = numKS_W7
        arrTeilWinkelControls(7) = numKS_W8
        arrTeilWinkelChecks(0) = chkKS_W1
        arrTeilWinkelChecks(1) = chkKS_W2
        arrTeilWinkelChecks(2) = chkKS_W3
        arrTeilWinkelChecks(3) = chkKS_W4
        arrTeilWinkelChecks(4) = chkKS_W5
        arrTeilWinkelChecks(5) = chkKS_W6
        arrTeilWinkelChecks(6) = chkKS_W7
        arrTeilWinkelChecks(7) = chkKS_W8
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, while the base Dispose runs
        ' in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
