' Shows the positions of a cDataList in one of four modes chosen by enListType. Data mode is an
' editable data list spread over five DataGrids. The two parts modes list each position singly or
' in summed form, and CurrentPosition is a print preview of the current element. Each loader
' builds a DataTable for its grid and runs the shared _Calculation once per designed position, so
' the sizing results can be read straight after. Printing and the inline preview both go through
' printDoc_Listing: CreatePrintPrevBitmaps renders every page with a PreviewPrintController,
' ShowMyPrintPreview displays one page image, and PrintPage moves through the page content with
' the iCurrentList state. SetPrinterObj must run before any rendering so the page frame and page
' result objects know the page layout.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO.Path
Imports Microsoft.Win32
Imports System.Windows.Forms.DataGrid
Imports SellaVia.PageFrame
Imports SellaVia

Partial Public Class frmListing
    Inherits System.Windows.Forms.Form

#Region "Controls"
    ''' <summary>
    ''' Selects the form's mode. The constructor builds the toolbar from it, and Load,
    ''' SetFormsStrings, PrintPage and the toolbar handlers branch on it. The single and summed
    ''' toolbar buttons switch between Parts and PartsCount at run time.
    ''' </summary>
    Public Enum enListType
        Parts = 0
        Data = 1
        PartsCount = 2
        CurrentPosition = 3
    End Enum

    ''' <summary>
    ''' Shared sizing calculation. CalculatePosition_Bemessung loads one position's inputs into it
    ''' and runs it, so its result fields belong to whichever position was calculated last.
    ''' CreateResultString and the parts list loaders read it right after that call and depend on it
    ''' having just been made for the same position.
    ''' </summary>
    Private _Calculation As New cCalculation_Bemessung
    ''' <summary>
    ''' Calculation for configured positions. dgListing_CurrentCellChanged fills its PositionData
    ''' and runs it before CreateResultString_DetanConfig reads its article numbers.
    ''' </summary>
    Private _Calculation_DetanConfig As New cCalculation_DetanKonfig
    Private ListType As enListType = enListType.Parts

    ''' <summary>
    ''' Scratch data shared by every loader; each loader replaces ds, dt and dRow with its own
    ''' objects. PrintPage passes ds to the parts list drawers, so ds must still hold the table from
    ''' LoadPartsList or LoadPartsListCount when printing. In Data mode it ends up holding the table
    ''' of LoadDataList_Zubehor, the last loader called from Load.
    ''' </summary>
    Private ds As System.Data.DataSet
    Private dt As System.Data.DataTable
    Private dRow As System.Data.DataRow

    ''' <summary>
    ''' Position collection shown by the form, set by the constructors that take arguments. Load,
    ''' every loader and the grid handlers index it, so it must be present before the form is shown.
    ''' </summary>
    Private WithEvents _Data As cDataList

    ''' <summary>
    ''' Material labels indexed by a position's Mat value (0 or 1). The first table is used for
    ''' solid bars (Stab = 0) and the second for tubes. LoadPartsList and LoadPartsListCount read
    ''' them, and a Mat outside 0..1 throws IndexOutOfRangeException.
    ''' </summary>
    Private arrMaterial_Stab() As String = {"S460N / EC3", "1.4462 / EC3"}
    Private arrMaterial_Rohr() As String = {"S355 / EC3", "1.4404 / EC3"}
    ''' <summary>
    ''' Indexed by Stab. SetFormsStrings overwrites both entries with localized resource text, so
    ''' these literals only appear if it has not run.
    ''' </summary>
    Private arrStabTyp() As String = {"Stab", "Rohr"}
    ''' <summary>
    ''' Indexed by a position's Rohr value in LoadDataList_Bemessung. Index 0 is the automatic
    ''' choice and the last entry is the free D / t input, so the order must stay in step with the
    ''' indices stored in the data.
    ''' </summary>
    Private arrRohrDicke() As String = {"auto", "38 / 2,6", "42,4 / 2,6", "48,3 / 2,6", "51 / 2,6", "54 / 2,6", "57 / 2,9", "60,3 / 2,9", "63,5 / 2,9", "70 / 2,9", "73 / 2,9", "76,1 / 2,9", "82,5 / 3,2", "88,9 / 3,2", "101,6 / 3,6", "108 / 3,6", "114,3 / 3,6", "127 / 4", "133 / 4", "139,7 / 4", "152,4 / 4,5", "159 / 4,5", "168,3 / 4,5", "177,8 / 5", "193,7 / 5,6", "219,1 / 6,3", " D / t "}
    ''' <summary>
    ''' Indexed by Gabel in LoadDataList_Bemessung. This table is used when Mat is 0 and the shorter
    ''' Duplexstahl table for any other Mat. Both start with auto at index 0, so beyond 0 the same
    ''' index names different sizes in the two tables.
    ''' </summary>
    Private arrGabelTyp() As String = {"auto", "10", "12", "16", "20", "24", "27", "30", "36", "42", "48", "52", "56", "60", "76"}
    Private arrGabelTyp_Duplexstahl() As String = {"auto", "8", "10", "12", "16", "20", "24", "30", "36", "42"}

    ''' <summary>
    ''' Printer object handed in by the first constructor. Load calls SetPrinterObj only when it is
    ''' not Nothing, so without it the page layout objects are never initialised.
    ''' </summary>
    Private _Printer As SellaVia.Print_PHYSICAL
    ''' <summary>
    ''' Separate printer object created with the form; nothing in this form reads it.
    ''' </summary>
    Private _Printer_PartsList As SellaVia.Print_PHYSICAL = New SellaVia.Print_PHYSICAL
    ''' <summary>
    ''' Header/footer frame drawn on every printed page. It has no initializer, so the PageFrame
    ''' property must be set before Load, because SetPrinterObj calls _PageFrame.Init on it.
    ''' </summary>
    Private _PageFrame As SellaVia.PageFrame
    ''' <summary>
    ''' Page content drawers. The Bemessung one draws the result pages of a single designed
    ''' position. The Listing one draws parts lists and configured positions and supplies the
    ''' CurentPage label for the frame.
    ''' </summary>
    Private _PageResult_Bemessung As cPageResult_Bemessung = New cPageResult_Bemessung
    Private _PageResult_Listing As cPageResult_Listing = New cPageResult_Listing
    ''' <summary>
    ''' Page counter for printing the current designed position. BeginPrint resets it to 1, and
    ''' PrintPage combines it with the print range to pick the page to draw.
    ''' </summary>
    Private _Page As Integer

    Private _StdPrintCotroller As System.Drawing.Printing.StandardPrintController = New System.Drawing.Printing.StandardPrintController
    ''' <summary>
    ''' Unzoomed size of the preview picture. Zoom steps multiply it by dblZoomValue, so it must be
    ''' refreshed whenever a new page image sets the base size, as ShowMyPrintPreview and
    ''' ShowHidePrintPreview do.
    ''' </summary>
    Private sizPrintPrevBitmapSize As Size = New Size(1, 1)
    ''' <summary>
    ''' Zoom factor for the inline preview, changed in steps of 0.25 and held between 0.5 and 1.5 by
    ''' the toolbar handler.
    ''' </summary>
    Private dblZoomValue As Double = 1.0
    ''' <summary>
    ''' Toggled by ShowHidePrintPreview; it is True while the preview picture replaces the grid.
    ''' </summary>
    Private bShowPreview As Boolean = False
    Private iNumberPages As Integer = 1
    Private iNumberPagesToPrint As Integer = 1
    Private iCurrentPageNumber As Integer = 1
    ''' <summary>
    ''' One-based number of the preview page on screen; prevPageInfo is indexed with this value
    ''' minus one.
    ''' </summary>
    Private iPreviewPageNumber As Integer = 1
    ''' <summary>
    ''' Page images from the last CreatePrintPrevBitmaps run. The array length is the page count
    ''' shown in the status bar and the upper limit for TBB_NextPage. It stays Nothing until the
    ''' first render, so ShowMyPrintPreview and TBB_NextPage need that render first.
    ''' </summary>
    Private prevPageInfo() As System.Drawing.Printing.PreviewPageInfo
    ''' <summary>
    ''' Which of the three lists PrintPage is drawing: 0 is the parts table, 1 the articles of
    ''' designed positions, 2 the articles of configured positions. It survives between PrintPage
    ''' calls so a list can continue on the next page. It is reset to 0 once all three are done, so
    ''' the next print or preview starts with the parts table.
    ''' </summary>
    Private iCurrentList As Integer = 0

    ''' <summary>
    ''' Result lines for a configured current position, passed unchanged to
    ''' Draw_AktuellePosition_Konfiguration. Nothing in this form adds to it, so whoever creates the
    ''' form must fill it.
    ''' </summary>
    Public arlResultStrings As New ArrayList
    ''' <summary>
    ''' Public bitmap field that this form neither sets nor reads.
    ''' </summary>
    Public bmpVorschau As Bitmap
#End Region

#Region "Properties, Events"
    ''' <summary>
    ''' Raised with the index in _Data of the position chosen by double-click or the edit button,
    ''' just before the form closes.
    ''' </summary>
    Public Event SelectPosition(ByVal positionIndex As Integer)
    ''' <summary>
    ''' Raised from Closing so listeners can refresh after names or counts were edited in this form.
    ''' </summary>
    Public Event UpdatePositionsTree()

    Public Property Printer() As SellaVia.Print_PHYSICAL
        Get
            Return Me._Printer
        End Get
        Set(ByVal Value As SellaVia.Print_PHYSICAL)
            Me._Printer = Value
        End Set
    End Property
    Public Property PageFrame() As SellaVia.PageFrame
        Get
            Return Me._PageFrame
        End Get
        Set(ByVal Value As SellaVia.PageFrame)
            Me._PageFrame = Value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the shared sizing calculation. Replacing it changes the object that every loader and
    ''' CreateResultString write to and read from.
    ''' </summary>
    Public Property PositionCalculation() As cCalculation_Bemessung
        Get
            Return Me._Calculation
        End Get
        Set(ByVal Value As cCalculation_Bemessung)
            Me._Calculation = Value
        End Set
    End Property
    Public Property PageResult_Listing() As cPageResult_Listing
        Get
            Return Me._PageResult_Listing
        End Get
        Set(ByVal Value As cPageResult_Listing)
            Me._PageResult_Listing = Value
        End Set
    End Property
    Public Property PageResult_Bemessung() As cPageResult_Bemessung
        Get
            Return Me._PageResult_Bemessung
        End Get
        Set(ByVal Value As cPageResult_Bemessung)
            Me._PageResult_Bemessung = Value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves _Data and _Printer unset and ListType at Parts. Load reads _Data at once, so forms
    ''' meant to be shown are created with the constructors that take a data list.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Takes over the caller's printer object and points it at this form's printDoc_Listing with
    ''' the given printer settings, so printing and previews use the caller's printer choice. It
    ''' then replaces the designer toolbar with buttons that fit the mode. Data gets edit buttons
    ''' and no status bar. Both parts modes get print, single/sum switches, zoom and paging.
    ''' CurrentPosition gets print, zoom and paging only.
    ''' </summary>
    Public Sub New(ByVal dataList As cDataList, ByVal listType As enListType, ByVal printer As SellaVia.Print_PHYSICAL, ByVal pSettings As System.Drawing.Printing.PrinterSettings)
        InitializeComponent()
        Me.ListType = listType
        Me._Data = dataList

        Me._Printer = printer
        ' Must happen before Load calls SetPrinterObj, which reads _Printer.PrintDocument.
        Me._Printer.PrintDocument = printDoc_Listing
        printDoc_Listing.PrinterSettings = pSettings

        Select Case ListType
            Case enListType.Data
                MainToolBar.Buttons.Clear()
                MainToolBar.Buttons.Add(Me.TBB_Close)
                MainToolBar.Buttons.Add(Me.TBB_Edit)
                MainToolBar.Buttons.Add(Me.TBB_EditPositionProps)
                Me.StatusBar1.Visible = False
            Case enListType.Parts
                MainToolBar.Buttons.Clear()
                MainToolBar.Buttons.Add(Me.TBB_Close)
                MainToolBar.Buttons.Add(Me.TBB_Print)
                MainToolBar.Buttons.Add(Me.TBB_Separator2)
                MainToolBar.Buttons.Add(Me.TBB_PositionenEinzeln)
                MainToolBar.Buttons.Add(Me.TBB_PositionenSumme)
                MainToolBar.Buttons.Add(Me.TBB_Separator3)
                MainToolBar.Buttons.Add(Me.TBB_ZoomInPage)
                MainToolBar.Buttons.Add(Me.TBB_ZoomOutPage)
                MainToolBar.Buttons.Add(Me.TBB_PrevPage)
                MainToolBar.Buttons.Add(Me.TBB_NextPage)
                Me.StatusBar1.Visible = True
            Case enListType.PartsCount
                MainToolBar.Buttons.Clear()
                MainToolBar.Buttons.Add(Me.TBB_Close)
                MainToolBar.Buttons.Add(Me.TBB_Print)
                MainToolBar.Buttons.Add(Me.TBB_Separator2)
                MainToolBar.Buttons.Add(Me.TBB_PositionenEinzeln)
                MainToolBar.Buttons.Add(Me.TBB_PositionenSumme)
                MainToolBar.Buttons.Add(Me.TBB_Separator3)
                MainToolBar.Buttons.Add(Me.TBB_ZoomInPage)
                MainToolBar.Buttons.Add(Me.TBB_ZoomOutPage)
                MainToolBar.Buttons.Add(Me.TBB_PrevPage)
                MainToolBar.Buttons.Add(Me.TBB_NextPage)
                Me.StatusBar1.Visible = True
            Case enListType.CurrentPosition
                MainToolBar.Buttons.Clear()
                MainToolBar.Buttons.Add(Me.TBB_Close)
                MainToolBar.Buttons.Add(Me.TBB_Print)
                MainToolBar.Buttons.Add(Me.TBB_Separator2)
                MainToolBar.Buttons.Add(Me.TBB_ZoomInPage)
                MainToolBar.Buttons.Add(Me.TBB_ZoomOutPage)
                MainToolBar.Buttons.Add(Me.TBB_PrevPage)
                MainToolBar.Buttons.Add(Me.TBB_NextPage)
                Me.StatusBar1.Visible = True
        End Select

    End Sub
    ''' <summary>
    ''' Constructor without a printer. Only Data mode rebuilds the toolbar; any other mode keeps the
    ''' designer buttons. Load skips SetPrinterObj because _Printer stays Nothing.
    ''' </summary>
    Public Sub New(ByVal dataList As cDataList, ByVal listType As enListType)
        InitializeComponent()
        Me.ListType = listType
        Me._Data = dataList
        Select Case ListType
            Case enListType.Data
                MainToolBar.Buttons.Clear()
                MainToolBar.Buttons.Add(Me.TBB_Close)
                MainToolBar.Buttons.Add(Me.TBB_Edit)
                MainToolBar.Buttons.Add(Me.TBB_EditPositionProps)
                Me.StatusBar1.Visible = False
        End Select

    End Sub
#End Region

#Region "ImageList"
    ''' <summary>
    ''' Builds the toolbar image list from resources. Button ImageIndex values refer to this order,
    ''' so new entries may only be appended. The five unnumbered entries at the end take indices 35
    ''' to 39.
    ''' </summary>
    Private Function BuildImageListFromResources_imgList_Toolbar() As ImageList
        Dim the_imageList As New ImageList

        With the_imageList.Images
            .Add(My.Resources.neu)                          '0
            .Add(My.Resources.oeffnen)                      '1
            .Add(My.Resources.speichern)                    '2
            .Add(My.Resources.drucken)                      '3
            .Add(My.Resources.seitenansicht)                '4
            .Add(My.Resources.einfuegen)                    '5
            .Add(My.Resources.projektdaten)                 '6
            .Add(My.Resources.dxf)                          '7
            .Add(My.Resources.kopieren_grau)                '8
            .Add(My.Resources.hilfe)                        '9
            .Add(My.Resources.mail)                         '10
            .Add(My.Resources.web)                          '11
            .Add(My.Resources.daten_grau)                   '12
            .Add(My.Resources.fe)                           '13
            .Add(My.Resources.haken_grau)                   '14
            .Add(My.Resources.neu_gruen)                    '15
            .Add(My.Resources.punktkreis)                   '16
            .Add(My.Resources._123)                         '17
            .Add(My.Resources.fes)                          '18
            .Add(My.Resources.punktkreis_gruen)             '19
            .Add(My.Resources.pdf)                          '20
            .Add(My.Resources.winkel)                       '21
            .Add(My.Resources.stuff)                        '22
            .Add(My.Resources.koordinaten)                  '23
            .Add(My.Resources.tabelle_gruen)                '24
            .Add(My.Resources.positionen_gruen)             '25
            .Add(My.Resources.datenelemente)                '26
            .Add(My.Resources.baumelement)                  '27
            .Add(My.Resources.tabelle)                      '28
            .Add(My.Resources.positionen)                   '29
            .Add(My.Resources.baumelement_gelb)             '30
            .Add(My.Resources.haken)                        '31
            .Add(My.Resources.E)                            '32
            .Add(My.Resources.summe)                        '33
            .Add(My.Resources.vergroessern)                 '34
            .Add(My.Resources.verkleinern)
            .Add(My.Resources.seite_zurueck)
            .Add(my.Resources.seite_vor)
            .Add(My.Resources.pfeil_links)
            .Add(My.Resources.editieren)
        End With

        Return the_imageList

    End Function
#End Region

#Region "Methods"
    ''' <summary>
    ''' Prepares the printer object and page layout objects for printDoc. Parts mode always prints
    ''' landscape. Any other mode keeps the document's current orientation, because the first branch
    ''' also fires when the page is already landscape.
    ''' </summary>
    Public Sub SetPrinterObj(ByVal printerObj As SellaVia.Print_PHYSICAL, ByVal printDoc As PrintDocument)
        If printDoc.DefaultPageSettings.Landscape Or ListType = enListType.Parts Then
            printDoc.DefaultPageSettings.Landscape = True
        Else
            printDoc.DefaultPageSettings.Landscape = False
        End If

        ' Margins come from frmMain.PrintPageMargins and must be copied before SetMarginBounds
        ' computes the bounds from them.
        Dim allMargins As Margins = frmMain.PrintPageMargins
        With printerObj
            .Margins.Left = allMargins.Left
            .Margins.Right = allMargins.Right
            .Margins.Top = allMargins.Top
            .Margins.Bottom = allMargins.Bottom
        End With

        printerObj.SetMarginBounds(printDoc)
        ' The frame is initialised before the page results because both take its ClientBound as
        ' their drawing area.
        _PageFrame.Init(printerObj)
        _PageResult_Listing.Init(printerObj, _PageFrame.ClientBound)
        _PageResult_Bemessung.Init(printerObj, _PageFrame.ClientBound)
        ' Project data comes from _Data, which must already be set.
        _PageFrame.LogoBitmap = My.Resources.Dalnono_group_150x68
        _PageFrame.Data_Project = _Data.Project

    End Sub
    ''' <summary>
    ''' Recomputes the current element and hands the calculation to the Bemessung page result,
    ''' repeating the steps Load performs. Call it after the current element changes so the next
    ''' print of the current position uses fresh results.
    ''' </summary>
    Public Sub SetPageResult_Bemessung()
        ' Refreshes the calculator tables and captions before calculating, as Load does.
        SetFormsStrings()

        CalculatePosition_Bemessung(_Data.CurrElementIndex)

        ' The page result's calculation is filled from the current element a second time and
        ' recalculated. Its results then belong to the current element whether or not the property
        ' keeps the shared object.
        _PageResult_Bemessung.Calculation = _Calculation
        With _PageResult_Bemessung.Calculation
            .Nz = _Data.CurrElement.Nz
            .Nd = _Data.CurrElement.Nd
            .Sl = _Data.CurrElement.Sl
            .gamma_f = _Data.CurrElement.gamma_f
            .gamma_m = _Data.CurrElement.gamma_m
            .fyk = _Data.CurrElement.fyk
            .fuk = _Data.CurrElement.fuk
            .EMod = _Data.CurrElement.EMod
            .GabelIndex = _Data.CurrElement.Gabel
            .VollstabOderRohrIndex = _Data.CurrElement.Stab
            .RohrModus = _Data.CurrElement.RohrModus
            .RohrIndex = _Data.CurrElement.Rohr
            .MaterialIndex = _Data.CurrElement.Mat
            .MatAusfuehrung = _Data.CurrElement.MatAusfuehrung
            .D_extra = _Data.CurrElement.D_extra
            .t_extra = _Data.CurrElement.t_extra
            .gamma_M0_UserInput = _Data.CurrElement.gamma_M0_UserInput
            .gamma_M1_UserInput = _Data.CurrElement.gamma_M1_UserInput
            .gamma_M2_UserInput = _Data.CurrElement.gamma_M2_UserInput
            .CalculationNorm = _Data.CurrElement.CalculationNorm
            .Calculation()
        End With
    End Sub
    ''' <summary>
    ''' The order of steps matters. The image list must exist before the buttons show, and the saved
    ''' settings restore the window. The current element is calculated for the Bemessung pages.
    ''' SetPrinterObj then sets the layout before any mode renders preview pages. Last, each mode
    ''' shows either the preview panel or the tab control with the data grids.
    ''' </summary>
    Public Sub frmListing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MainToolBar.ImageList = BuildImageListFromResources_imgList_Toolbar()
        LoadFormSettings()

        SetFormsStrings()

        CalculatePosition_Bemessung(_Data.CurrElementIndex)

        _PageResult_Bemessung.Calculation = _Calculation
        With _PageResult_Bemessung.Calculation
            .Nz = _Data.CurrElement.Nz
            .Nd = _Data.CurrElement.Nd
            .Sl = _Data.CurrElement.Sl
            .gamma_f = _Data.CurrElement.gamma_f
            .gamma_m = _Data.CurrElement.gamma_m
            .fyk = _Data.CurrElement.fyk
            .fuk = _Data.CurrElement.fuk
            .EMod = _Data.CurrElement.EMod
            .GabelIndex = _Data.CurrElement.Gabel
            .VollstabOderRohrIndex = _Data.CurrElement.Stab
            .RohrModus = _Data.CurrElement.RohrModus
            .RohrIndex = _Data.CurrElement.Rohr
            .MaterialIndex = _Data.CurrElement.Mat
            .MatAusfuehrung = _Data.CurrElement.MatAusfuehrung
            .D_extra = _Data.CurrElement.D_extra
            .t_extra = _Data.CurrElement.t_extra
            .gamma_M0_UserInput = _Data.CurrElement.gamma_M0_UserInput
            .gamma_M1_UserInput = _Data.CurrElement.gamma_M1_UserInput
            .gamma_M2_UserInput = _Data.CurrElement.gamma_M2_UserInput
            .CalculationNorm = _Data.CurrElement.CalculationNorm
            .Calculation()
        End With

        ' Without a printer object the page layout is never initialised, so the preview modes rely
        ' on the first constructor.
        If Not ((_Printer Is Nothing)) Then
            SetPrinterObj(_Printer, _Printer.PrintDocument)
        End If

        Select Case ListType
            ' Parts mode hides the grid behind the preview. LoadPartsList fills ds, which the
            ' print run inside CreatePrintPrevBitmaps draws from, so it must come first.
            Case enListType.Parts
                panDataListBackground.Visible = False
                panDC_DataListBackground.Visible = False
                lblCalculatedDETAN.Visible = False
                tabMainSelect.Dock = DockStyle.Fill
                tabMainSelect.Visible = False
                panPrintPrevBackground.Dock = DockStyle.Fill
                panPrintPrevBackground.Visible = True
                LoadPartsList()
                CreatePrintPrevBitmaps()
                ShowMyPrintPreview(iPreviewPageNumber)
                picPrintPrevBitmap.Visible = True
            ' Data mode shows the tabs and fills all five grids. Each loader replaces ds, so the
            ' last table loaded stays in it.
            Case enListType.Data
                panPrintPrevBackground.Visible = False
                tabMainSelect.Dock = DockStyle.Fill
                tabMainSelect.Visible = True
                lblCalculatedDETAN.Visible = True
                panDataListBackground.BringToFront()
                panDataListBackground.Dock = DockStyle.Fill
                panDataListBackground.Visible = True
                panDC_DataListBackground.Dock = DockStyle.Fill
                panDC_DataListBackground.Visible = True
                LoadDataList_Bemessung()
                LoadDataList_MuffenStab()
                LoadDataList_Kreuzverband()
                LoadDataList_Kreisscheibe()
                LoadDataList_Zubehor()
            ' CurrentPosition draws only the current element, so no list is loaded before
            ' rendering.
            Case enListType.CurrentPosition
                panDataListBackground.Visible = False
                panDC_DataListBackground.Visible = False
                lblCalculatedDETAN.Visible = False
                tabMainSelect.Dock = DockStyle.Fill
                tabMainSelect.Visible = False
                panPrintPrevBackground.Dock = DockStyle.Fill
                panPrintPrevBackground.Visible = True
                CreatePrintPrevBitmaps()
                ShowMyPrintPreview(iPreviewPageNumber)
                picPrintPrevBitmap.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Builds the per-position parts table with one row per position of type Bemessung, each filled
    ''' right after the shared calculation runs for it. Compression members (Nd &gt; 0) show the
    ''' computed diameter either as a solid bar or as a tube with wall thickness, plus the fork
    ''' size. Tension members put M_erf into both the bar and fork columns. Configured positions get
    ''' no row.
    ''' </summary>
    Private Sub LoadPartsList()
        ' Column types come from Type.GetType, and the DataTable converts assigned values to these
        ' types.
        Dim ColTypeString As Type = System.Type.GetType("System.String")
        Dim ColTypeInt As Type = System.Type.GetType("System.Int32")
        Dim ColTypeDouble As Type = System.Type.GetType("System.Double")

        ' Shows the print controls that the Data loader hides.
        lblCalculatedDETAN.Visible = False
        btnPrintPreview.Visible = True
        btnPrint.Visible = True

        TBB_Print.Enabled = True
        TBB_PrintPreview.Enabled = True
        'ds als Objekt erzeugen
        ds = New System.Data.DataSet()

        'tabelle als onjekt erzeugen
        dt = New System.Data.DataTable("PartsList")
        dt.Columns.Add("Position", ColTypeString)
        dt.Columns.Add("Anzahl", ColTypeInt)
        dt.Columns.Add("Stab", ColTypeDouble)
        dt.Columns.Add("Rohr_D", ColTypeDouble)
        dt.Columns.Add("Rohr_t", ColTypeDouble)
        dt.Columns.Add("Gabel", ColTypeDouble)
        dt.Columns.Add("Material", ColTypeString)
        dt.Columns.Add("Systemlaenge", ColTypeDouble)
        dt.Columns.Add("StabTyp", ColTypeString)
        ds.Tables.Add(dt)

        ' The style only takes effect because its MappingName equals the table name PartsList;
        ' renaming either loses the headers and widths.
        Dim dts As DataGridTableStyle = New DataGridTableStyle
        dts.MappingName = "PartsList"
        dts.PreferredColumnWidth = 100

        Dim mydgc As DataGridTextBoxColumn = New DataGridTextBoxColumn
        ' Adds one read-only text column per DataColumn, mapped by name, so the header assignments
        ' below can find them under the same names.
        For Each eachCol As DataColumn In dt.Columns
            mydgc = New DataGridTextBoxColumn()
            mydgc.MappingName = eachCol.ColumnName
            mydgc.ReadOnly = True
            dts.GridColumnStyles.Add(mydgc)
        Next

        ' Assign column headers.
        With dts
            .GridColumnStyles("Position").HeaderText = My.Resources.frmListing_lblPosition
            .GridColumnStyles("Anzahl").HeaderText = My.Resources.frmListing_lblAnzahl
            .GridColumnStyles("Stab").HeaderText = My.Resources.frmListing_lblStab & " " & My.Resources.frmResult_fi
            .GridColumnStyles("Rohr_D").HeaderText = My.Resources.frmListing_lblRohr & " " & My.Resources.frmResult_fi
            .GridColumnStyles("Rohr_t").HeaderText = My.Resources.frmListing_lblRohr & " t"
            .GridColumnStyles("Gabel").HeaderText = My.Resources.frmListing_lblGabel & " " & My.Resources.frmResult_fi
            .GridColumnStyles("Material").HeaderText = My.Resources.frmListing_lblMaterialNorm
            .GridColumnStyles("Systemlaenge").HeaderText = My.Resources.frmListing_lblSystemlaenge
            .GridColumnStyles("StabTyp").HeaderText = My.Resources.frmListing_StabTyp
            .GridColumnStyles("Material").Width = 130
        End With

        ' Set the DataGrid TableStyle property.
        dgListing.TableStyles.Clear()
        dgListing.TableStyles.Add(dts)

        ' The loop runs to Count - 1; with an empty list it does nothing and the grid binds to an
        ' empty table.
        Dim Anzahl As Integer = _Data.Count - 1
        For i As Integer = 0 To Anzahl
            If _Data(i).PositionType = enPositionType.Bemessung Then
                ' Must run before the row is filled, because the size columns below read the
                ' shared calculation's results for position i.
                CalculatePosition_Bemessung(i)

                dRow = ds.Tables("PartsList").NewRow()

                dRow("Position") = _Data(i).Position
                dRow("Anzahl") = _Data(i).Anzahl
                ' A positive compression force marks a compression member. Example: Nd = 50 with
                ' Stab = 0 gives Stab = D, Rohr_D = Rohr_t = 0 and Gabel = DGew. With Stab = 1 the
                ' same D moves to Rohr_D and T fills Rohr_t.
                If _Data(i).Nd > 0 Then
                    If _Data(i).Stab = 0 Then
                        dRow("Stab") = _Calculation.D
                        dRow("Rohr_D") = 0
                        dRow("Rohr_t") = 0
                        dRow("Gabel") = _Calculation.DGew
                    Else
                        dRow("Stab") = 0
                        dRow("Rohr_D") = _Calculation.D
                        dRow("Rohr_t") = _Calculation.T
                        dRow("Gabel") = _Calculation.DGew
                    End If
                Else
                    ' Tension or unloaded member (Nd <= 0): the required size M_erf is shown both
                    ' as bar diameter and as fork size.
                    dRow("Stab") = _Calculation.M_erf
                    dRow("Rohr_D") = 0
                    dRow("Rohr_t") = 0
                    dRow("Gabel") = _Calculation.M_erf
                End If
                ' The material label depends only on Stab and Mat, not on the force direction.
                If _Data(i).Stab = 0 Then
                    dRow("Material") = arrMaterial_Stab(_Data(i).Mat)
                Else
                    dRow("Material") = arrMaterial_Rohr(_Data(i).Mat)
                End If

                dRow("Systemlaenge") = _Data(i).Sl

                ' The member type label uses the same Nd > 0 test as the size columns.
                If _Data(i).Nd > 0 Then
                    dRow("StabTyp") = My.Resources.frmListing_StabTyp_Druckstab
                Else
                    dRow("StabTyp") = My.Resources.frmListing_StabTyp_Zugstab
                End If

                With _Calculation
                    If .D = 0.0 Or .T = 0.0 Or .DGew = 0.0 Then
                    End If
                End With

                ds.Tables("PartsList").Rows.Add(dRow)
            End If
        Next

        ' The table is bound directly, so row order equals the order in _Data.
        dgListing.DataSource = ds.Tables("PartsList")
    End Sub
    ''' <summary>
    ''' Builds the summed parts list. It first makes one row per designed position, with a text
    ''' description from CreateResultString. Rows with equal description, material and system length
    ''' are then merged by adding their counts. The result is shown sorted by count, largest first,
    ''' so positions that differ only in name collapse into one line.
    ''' </summary>
    Private Sub LoadPartsListCount()
        Dim ColTypeString As Type = System.Type.GetType("System.String")
        Dim ColTypeInt As Type = System.Type.GetType("System.Int32")
        Dim ColTypeDouble As Type = System.Type.GetType("System.Double")

        lblCalculatedDETAN.Visible = False
        panBackground.DockPadding.Bottom = 0
        btnPrintPreview.Visible = True
        btnPrint.Visible = True

        TBB_Print.Enabled = True
        TBB_PrintPreview.Enabled = True

        'ds als Objekt erzeugen
        Dim dsList = New System.Data.DataSet()

        'tabelle als onjekt erzeugen
        dt = New System.Data.DataTable("PartsListCount")
        dt.Columns.Add("Anzahl", ColTypeInt)
        dt.Columns.Add("Bezeichnung", ColTypeString)
        dt.Columns.Add("Material", ColTypeString)
        dt.Columns.Add("Systemlaenge", ColTypeDouble)
        ' dsList holds the unmerged rows. ds later receives the merged ones, and ds is what
        ' PrintPage hands to the summed list drawer.
        dsList.Tables.Add(dt)

        Dim dts As DataGridTableStyle = New DataGridTableStyle
        dts.MappingName = "PartsListCount"
        dts.PreferredColumnWidth = 100

        Dim mydgc As DataGridTextBoxColumn = New DataGridTextBoxColumn
        For Each eachCol As DataColumn In dt.Columns
            mydgc = New DataGridTextBoxColumn()
            mydgc.MappingName = eachCol.ColumnName
            mydgc.ReadOnly = True
            dts.GridColumnStyles.Add(mydgc)
        Next

        ' Assign column headers.
        With dts
            .GridColumnStyles("Anzahl").HeaderText = My.Resources.frmListing_lblAnzahl
            .GridColumnStyles("Bezeichnung").HeaderText = My.Resources.frmListing_lblBezeichnung
            .GridColumnStyles("Material").HeaderText = My.Resources.frmListing_lblMaterialNorm
            .GridColumnStyles("Systemlaenge").HeaderText = My.Resources.frmListing_lblSystemlaenge
            .GridColumnStyles("Bezeichnung").Width = 400
            .GridColumnStyles("Material").Width = 130
        End With

        ' Set the DataGrid TableStyle property.
        dgListing.TableStyles.Clear()
        dgListing.TableStyles.Add(dts)

        Dim Anzahl As Integer = _Data.Count - 1

        For i As Integer = 0 To Anzahl
            If _Data(i).PositionType = enPositionType.Bemessung Then
                ' Sets the shared calculation for position i, which CreateResultString reads a few
                ' lines below.
                CalculatePosition_Bemessung(i)

                dRow = dsList.Tables("PartsListCount").NewRow()

                dRow("Anzahl") = _Data(i).Anzahl
                dRow("Bezeichnung") = CreateResultString(_Data(i))
                If _Data(i).Stab = 0 Then
                    dRow("Material") = arrMaterial_Stab(_Data(i).Mat)
                Else
                    dRow("Material") = arrMaterial_Rohr(_Data(i).Mat)
                End If

                dRow("Systemlaenge") = _Data(i).Sl

                dsList.Tables("PartsListCount").Rows.Add(dRow)
            End If
        Next

        ' DataSet.Clone copies the table structure without rows, so ds starts with an empty
        ' PartsListCount table. The New DataSet created just before is replaced at once.
        ds = New System.Data.DataSet()

        ds = dsList.Clone

        ' Merge pass: each unmerged row is compared with the rows already in ds. Example: rows (2,
        ' text A, material M, 4.5) and (3, text A, material M, 4.5) become one row with Anzahl 5.
        ' A row (1, text A, material M, 4.0) stays separate because its length differs.
        Dim equalRowFound As Boolean = False
        Dim tmpBezeichnung As String
        Dim tmpMaterial As String
        Dim tmpSystemlaenge As Double
        ' The inner loop's bound is read each time the inner loop starts, so rows added in earlier
        ' outer passes are included in the comparison.
        For i As Integer = 0 To dsList.Tables("PartsListCount").Rows.Count - 1
            equalRowFound = False
            For m As Integer = 0 To ds.Tables("PartsListCount").Rows.Count - 1

                Dim Row1 As DataTable
                Row1 = dsList.Tables("PartsListCount")
                tmpBezeichnung = ds.Tables("PartsListCount").Rows(m)("Bezeichnung")
                tmpMaterial = ds.Tables("PartsListCount").Rows(m)("Material")
                tmpSystemlaenge = ds.Tables("PartsListCount").Rows(m)("Systemlaenge")

                ' Description and material are compared as strings, and system length by exact
                ' equality, so lengths that differ in any digit are kept apart.
                If Row1.Rows(i)("Bezeichnung").Equals(tmpBezeichnung) And Row1.Rows(i)("Material").Equals(tmpMaterial) Then
                    If Row1.Rows(i)("Systemlaenge") = tmpSystemlaenge Then
                        With ds.Tables("PartsListCount").Rows(m)
                            ' Adds the new row's count to the matching merged row. The merged rows
                            ' are unique by these three keys, so the first match is the only one
                            ' and Exit For stops there.
                            .Item("Anzahl") += Row1.Rows(i)("Anzahl")
                        End With

                        equalRowFound = True
                        Exit For
                    End If
                End If

                Row1 = Nothing
            Next

            ' With no match, the row is copied into ds as a new merged row.
            If Not equalRowFound Then
                dRow = ds.Tables("PartsListCount").NewRow()

                dRow("Anzahl") = dsList.Tables("PartsListCount").Rows(i)("Anzahl")
                dRow("Bezeichnung") = dsList.Tables("PartsListCount").Rows(i)("Bezeichnung")
                dRow("Material") = dsList.Tables("PartsListCount").Rows(i)("Material")
                dRow("Systemlaenge") = dsList.Tables("PartsListCount").Rows(i)("Systemlaenge")

                ds.Tables("PartsListCount").Rows.Add(dRow)
            End If
        Next

        ' Only the DataView sorts by Anzahl descending; ds itself keeps insertion order.
        Dim dView As DataView = New DataView(ds.Tables("PartsListCount"), "", "Anzahl DESC", DataViewRowState.CurrentRows)
        dgListing.DataSource = dView
    End Sub
    ''' <summary>
    ''' Formats the sizing result of the calculation last run into one line, so the caller must run
    ''' CalculatePosition_Bemessung for the same position first. Compression bars give diameter and
    ''' fork thread, compression tubes add wall thickness, and tension members use M_erf for every
    ''' value. Example: a compression bar with D = 20 and DGew = 24 gives DT = 20.00 mm / M24 ; DT =
    ''' 24.00 mm, with the resource texts in between. The decimal separator follows the current
    ''' culture.
    ''' </summary>
    Private Function CreateResultString(ByVal positionData As cDataElement) As String
        Dim result As String
        result = ""
        If positionData.Nd > 0 Then
            If positionData.Stab = 0 Then   ' > Vollstab
                result = result & My.Resources.frmListing_calcVollstab & ": " & My.Resources.frmResult_fi & "DT = "
                result = result & String.Format("{0:F2}", _Calculation.D) & " mm"
                ' The M size uses DGew.ToString without a format, while the diameters use two
                ' decimals.
                result = result & " / " & My.Resources.frmListing_calcGabel & ": M" & _Calculation.DGew.ToString
                result = result & " ; " & My.Resources.frmResult_fi & "DT = "
                result = result & String.Format("{0:F2}", _Calculation.DGew) & " mm"
            Else
                result = result & My.Resources.frmListing_calcStahlrohr & ": " & My.Resources.frmResult_fi & "D = "
                result = result & String.Format("{0:F2}", _Calculation.D) & " mm"
                result = result & " ; t = "
                result = result & String.Format("{0:F2}", _Calculation.T) & " mm"
                result = result & " / " & My.Resources.frmListing_calcGabel & ": M" & _Calculation.DGew.ToString
                result = result & " ; " & My.Resources.frmResult_fi & "DT = "
                result = result & String.Format("{0:F2}", _Calculation.DGew) & " mm"
            End If
        Else
            result = result & My.Resources.frmListing_calcVollstab & ": " & My.Resources.frmResult_fi & "DT = "
            result = result & String.Format("{0:F2}", _Calculation.M_erf) & " mm"
            result = result & " / " & My.Resources.frmListing_calcGabel & ": M" & _Calculation.M_erf.ToString
            result = result & " ; " & My.Resources.frmResult_fi & "DT = "
            result = result & String.Format("{0:F2}", _Calculation.M_erf) & " mm"
        End If

        Return result
    End Function
    ''' <summary>
    ''' Summarises the article numbers in _Calculation_DetanConfig.arlArtikelNummer as number -
    ''' count pairs, in order of first appearance. It reads only the configuration calculator, which
    ''' must have run for the position just before. Example: numbers A, B, A give the header text
    ''' followed by A - 2 … ; B - 1 … ;. An empty list gives an empty string.
    ''' </summary>
    Private Function CreateResultString_DetanConfig(ByVal positionData As cDataElement) As String
        Dim result As String
        result = ""
        Dim existArtNo As New ArrayList
        Dim existQuantity As New ArrayList
        Dim equalElementFound As Boolean = False
        With _Calculation_DetanConfig
            If .arlArtikelNummer.Count <> 0 Then
                result = My.Resources.frmResult_cdcArtikelNummer & ": "
                For c = 0 To .arlArtikelNummer.Count - 1
                    ' Linear search through the numbers already seen. The flag is reset after each
                    ' number, so the next one starts unmatched.
                    For i = 0 To existArtNo.Count - 1
                        If CStr(.arlArtikelNummer(c)).Equals(existArtNo(i)) Then
                            existQuantity(i) = CInt(existQuantity(i)) + 1
                            equalElementFound = True
                            Exit For
                        End If
                    Next
                    If Not equalElementFound Then
                        existArtNo.Add(CStr(.arlArtikelNummer(c)))
                        existQuantity.Add(1)
                    End If
                    equalElementFound = False
                Next
            Else
                result = ""
            End If
        End With
        For i = 0 To existArtNo.Count - 1
            ' Each pair ends with a separator, so the text also ends with one.
            result += existArtNo(i) + " - " + CStr(existQuantity(i)) + " " + My.Resources.frmListing_cdcStueckzahl + " ; "
        Next
        Return result
    End Function
    ''' <summary>
    ''' Fills the main Data grid with the inputs of every designed position. The material text
    ''' depends on the force. Compression members get a text per bar/tube and Mat, tension-only
    ''' members a different text per Mat, and positions with neither force positive an empty text.
    ''' The method ends by sizing the grid to its row count and updating the result label for the
    ''' current cell.
    ''' </summary>
    Private Sub LoadDataList_Bemessung()
        Dim ColTypeString As Type = System.Type.GetType("System.String")
        Dim ColTypeInt As Type = System.Type.GetType("System.Int32")
        Dim ColTypeDouble As Type = System.Type.GetType("System.Double")

        ' Shows the result label and hides the print controls, the reverse of LoadPartsList.
        lblCalculatedDETAN.Visible = True
        btnPrintPreview.Visible = False
        btnPrint.Visible = False

        TBB_Print.Enabled = False
        TBB_PrintPreview.Enabled = False

        'ds als Objekt erzeugen
        ds = New System.Data.DataSet()

        'tabelle als onjekt erzeugen
        dt = New System.Data.DataTable("InputValues")
        dt.Columns.Add("Position", ColTypeString)
        dt.Columns.Add("Anzahl", ColTypeInt)

        dt.Columns.Add("KdnPraegung", ColTypeString)

        dt.Columns.Add("Zugkraft", ColTypeDouble)
        dt.Columns.Add("Druckkraft", ColTypeDouble)
        dt.Columns.Add("Systemlaenge", ColTypeDouble)
        dt.Columns.Add("Material", ColTypeString)
        dt.Columns.Add("MatAusfuehrung", ColTypeString)
        dt.Columns.Add("Stab", ColTypeString)
        dt.Columns.Add("Rohr", ColTypeString)
        dt.Columns.Add("Gabel", ColTypeString)
        dt.Columns.Add("Streckgrenze", ColTypeDouble)
        dt.Columns.Add("Zugfestigkeit", ColTypeDouble)
        dt.Columns.Add("EModul", ColTypeDouble)
        ds.Tables.Add(dt)

        Dim dts As DataGridTableStyle = New DataGridTableStyle
        dts.MappingName = "InputValues"
        dts.PreferredColumnWidth = 100

        Dim mydgc As DataGridTextBoxColumn = New DataGridTextBoxColumn
        For Each eachCol As DataColumn In dt.Columns
            mydgc = New DataGridTextBoxColumn()
            mydgc.MappingName = eachCol.ColumnName
            mydgc.ReadOnly = True
            dts.GridColumnStyles.Add(mydgc)
        Next

        ' The loop above made every column read-only, so Position and Anzahl are reopened for
        ' editing here.
        dts.GridColumnStyles("Position").ReadOnly = False
        dts.GridColumnStyles("Anzahl").ReadOnly = False

        ' Assign column headers.
        With dts
            .GridColumnStyles("Position").HeaderText = My.Resources.frmListing_lblPosition
            .GridColumnStyles("Anzahl").HeaderText = My.Resources.frmListing_lblAnzahl
            .GridColumnStyles("KdnPraegung").HeaderText = My.Resources.frmListing_lblKdnPraegung
            .GridColumnStyles("Zugkraft").HeaderText = My.Resources.frmListing_lblZugkraft
            .GridColumnStyles("Druckkraft").HeaderText = My.Resources.frmListing_lblDruckkraft
            .GridColumnStyles("Systemlaenge").HeaderText = My.Resources.frmListing_lblSystemlaenge
            .GridColumnStyles("Material").HeaderText = My.Resources.frmListing_lblMaterialNorm
            .GridColumnStyles("MatAusfuehrung").HeaderText = My.Resources.frmResult_cdcMaterialAusfuehrung
            .GridColumnStyles("Stab").HeaderText = My.Resources.frmListing_lblStab
            .GridColumnStyles("Rohr").HeaderText = My.Resources.frmListing_lblRohr & "  " & My.Resources.frmResult_fi & "D/t"
            .GridColumnStyles("Gabel").HeaderText = My.Resources.frmListing_lblGabel & " " & My.Resources.frmResult_fi
            .GridColumnStyles("Streckgrenze").HeaderText = My.Resources.frmResult_lblStreckgrenze
            .GridColumnStyles("Zugfestigkeit").HeaderText = My.Resources.frmResult_lblZugfestigkeit
            .GridColumnStyles("EModul").HeaderText = My.Resources.frmResult_lblEModul

            .GridColumnStyles("Material").Width = 130
            .GridColumnStyles("KdnPraegung").Width = 185
        End With

        ' Set the DataGrid TableStyle property.
        dgListing.TableStyles.Clear()
        dgListing.TableStyles.Add(dts)

        Dim MaterialZw As String = ""
        Dim PositionCount As Integer = 0
        Dim i, Anzahl As Integer

        Anzahl = _Data.Count - 1
        For i = 0 To Anzahl
            If _Data(i).PositionType = enPositionType.Bemessung Then
                CalculatePosition_Bemessung(i)

                dRow = ds.Tables("InputValues").NewRow()

                dRow("Position") = _Data(i).Position
                dRow("KdnPraegung") = _Data(i).KdnPraegung
                dRow("Anzahl") = _Data(i).Anzahl
                dRow("Zugkraft") = _Data(i).Nz
                dRow("Druckkraft") = _Data(i).Nd
                dRow("Systemlaenge") = _Data(i).Sl

                ' Reset for each row, so a position that matches no case gets an empty material
                ' text instead of the previous row's.
                MaterialZw = ""
                If _Data(i).Nd > 0 Then
                    If _Data(i).Stab = 0 Then
                        Select Case _Data(i).Mat
                            Case 0 : MaterialZw = "S460N / EC3"
                            Case 1 : MaterialZw = "1.4462 / EC3"
                        End Select
                    Else
                        Select Case _Data(i).Mat
                            Case 0 : MaterialZw = "S355 / EC3"
                            Case 1 : MaterialZw = "1.4404 / EC3"
                        End Select
                    End If
                Else
                    ' Only reached when Nd <= 0; the tension text also needs Nz > 0.
                    If _Data(i).Nz > 0 Then
                        Select Case _Data(i).Mat
                            Case 0 : MaterialZw = "S460N / ETA-05/0207"
                            Case 1 : MaterialZw = "1.4462 / ETA-23/0276"
                        End Select
                    End If
                End If

                dRow("Material") = MaterialZw
                ' MaterialZw is reused for the finish text after its value was stored in the
                ' Material column; each test replaces it when the finish matches.
                If _Data(i).MatAusfuehrung = enMaterialAusfuehrung.walzblank Then MaterialZw = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                If _Data(i).MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then MaterialZw = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                If _Data(i).MatAusfuehrung = enMaterialAusfuehrung.poliert Then MaterialZw = My.Resources.frmResult_cdcMatAusfuehrung_poliert
                If _Data(i).MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then MaterialZw = My.Resources.frmResult_cdcMatAusfuehrung_handpoliert
                If _Data(i).MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then MaterialZw = My.Resources.frmResult_cdcMatAusfuehrung_ep
                If _Data(i).MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then MaterialZw = My.Resources.frmResult_cdcMatAusfuehrung_sp

                dRow("MatAusfuehrung") = MaterialZw
                ' Stored indices select display texts: Stab picks the localized bar/tube word,
                ' Rohr the tube size, and Gabel the fork size from the table that matches the
                ' element's Mat.
                dRow("Stab") = arrStabTyp(_Data(i).Stab)
                dRow("Rohr") = arrRohrDicke(_Data(i).Rohr)
                If _Data(i).Mat = 0 Then
                    dRow("Gabel") = arrGabelTyp(_Data(i).Gabel)
                Else
                    dRow("Gabel") = arrGabelTyp_Duplexstahl(_Data(i).Gabel)
                End If

                dRow("Streckgrenze") = _Data(i).fyk
                dRow("Zugfestigkeit") = _Data(i).fuk
                dRow("EModul") = _Data(i).EMod

                ds.Tables("InputValues").Rows.Add(dRow)
                PositionCount += 1
            End If
        Next
        ' The grid height fits the rows plus five spare row heights. Example: 3 positions with a
        ' preferred row height of 18 give 18 * 8 = 144.
        dgListing.Height = dgListing.PreferredRowHeight * (PositionCount + 5)
        dgListing.DataSource = ds.Tables("InputValues")
        ' Called directly so the result label shows the calculation for the initially current cell
        ' without waiting for user input.
        dgListing_CurrentCellChanged(dgListing, System.EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Fills the sleeve/bar configuration grid from positions of type Konfiguration whose
    ''' ConfigType is MuffenStab, using the Einzelstabsystem part of each configuration.
    ''' </summary>
    Private Sub LoadDataList_MuffenStab()
        With dgList_MuffenStab
            Dim ColTypeString As Type = System.Type.GetType("System.String")
            Dim ColTypeInt As Type = System.Type.GetType("System.Int32")
            Dim ColTypeDouble As Type = System.Type.GetType("System.Double")

            ds = New System.Data.DataSet

            dt = New System.Data.DataTable("InputValues")
            dt.Columns.Add("Position", ColTypeString)
            dt.Columns.Add("Anzahl", ColTypeInt)
            dt.Columns.Add("KdnPraegung", ColTypeString)
            dt.Columns.Add("Stabsystem", ColTypeString)
            dt.Columns.Add("MatAusfuehrung", ColTypeString)
            dt.Columns.Add("Stab", ColTypeString)
            dt.Columns.Add("Systemlaenge", ColTypeDouble)
            dt.Columns.Add("Endgabel", ColTypeString)
            dt.Columns.Add("Gewinde1_Typ", ColTypeString)
            dt.Columns.Add("Gewinde1_Laenge", ColTypeString)
            dt.Columns.Add("Gewinde2_Typ", ColTypeString)
            dt.Columns.Add("Gewinde2_Laenge", ColTypeString)
            dt.Columns.Add("Kreuzverbindung", ColTypeString)
            dt.Columns.Add("Muffenanzahl", ColTypeInt)
            dt.Columns.Add("Muffentyp_1", ColTypeString)
            dt.Columns.Add("Muffentyp_2", ColTypeString)
            dt.Columns.Add("Muffentyp_3", ColTypeString)
            dt.Columns.Add("TeillaengenVert", ColTypeString)
            dt.Columns.Add("Teillaenge_1", ColTypeDouble)
            dt.Columns.Add("Teillaenge_2", ColTypeDouble)
            dt.Columns.Add("Teillaenge_3", ColTypeDouble)
            dt.Columns.Add("Teillaenge_4", ColTypeDouble)
            ds.Tables.Add(dt)

            Dim dts As DataGridTableStyle = New DataGridTableStyle
            dts.MappingName = "InputValues"
            dts.PreferredColumnWidth = 100

            Dim mydgc As DataGridTextBoxColumn = New DataGridTextBoxColumn
            For Each eachCol As DataColumn In dt.Columns
                mydgc = New DataGridTextBoxColumn()
                mydgc.MappingName = eachCol.ColumnName
                mydgc.ReadOnly = True
                dts.GridColumnStyles.Add(mydgc)
            Next

            ' Assign column headers.
            With dts
                .GridColumnStyles("Position").HeaderText = My.Resources.frmListing_dcPosition
                .GridColumnStyles("Anzahl").HeaderText = My.Resources.frmListing_lblAnzahl
                .GridColumnStyles("KdnPraegung").HeaderText = My.Resources.frmListing_lblKdnPraegung
                .GridColumnStyles("Stabsystem").HeaderText = My.Resources.frmListing_dcStabsystem
                .GridColumnStyles("KdnPraegung").HeaderText = My.Resources.frmListing_lblKdnPraegung

                .GridColumnStyles("MatAusfuehrung").HeaderText = My.Resources.frmListing_dcMatAusfuehrung
                .GridColumnStyles("Stab").HeaderText = My.Resources.frmListing_dcStab & "  " & My.Resources.frmResult_fi

                .GridColumnStyles("Systemlaenge").HeaderText = My.Resources.frmListing_dcSystemlaenge
                .GridColumnStyles("Endgabel").HeaderText = My.Resources.frmListing_dcEndgabel
                .GridColumnStyles("Gewinde1_Typ").HeaderText = My.Resources.frmResult_cdcGewindetyp & " 1"
                .GridColumnStyles("Gewinde1_Laenge").HeaderText = My.Resources.frmResult_cdcGewindelaenge & " 1"
                .GridColumnStyles("Gewinde2_Typ").HeaderText = My.Resources.frmResult_cdcGewindetyp & " 2"
                .GridColumnStyles("Gewinde2_Laenge").HeaderText = My.Resources.frmResult_cdcGewindelaenge & " 2"

                .GridColumnStyles("Kreuzverbindung").HeaderText = My.Resources.frmListing_dcKV_Kreuzverbindung
                .GridColumnStyles("Muffenanzahl").HeaderText = My.Resources.frmResult_cdcMuffenAnzahl
                .GridColumnStyles("Muffentyp_1").HeaderText = My.Resources.frmResult_cdcMuffentyp_1
                .GridColumnStyles("Muffentyp_2").HeaderText = My.Resources.frmResult_cdcMuffentyp_2
                .GridColumnStyles("Muffentyp_3").HeaderText = My.Resources.frmResult_cdcMuffentyp_3
                .GridColumnStyles("TeillaengenVert").HeaderText = My.Resources.frmListing_dcTeillaengenVert
                .GridColumnStyles("Teillaenge_1").HeaderText = My.Resources.frmListing_dcTeillaenge_1
                .GridColumnStyles("Teillaenge_2").HeaderText = My.Resources.frmListing_dcTeillaenge_2
                .GridColumnStyles("Teillaenge_3").HeaderText = My.Resources.frmListing_dcTeillaenge_3
                .GridColumnStyles("Teillaenge_4").HeaderText = My.Resources.frmListing_dcTeillaenge_4
                .GridColumnStyles("KdnPraegung").Width = 185
            End With

            .TableStyles.Clear()
            .TableStyles.Add(dts)

            Dim PositionCount As Integer = 0

            For i As Integer = 0 To _Data.Count - 1

                If _Data(i).PositionType = enPositionType.Konfiguration And _Data(i).DetanConfig.ConfigType = enDetanConfigType.MuffenStab Then
                    Dim zwString As String = ""

                    dRow = ds.Tables("InputValues").NewRow()

                    With _Data(i).DetanConfig.Einzelstabsystem
                        dRow("Position") = _Data(i).Position
                        dRow("Anzahl") = _Data(i).Anzahl
                        dRow("KdnPraegung") = _Data(i).KdnPraegung

                        ' The Stabsystem text follows the material. Stahl and the remaining
                        ' materials each get a resource text, and Duplexstahl gets a fixed
                        ' literal.
                        If .Material = enMaterial.Stahl Then
                            dRow("Stabsystem") = My.Resources.frmListing_dcStabsystem_DETAN_S460
                        ElseIf .Material = enMaterial.Duplexstahl Then
                            dRow("Stabsystem") = "DETAN-D"
                        Else
                            dRow("Stabsystem") = My.Resources.frmListing_dcStabsystem_DETAN_E
                        End If

                        ' Later tests override earlier ones. A finish that matches none leaves
                        ' zwString empty from its declaration.
                        If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                        If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                        If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_poliert
                        If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_handpoliert
                        If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_ep
                        If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_sp
                        dRow("MatAusfuehrung") = zwString
                        dRow("Stab") = .StabDurchmesser
                        dRow("Systemlaenge") = .SysLaenge

                        ' Forks at both ends fix the threads: left-hand at end 1 and right-hand at
                        ' end 2, both of standard length. Without forks, each end shows its own
                        ' thread type and length.
                        If .GabelKonfig = enGabelConfig.Beide Then
                            zwString = My.Resources.frmListing_dcGabel_Beide
                            dRow("Endgabel") = zwString
                            dRow("Gewinde1_Typ") = My.Resources.frmResult_linksgewinde
                            dRow("Gewinde1_Laenge") = My.Resources.frmResult_standard
                            dRow("Gewinde2_Typ") = My.Resources.frmResult_rechtsgewinde
                            dRow("Gewinde2_Laenge") = My.Resources.frmResult_standard
                        Else
                            zwString = My.Resources.frmListing_dcGabel_Keine
                            dRow("Endgabel") = zwString

                            ' Matches on the enum member name, so renaming an enGewindetyp member
                            ' leaves the cell empty.
                            Select Case .Gewindetyp_1.ToString
                                Case "ohne" : dRow("Gewinde1_Typ") = My.Resources.frmResult_ohne
                                Case "linksgewinde" : dRow("Gewinde1_Typ") = My.Resources.frmResult_linksgewinde
                                Case "rechtsgewinde" : dRow("Gewinde1_Typ") = My.Resources.frmResult_rechtsgewinde
                                Case Else
                            End Select
                            Select Case .Gewindetyp_2.ToString
                                Case "ohne" : dRow("Gewinde2_Typ") = My.Resources.frmResult_ohne
                                Case "linksgewinde" : dRow("Gewinde2_Typ") = My.Resources.frmResult_linksgewinde
                                Case "rechtsgewinde" : dRow("Gewinde2_Typ") = My.Resources.frmResult_rechtsgewinde
                                Case Else
                            End Select

                            ' No thread gives a length of 0. Otherwise the entered length is shown
                            ' as a whole number only when frmOptions.IsPlusToolsActive, and as the
                            ' standard text when it is not.
                            If .Gewindetyp_1 = enGewindetyp.ohne Then
                                dRow("Gewinde1_Laenge") = "0"
                            Else
                                If frmOptions.IsPlusToolsActive Then
                                    dRow("Gewinde1_Laenge") = String.Format("{0:F0}", .Gewindelaenge_1)
                                Else
                                    dRow("Gewinde1_Laenge") = My.Resources.frmResult_standard
                                End If
                            End If
                            If .Gewindetyp_2 = enGewindetyp.ohne Then
                                dRow("Gewinde2_Laenge") = "0"
                            Else
                                If frmOptions.IsPlusToolsActive Then
                                    dRow("Gewinde2_Laenge") = String.Format("{0:F0}", .Gewindelaenge_2)
                                Else
                                    dRow("Gewinde2_Laenge") = My.Resources.frmResult_standard
                                End If
                            End If
                        End If


                        ' The checks run in order, so when both a disc and a cross sleeve are set,
                        ' the cross sleeve text wins.
                        If Not .MitKreisscheibe AndAlso Not .MitKreuzmuffe Then
                            zwString = My.Resources.frmListing_cdcKreuzverbindung_Keine
                        End If
                        If .MitKreisscheibe Then
                            zwString = My.Resources.frmResult_cdcKreuzverbindung_Kreisscheibe
                        End If
                        If .MitKreuzmuffe Then
                            zwString = My.Resources.frmResult_cdcKreuzverbindung_Kreuzmuffe
                        End If
                        dRow("Kreuzverbindung") = zwString
                        dRow("Muffenanzahl") = .MuffenAnzahl
                        dRow("Muffentyp_1") = "-"
                        dRow("Muffentyp_2") = "-"
                        dRow("Muffentyp_3") = "-"
                        ' Each type column is filled only up to MuffenAnzahl, and the rest keep
                        ' the dash. Example: MuffenAnzahl 2 fills types 1 and 2 from
                        ' arrMuffentyp(0) and (1), and type 3 keeps the dash.
                        If .MuffenAnzahl >= 1 Then
                            Select Case .arrMuffentyp(0).ToString
                                Case "Standardmuffe" : dRow("Muffentyp_1") = My.Resources.frmInput_Manuell_Standardmuffe
                                Case "StandardmuffeMitSegel" : dRow("Muffentyp_1") = My.Resources.frmInput_Manuell_StandardMuffeMitSegel
                                Case "Vorspannmuffe" : dRow("Muffentyp_1") = My.Resources.frmInput_Manuell_Vorspannmuffe
                                Case Else
                            End Select
                        End If
                        If .MuffenAnzahl >= 2 Then
                            Select Case .arrMuffentyp(1).ToString
                                Case "Standardmuffe" : dRow("Muffentyp_2") = My.Resources.frmInput_Manuell_Standardmuffe
                                Case "StandardmuffeMitSegel" : dRow("Muffentyp_2") = My.Resources.frmInput_Manuell_StandardMuffeMitSegel
                                Case "Vorspannmuffe" : dRow("Muffentyp_2") = My.Resources.frmInput_Manuell_Vorspannmuffe
                                Case Else
                            End Select
                        End If
                        ' The third type needs a count of exactly 3, so any other count leaves its
                        ' dash.
                        If .MuffenAnzahl = 3 Then
                            Select Case .arrMuffentyp(2).ToString
                                Case "Standardmuffe" : dRow("Muffentyp_3") = My.Resources.frmInput_Manuell_Standardmuffe
                                Case "StandardmuffeMitSegel" : dRow("Muffentyp_3") = My.Resources.frmInput_Manuell_StandardMuffeMitSegel
                                Case "Vorspannmuffe" : dRow("Muffentyp_3") = My.Resources.frmInput_Manuell_Vorspannmuffe
                                Case Else
                            End Select
                        End If

                        If .TeilLaengenVerteilung = enVerteilungsTyp.Gleichmaessig Then zwString = My.Resources.frmResult_cdcTeilLangenVerteilung_Gleich
                        If .TeilLaengenVerteilung = enVerteilungsTyp.Frei Then zwString = My.Resources.frmResult_cdcTeilLangenVerteilung_Frei
                        dRow("TeillaengenVert") = zwString
                        ' Formatted to two decimals before storage; the Double column converts the
                        ' text back, so part lengths are rounded to two decimals. arrTeillaengen
                        ' needs at least four entries.
                        dRow("Teillaenge_1") = String.Format("{0:F2}", .arrTeillaengen(0))
                        dRow("Teillaenge_2") = String.Format("{0:F2}", .arrTeillaengen(1))
                        dRow("Teillaenge_3") = String.Format("{0:F2}", .arrTeillaengen(2))
                        dRow("Teillaenge_4") = String.Format("{0:F2}", .arrTeillaengen(3))
                    End With

                    ds.Tables("InputValues").Rows.Add(dRow)
                    PositionCount += 1
                End If
            Next

            ' Same sizing rule as the main grid: the rows plus five spare row heights.
            .Height = .PreferredRowHeight * (PositionCount + 5)
            .DataSource = ds.Tables("InputValues")
        End With
    End Sub
    ''' <summary>
    ''' Fills the cross-bracing grid from Konfiguration positions whose ConfigType is Kreuzverband,
    ''' one row each with height, width, cross connection and sleeve data.
    ''' </summary>
    Private Sub LoadDataList_Kreuzverband()
        With dgList_Kreuzverband
            Dim ColTypeString As Type = System.Type.GetType("System.String")
            Dim ColTypeInt As Type = System.Type.GetType("System.Int32")
            Dim ColTypeDouble As Type = System.Type.GetType("System.Double")

            ds = New System.Data.DataSet

            dt = New System.Data.DataTable("InputValues")
            dt.Columns.Add("Position", ColTypeString)
            dt.Columns.Add("Anzahl", ColTypeInt)
            dt.Columns.Add("KdnPraegung", ColTypeString)
            dt.Columns.Add("Stabsystem", ColTypeString)
            dt.Columns.Add("MatAusfuehrung", ColTypeString)
            dt.Columns.Add("Stab", ColTypeString)
            dt.Columns.Add("Hoehe", ColTypeDouble)
            dt.Columns.Add("Breite", ColTypeString)
            dt.Columns.Add("Kreuzverbindung", ColTypeString)
            dt.Columns.Add("Muffenanzahl", ColTypeInt)
            dt.Columns.Add("Muffentyp", ColTypeString)
            ds.Tables.Add(dt)

            Dim dts As DataGridTableStyle = New DataGridTableStyle
            dts.MappingName = "InputValues"
            dts.PreferredColumnWidth = 100

            Dim mydgc As DataGridTextBoxColumn = New DataGridTextBoxColumn
            For Each eachCol As DataColumn In dt.Columns
                mydgc = New DataGridTextBoxColumn()
                mydgc.MappingName = eachCol.ColumnName
                mydgc.ReadOnly = True
                dts.GridColumnStyles.Add(mydgc)
            Next

            ' Assign column headers.
            With dts
                .GridColumnStyles("Position").HeaderText = My.Resources.frmListing_dcPosition
                .GridColumnStyles("Anzahl").HeaderText = My.Resources.frmListing_lblAnzahl
                .GridColumnStyles("KdnPraegung").HeaderText = My.Resources.frmListing_lblKdnPraegung
                .GridColumnStyles("Stabsystem").HeaderText = My.Resources.frmListing_dcStabsystem
                .GridColumnStyles("MatAusfuehrung").HeaderText = My.Resources.frmListing_dcMatAusfuehrung
                .GridColumnStyles("Stab").HeaderText = My.Resources.frmListing_dcStab & "  " & My.Resources.frmResult_fi

                .GridColumnStyles("Hoehe").HeaderText = My.Resources.frmListing_dcKV_Hoehe
                .GridColumnStyles("Breite").HeaderText = My.Resources.frmListing_dcKV_Breite
                .GridColumnStyles("Kreuzverbindung").HeaderText = My.Resources.frmListing_dcKV_Kreuzverbindung
                .GridColumnStyles("Muffenanzahl").HeaderText = My.Resources.frmListing_dcMuffenanzahlProStab
                .GridColumnStyles("Muffentyp").HeaderText = My.Resources.frmResult_cdcMuffentyp
                .GridColumnStyles("KdnPraegung").Width = 185
            End With

            .TableStyles.Clear()
            .TableStyles.Add(dts)

            Dim PositionCount As Integer = 0

            For i As Integer = 0 To _Data.Count - 1

                If _Data(i).PositionType = enPositionType.Konfiguration And _Data(i).DetanConfig.ConfigType = enDetanConfigType.Kreuzverband Then
                    Dim zwString As String = String.Empty

                    dRow = ds.Tables("InputValues").NewRow()

                    With _Data(i).DetanConfig.Kreuzverband

                        dRow("Position") = _Data(i).Position
                        dRow("Anzahl") = _Data(i).Anzahl
                        dRow("KdnPraegung") = _Data(i).KdnPraegung

                        If .Material = enMaterial.Stahl Then
                            dRow("Stabsystem") = My.Resources.frmListing_dcStabsystem_DETAN_S460
                        ElseIf .Material = enMaterial.Duplexstahl Then
                            dRow("Stabsystem") = "DETAN-D"
                        Else
                            dRow("Stabsystem") = My.Resources.frmListing_dcStabsystem_DETAN_E
                        End If

                        If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                        If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                        If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_poliert
                        If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_handpoliert
                        If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_ep
                        If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_sp
                        dRow("MatAusfuehrung") = zwString
                        dRow("Stab") = .StabDurchmesser
                        dRow("Hoehe") = .Hoehe
                        dRow("Breite") = .Breite

                        ' Same override pattern as the finish; a connection value that matches
                        ' none keeps the finish text in zwString.
                        If .KreuzVerbindung = enKreuzVerbindung.Keine Then zwString = My.Resources.frmListing_cdcKreuzverbindung_Keine
                        If .KreuzVerbindung = enKreuzVerbindung.Kreisscheibe Then zwString = My.Resources.frmResult_cdcKreuzverbindung_Kreisscheibe
                        If .KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then zwString = My.Resources.frmResult_cdcKreuzverbindung_Kreuzmuffe
                        dRow("Kreuzverbindung") = zwString
                        ' With cross sleeves the sleeve count is shown doubled. Example:
                        ' MuffenAnzahl 3 shows 6; with a disc or no connection it shows 3.
                        If .KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then
                            dRow("Muffenanzahl") = 2 * .MuffenAnzahl
                        Else
                            dRow("Muffenanzahl") = .MuffenAnzahl
                        End If

                        ' The sleeve type is shown only when there are sleeves. An unknown enum
                        ' name leaves the cell empty, and a count of 0 or less shows a dash.
                        If .MuffenAnzahl > 0 Then
                            Select Case .Muffentyp.ToString
                                Case "Standardmuffe" : dRow("Muffentyp") = My.Resources.frmInput_Manuell_Standardmuffe
                                Case "StandardmuffeMitSegel" : dRow("Muffentyp") = My.Resources.frmInput_Manuell_StandardMuffeMitSegel
                                Case "Vorspannmuffe" : dRow("Muffentyp") = My.Resources.frmInput_Manuell_Vorspannmuffe
                                Case Else

                            End Select
                        Else
                            dRow("Muffentyp") = "-"
                        End If
                    End With

                    ds.Tables("InputValues").Rows.Add(dRow)
                    PositionCount += 1
                End If
            Next

            .Height = .PreferredRowHeight * (PositionCount + 5)
            .DataSource = ds.Tables("InputValues")
        End With
    End Sub
    ''' <summary>
    ''' Fills the circular disc grid from Konfiguration positions whose ConfigType is Kreisscheibe:
    ''' hole count, angle distribution and eight angles.
    ''' </summary>
    Private Sub LoadDataList_Kreisscheibe()
        With dgList_Kreisscheibe
            Dim ColTypeString As Type = System.Type.GetType("System.String")
            Dim ColTypeInt As Type = System.Type.GetType("System.Int32")
            Dim ColTypeDouble As Type = System.Type.GetType("System.Double")

            ds = New System.Data.DataSet

            dt = New System.Data.DataTable("InputValues")
            dt.Columns.Add("Position", ColTypeString)
            dt.Columns.Add("Anzahl", ColTypeInt)
            dt.Columns.Add("KdnPraegung", ColTypeString)
            dt.Columns.Add("Stabsystem", ColTypeString)
            dt.Columns.Add("MatAusfuehrung", ColTypeString)
            dt.Columns.Add("Stab", ColTypeString)

            dt.Columns.Add("LoecherAnzahl", ColTypeInt)
            dt.Columns.Add("WinkelVert", ColTypeString)
            dt.Columns.Add("Winkel_1", ColTypeDouble)
            dt.Columns.Add("Winkel_2", ColTypeDouble)
            dt.Columns.Add("Winkel_3", ColTypeDouble)
            dt.Columns.Add("Winkel_4", ColTypeDouble)
            dt.Columns.Add("Winkel_5", ColTypeDouble)
            dt.Columns.Add("Winkel_6", ColTypeDouble)
            dt.Columns.Add("Winkel_7", ColTypeDouble)
            dt.Columns.Add("Winkel_8", ColTypeDouble)
            ds.Tables.Add(dt)

            Dim dts As DataGridTableStyle = New DataGridTableStyle
            dts.MappingName = "InputValues"
            dts.PreferredColumnWidth = 100

            Dim mydgc As DataGridTextBoxColumn = New DataGridTextBoxColumn
            For Each eachCol As DataColumn In dt.Columns
                mydgc = New DataGridTextBoxColumn()
                mydgc.MappingName = eachCol.ColumnName
                mydgc.ReadOnly = True
                dts.GridColumnStyles.Add(mydgc)
            Next

            ' Assign column headers.
            With dts
                .GridColumnStyles("Position").HeaderText = My.Resources.frmListing_dcPosition
                .GridColumnStyles("Anzahl").HeaderText = My.Resources.frmListing_lblAnzahl
                .GridColumnStyles("KdnPraegung").HeaderText = My.Resources.frmListing_lblKdnPraegung
                .GridColumnStyles("Stabsystem").HeaderText = My.Resources.frmListing_dcStabsystem
                .GridColumnStyles("MatAusfuehrung").HeaderText = My.Resources.frmListing_dcMatAusfuehrung
                .GridColumnStyles("Stab").HeaderText = My.Resources.frmListing_dcStab & "  " & My.Resources.frmResult_fi

                .GridColumnStyles("LoecherAnzahl").HeaderText = My.Resources.frmListing_dcKS_LoecherAnzahl
                .GridColumnStyles("WinkelVert").HeaderText = My.Resources.frmListing_dcKS_WinkelVert
                .GridColumnStyles("Winkel_1").HeaderText = My.Resources.frmListing_dcKS_Winkel & " 1"
                .GridColumnStyles("Winkel_2").HeaderText = My.Resources.frmListing_dcKS_Winkel & " 2"
                .GridColumnStyles("Winkel_3").HeaderText = My.Resources.frmListing_dcKS_Winkel & " 3"
                .GridColumnStyles("Winkel_4").HeaderText = My.Resources.frmListing_dcKS_Winkel & " 4"
                .GridColumnStyles("Winkel_5").HeaderText = My.Resources.frmListing_dcKS_Winkel & " 5"
                .GridColumnStyles("Winkel_6").HeaderText = My.Resources.frmListing_dcKS_Winkel & " 6"
                .GridColumnStyles("Winkel_7").HeaderText = My.Resources.frmListing_dcKS_Winkel & " 7"
                .GridColumnStyles("Winkel_8").HeaderText = My.Resources.frmListing_dcKS_Winkel & " 8"
                .GridColumnStyles("KdnPraegung").Width = 185
            End With

            .TableStyles.Clear()
            .TableStyles.Add(dts)

            Dim PositionCount As Integer = 0

            For i As Integer = 0 To _Data.Count - 1
                If _Data(i).PositionType = enPositionType.Konfiguration And _Data(i).DetanConfig.ConfigType = enDetanConfigType.Kreisscheibe Then
                    Dim zwString As String = ""

                    dRow = ds.Tables("InputValues").NewRow()

                    With _Data(i).DetanConfig.Kreisscheibe

                        dRow("Position") = _Data(i).Position
                        dRow("Anzahl") = _Data(i).Anzahl
                        dRow("KdnPraegung") = _Data(i).KdnPraegung

                        If .Material = enMaterial.Stahl Then
                            dRow("Stabsystem") = My.Resources.frmListing_dcStabsystem_DETAN_S460
                        ElseIf .Material = enMaterial.Duplexstahl Then
                            dRow("Stabsystem") = "DETAN-D"
                        Else
                            dRow("Stabsystem") = My.Resources.frmListing_dcStabsystem_DETAN_E
                        End If

                        If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                        If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                        If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_poliert
                        If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_handpoliert
                        If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_ep
                        If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_sp
                        dRow("MatAusfuehrung") = zwString
                        dRow("Stab") = .StabDurchmesser

                        dRow("LoecherAnzahl") = .LoecherAnzahl
                        ' The angle distribution reuses the texts of the part-length distribution.
                        If .WinkelVerteilung = enVerteilungsTyp.Gleichmaessig Then zwString = My.Resources.frmResult_cdcTeilLangenVerteilung_Gleich
                        If .WinkelVerteilung = enVerteilungsTyp.Frei Then zwString = My.Resources.frmResult_cdcTeilLangenVerteilung_Frei
                        dRow("WinkelVert") = zwString
                        ' All eight angles are written whatever LoecherAnzahl is, so arrWinkel
                        ' needs at least eight entries. The two-decimal text is converted back
                        ' into the Double columns.
                        dRow("Winkel_1") = String.Format("{0:F2}", .arrWinkel(0))
                        dRow("Winkel_2") = String.Format("{0:F2}", .arrWinkel(1))
                        dRow("Winkel_3") = String.Format("{0:F2}", .arrWinkel(2))
                        dRow("Winkel_4") = String.Format("{0:F2}", .arrWinkel(3))
                        dRow("Winkel_5") = String.Format("{0:F2}", .arrWinkel(4))
                        dRow("Winkel_6") = String.Format("{0:F2}", .arrWinkel(5))
                        dRow("Winkel_7") = String.Format("{0:F2}", .arrWinkel(6))
                        dRow("Winkel_8") = String.Format("{0:F2}", .arrWinkel(7))
                    End With

                    ds.Tables("InputValues").Rows.Add(dRow)
                    PositionCount += 1
                End If
            Next

            .Height = .PreferredRowHeight * (PositionCount + 5)
            .DataSource = ds.Tables("InputValues")
        End With
    End Sub
    ''' <summary>
    ''' Reloads one grid chosen by its control Name, so after an edit only the affected grid is
    ''' rebuilt. Unknown names do nothing.
    ''' </summary>
    Private Sub LoadDataList(ByVal dg As System.Windows.Forms.DataGrid)
        If dg.Name = "dgListing" Then
            LoadDataList_Bemessung()
        ElseIf dg.Name = "dgList_MuffenStab" Then
            LoadDataList_MuffenStab()
        ElseIf dg.Name = "dgList_Kreuzverband" Then
            LoadDataList_Kreuzverband()
        ElseIf dg.Name = "dgList_Kreisscheibe" Then
            LoadDataList_Kreisscheibe()
        ElseIf dg.Name = "dgList_Zubehor" Then
            LoadDataList_Zubehor()
        Else
        End If
    End Sub
    ''' <summary>
    ''' Fills the accessory grid from Konfiguration positions whose ConfigType is Gabelstueck, using
    ''' the Zubehor part of the configuration.
    ''' </summary>
    Private Sub LoadDataList_Zubehor()
        With dgList_Zubehor
            Dim ColTypeString As Type = System.Type.GetType("System.String")
            Dim ColTypeInt As Type = System.Type.GetType("System.Int32")
            Dim ColTypeDouble As Type = System.Type.GetType("System.Double")

            ds = New System.Data.DataSet

            dt = New System.Data.DataTable("InputValues")
            dt.Columns.Add("Position", ColTypeString)
            dt.Columns.Add("Anzahl", ColTypeInt)
            dt.Columns.Add("KdnPraegung", ColTypeString)
            dt.Columns.Add("Stabsystem", ColTypeString)
            dt.Columns.Add("MatAusfuehrung", ColTypeString)
            dt.Columns.Add("Stab", ColTypeString)
            dt.Columns.Add("Zubehorteil", ColTypeString)
            ds.Tables.Add(dt)

            Dim dts As DataGridTableStyle = New DataGridTableStyle
            dts.MappingName = "InputValues"
            dts.PreferredColumnWidth = 100

            Dim mydgc As DataGridTextBoxColumn = New DataGridTextBoxColumn
            For Each eachCol As DataColumn In dt.Columns
                mydgc = New DataGridTextBoxColumn()
                mydgc.MappingName = eachCol.ColumnName
                mydgc.ReadOnly = True
                ' The accessory column is set wider at creation because its texts are longer than
                ' the others.
                If eachCol.ColumnName = "Zubehorteil" Then mydgc.Width = 200
                dts.GridColumnStyles.Add(mydgc)
            Next

            With dts
                .GridColumnStyles("Position").HeaderText = My.Resources.frmListing_dcPosition
                .GridColumnStyles("Anzahl").HeaderText = My.Resources.frmListing_lblAnzahl
                .GridColumnStyles("KdnPraegung").HeaderText = My.Resources.frmListing_lblKdnPraegung
                .GridColumnStyles("Stabsystem").HeaderText = My.Resources.frmListing_dcStabsystem
                .GridColumnStyles("MatAusfuehrung").HeaderText = My.Resources.frmListing_dcMatAusfuehrung
                .GridColumnStyles("Stab").HeaderText = My.Resources.frmListing_dcStab & "  " & My.Resources.frmResult_fi

                .GridColumnStyles("Zubehorteil").HeaderText = My.Resources.frmListing_dcZubehorteil
                .GridColumnStyles("KdnPraegung").Width = 185
            End With

            .TableStyles.Clear()
            .TableStyles.Add(dts)

            Dim PositionCount As Integer = 0

            For i As Integer = 0 To _Data.Count - 1

                If _Data(i).PositionType = enPositionType.Konfiguration And _Data(i).DetanConfig.ConfigType = enDetanConfigType.Gabelstueck Then
                    Dim zwString As String = ""

                    dRow = ds.Tables("InputValues").NewRow()

                    With _Data(i).DetanConfig.Zubehor
                        dRow("Position") = _Data(i).Position
                        dRow("Anzahl") = _Data(i).Anzahl
                        dRow("KdnPraegung") = _Data(i).KdnPraegung

                        If .Material = enMaterial.Stahl Then
                            dRow("Stabsystem") = My.Resources.frmListing_dcStabsystem_DETAN_S460
                        ElseIf .Material = enMaterial.Duplexstahl Then
                            dRow("Stabsystem") = "DETAN-D"
                        Else
                            dRow("Stabsystem") = My.Resources.frmListing_dcStabsystem_DETAN_E
                        End If

                        If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                        If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                        If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_poliert
                        If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_handpoliert
                        If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_ep
                        If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then zwString = My.Resources.frmResult_cdcMatAusfuehrung_sp
                        dRow("MatAusfuehrung") = zwString
                        dRow("Stab") = .StabDurchmesser

                        ' Maps the enum member name to its display text; names not listed leave
                        ' the cell empty.
                        Select Case .Zubehorteil.ToString
                            Case "AnschlussSet_Linksgewinde" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_AnschlussSet_Linksgewinde
                            Case "AnschlussSet_Rechtsgewinde" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_AnschlussSet_Rechtsgewinde
                            Case "MuffenSet_OhneSegel" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_MuffenSet
                            Case "MuffenSet_MitSegel" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_MuffenSet_MitSegel
                            Case "MuffenSet_Vorspannmuffe" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_MuffenSet_Vorspannmuffe
                            Case "KreuzmuffenSet" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_KreuzMuffenSet
                            Case "Hakenschluessel" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Hakenschluessel
                            Case "Bolzen" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Pin
                            Case "Kontermutter_Linksgewinde" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Kontermutter_Linksgewinde
                            Case "Kontermutter_Rechtsgewinde" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde
                            Case "Kontermutter_Linksgewinde_Lang" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Kontermutter_Linksgewinde_Lang
                            Case "Kontermutter_Rechtsgewinde_Lang" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde_Lang
                            Case "Dichtung_Flachdichtung" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Flachdichtung
                            Case "Dichtung_Runddichtung" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Runddichtung
                            Case "Sicherungsring" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Sicherungsring
                            Case "Muffe_OhneSegel" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Muffe_OhneSegel
                            Case "Muffe_MitSegel" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Muffe_MitSegel
                            Case "Muffe_Vorspannmuffe" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Vorspannmuffe
                            Case "Kreuzmuffe" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Kreuzmuffe
                            Case "Gabelstueck_Linksgewinde" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Gabelstueck_Linksgewinde
                            Case "Gabelstueck_Rechtsgewinde" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Gabelstueck_Rechtsgewinde
                            Case "Zugstab" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Zugstab
                            Case "Kreisscheibe" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_radKreisscheibe
                            Case "Spaten" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Spaten
                            Case "Isolierscheibe" : dRow("Zubehorteil") = My.Resources.frmInput_Manuell_Isolierscheibe
                            Case Else
                        End Select
                    End With

                    ds.Tables("InputValues").Rows.Add(dRow)
                    PositionCount += 1
                End If
            Next

            .Height = .PreferredRowHeight * (PositionCount + 5)
            .DataSource = ds.Tables("InputValues")
        End With
    End Sub
    ''' <summary>
    ''' Prepares both calculators' tables and sets localized captions for the mode. PartsCount falls
    ''' into the last branch and gets an empty window title. Also replaces the bar/tube words in
    ''' arrStabTyp with localized text, which LoadDataList_Bemessung later shows.
    ''' </summary>
    Private Sub SetFormsStrings()
        _Calculation.SetKonfiguratorTabelle()
        _Calculation_DetanConfig.SetKonfiguratorTabelle()
        If ListType = enListType.Parts Then
            Me.Text = My.Resources.frmListing_Caption_PartsList
            dgListing.CaptionText = My.Resources.frmListing_dgPartsListCaption
        ElseIf ListType = enListType.Data Then
            Me.Text = My.Resources.frmListing_Caption_DataList
            dgListing.CaptionText = My.Resources.frmListing_dgDataListCaption
            dgList_MuffenStab.CaptionText = My.Resources.frmListing_dgDataListCaption_DC_MuffenStab
            dgList_Kreuzverband.CaptionText = My.Resources.frmListing_dgDataListCaption_DC_Kreuzverband
            dgList_Kreisscheibe.CaptionText = My.Resources.frmListing_dgDataListCaption_DC_Kreisscheibe
            dgList_Zubehor.CaptionText = My.Resources.frmListing_dgDataListCaption_DC_Gabelstueck
        ElseIf ListType = enListType.CurrentPosition Then
            Me.Text = My.Resources.frmListing_Caption_CurrentPosition
        Else
            Me.Text = String.Empty
        End If

        arrStabTyp(0) = My.Resources.frmListing_lblStab
        arrStabTyp(1) = My.Resources.frmListing_lblRohr
    End Sub
    ''' <summary>
    ''' Shared by all five grids. It takes the position named in column 0 of the current row,
    ''' reports its index through SelectPosition and closes the form. PartsCount is excluded because
    ''' its column 0 holds the count, not a position name. The form also closes when no position
    ''' matches the name.
    ''' </summary>
    Private Sub dgListing_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgListing.DoubleClick, dgList_MuffenStab.DoubleClick, dgList_Kreuzverband.DoubleClick, dgList_Kreisscheibe.DoubleClick, dgList_Zubehor.DoubleClick
        Dim dataList As DataGrid = CType(sender, System.Windows.Forms.DataGrid)
        If ListType = enListType.PartsCount Then Exit Sub
        ' A negative row index means there is no current row, so there is nothing to select.
        If dataList.CurrentRowIndex < 0 Then
            Exit Sub
        End If

        Dim rowNumber As Integer = dataList.CurrentCell.RowNumber
        ' Only the first position with that name is reported, so positions with duplicate names
        ' cannot be told apart.
        Dim positionName As String = dataList.Item(rowNumber, 0).ToString
        Dim Anzahl As Integer = _Data.Count - 1
        For i As Integer = 0 To Anzahl
            If _Data(i).Position = positionName Then
                RaiseEvent SelectPosition(i)

                Exit For
            End If
        Next

        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies all design inputs of position i into the shared calculation and runs it. The results
    ''' replace those of the previous call, so each reader must call this for its own position right
    ''' before reading.
    ''' </summary>
    Private Sub CalculatePosition_Bemessung(ByVal i As Integer)
        With _Calculation
            .Nz = _Data(i).Nz
            .Nd = _Data(i).Nd
            .Sl = _Data(i).Sl
            .gamma_f = _Data(i).gamma_f
            .gamma_m = _Data(i).gamma_m
            .fyk = _Data(i).fyk
            .fuk = _Data(i).fuk
            .EMod = _Data(i).EMod
            .GabelIndex = _Data(i).Gabel
            .VollstabOderRohrIndex = _Data(i).Stab
            .RohrModus = _Data(i).RohrModus
            .RohrIndex = _Data(i).Rohr
            .MaterialIndex = _Data(i).Mat
            .MatAusfuehrung = _Data(i).MatAusfuehrung
            .D_extra = _Data(i).D_extra
            .t_extra = _Data(i).t_extra
            .gamma_M0_UserInput = _Data(i).gamma_M0_UserInput
            .gamma_M1_UserInput = _Data(i).gamma_M1_UserInput
            .gamma_M2_UserInput = _Data(i).gamma_M2_UserInput
            .CalculationNorm = _Data(i).CalculationNorm
            .Calculation()
        End With
    End Sub
    ''' <summary>
    ''' Settings are saved before UpdatePositionsTree is raised, so listeners run after the window
    ''' placement is stored.
    ''' </summary>
    Private Sub frmListing_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SaveFormSettings()
        RaiseEvent UpdatePositionsTree()
    End Sub
    ''' <summary>
    ''' Left, Top, Height and Width are stored only in the Normal state, so closing while maximized
    ''' keeps the last normal bounds for the next restore.
    ''' </summary>
    Private Sub SaveFormSettings()
        Setting.SetValue(Me.Name, "WindowState", Me.WindowState.ToString)
        If Me.WindowState = FormWindowState.Normal Then
            Setting.SetValue(Me.Name, "Left", Me.Left.ToString)
            Setting.SetValue(Me.Name, "Top", Me.Top.ToString)
            Setting.SetValue(Me.Name, "Height", Me.Height.ToString)
            Setting.SetValue(Me.Name, "Width", Me.Width.ToString)
        End If
        Setting.Save()
    End Sub
    ''' <summary>
    ''' With no stored state the default is Maximized. Otherwise the stored bounds are applied,
    ''' falling back to the current ones for missing keys.
    ''' </summary>
    Private Sub LoadFormSettings()
        Setting.Load("", "Default")
        If Setting.GetValue(Me.Name, "WindowState", "Maximized") = FormWindowState.Maximized.ToString Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.Left = Setting.GetValue(Me.Name, "Left", Me.Left)
            Me.Top = Setting.GetValue(Me.Name, "Top", Me.Top)
            Me.Height = Setting.GetValue(Me.Name, "Height", Me.Size.Height)
            Me.Width = Setting.GetValue(Me.Name, "Width", Me.Size.Width)
        End If
    End Sub
    ''' <summary>
    ''' Same rule as SaveFormSettings, for the print preview dialog under its own keys.
    ''' </summary>
    Private Sub SavePrintPrevDialogSettings()
        Setting.SetValue(Me.Name, "PrintPrevDialog_WindowState", Me.printPrevDialog_Listing.WindowState.ToString)
        If Me.printPrevDialog_Listing.WindowState = FormWindowState.Normal Then
            Setting.SetValue(Me.Name, "PrintPrevDialog_Left", Me.printPrevDialog_Listing.Left.ToString)
            Setting.SetValue(Me.Name, "PrintPrevDialog_Top", Me.printPrevDialog_Listing.Top.ToString)
            Setting.SetValue(Me.Name, "PrintPrevDialog_Height", Me.printPrevDialog_Listing.Height.ToString)
            Setting.SetValue(Me.Name, "PrintPrevDialog_Width", Me.printPrevDialog_Listing.Width.ToString)
        End If
        Setting.Save()
    End Sub
    ''' <summary>
    ''' Restores the preview dialog placement before it is shown, defaulting to maximized.
    ''' </summary>
    Private Sub LoadPrintPrevDialogSettings()
        Setting.Load("", "Default")
        If Setting.GetValue(Me.Name, "PrintPrevDialog_WindowState", "Maximized") = FormWindowState.Maximized.ToString Then
            Me.printPrevDialog_Listing.WindowState = FormWindowState.Maximized
        Else
            Me.printPrevDialog_Listing.Left = Setting.GetValue(Me.Name, "PrintPrevDialog_Left", Me.printPrevDialog_Listing.Left)
            Me.printPrevDialog_Listing.Top = Setting.GetValue(Me.Name, "PrintPrevDialog_Top", Me.printPrevDialog_Listing.Top)
            Me.printPrevDialog_Listing.Height = Setting.GetValue(Me.Name, "PrintPrevDialog_Height", Me.printPrevDialog_Listing.Size.Height)
            Me.printPrevDialog_Listing.Width = Setting.GetValue(Me.Name, "PrintPrevDialog_Width", Me.printPrevDialog_Listing.Size.Width)
        End If
    End Sub
    ''' <summary>
    ''' Updates the result label in Data mode when the current cell is in column 0 (Position); any
    ''' other column exits at once. The position is found by name. The main grid reruns the sizing
    ''' calculation, while the configuration grids run the configuration calculator and list its
    ''' article numbers. LoadDataList_Bemessung and the grids' Enter handler also call it to refresh
    ''' the label.
    ''' </summary>
    Private Sub dgListing_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgListing.CurrentCellChanged, dgList_MuffenStab.CurrentCellChanged, dgList_Kreuzverband.CurrentCellChanged, dgList_Kreisscheibe.CurrentCellChanged, dgList_Zubehor.CurrentCellChanged
        Dim strOut As String = ""
        Dim dg As DataGrid = CType(sender, DataGrid)
        Dim i As Integer = dg.CurrentCell.RowNumber
        Dim j As Integer = dg.CurrentCell.ColumnNumber
        If j = 0 Then       'Position
        ElseIf j = 1 Then   'Anzahl
            Exit Sub
        Else
            Exit Sub
        End If

        If ListType = enListType.Data Then
            ' A negative row index leaves strOut empty, which clears the label.
            If dg.CurrentRowIndex < 0 Then
            Else
                Dim positionName As String = dg.Item(i, 0).ToString
                Dim Anzahl As Integer = _Data.Count - 1
                For x As Integer = 0 To Anzahl
                    ' The first position with the matching name is used, as in the double-click
                    ' handler.
                    If _Data(x).Position = positionName Then
                        If dg.Name = "dgListing" Then
                            strOut = My.Resources.frmListing_CalcResult & " ->  "
                            CalculatePosition_Bemessung(x)
                            strOut += CreateResultString(_Data(x))
                        Else
                            strOut = My.Resources.frmListing_CalcResult & " ->  "
                            ' CloneTo fills the calculator's PositionData from the position before
                            ' Calculation runs, and CreateResultString_DetanConfig then reads the
                            ' calculator's article list.
                            _Data(x).CloneTo(_Calculation_DetanConfig.PositionData)
                            _Calculation_DetanConfig.Calculation()
                            strOut += CreateResultString_DetanConfig(_Calculation_DetanConfig.PositionData)
                        End If
                        Exit For
                    End If
                Next
            End If
            lblCalculatedDETAN.Text = strOut
        Else
        End If
    End Sub
    ''' <summary>
    ''' Edits the name and count of the selected position. Tab 0 edits the main grid. Tab 1 first
    ''' asks through frmListSelect which configuration grid is meant, and cancelling ends the edit.
    ''' On OK the first position with the old name gets the new values, only that grid is reloaded,
    ''' and the same row number is selected again.
    ''' </summary>
    Private Sub EditPositionProps_Click()

        Using frm As New frmPosPropsEdit

            If Me.ListType = enListType.Data Then
                '***************************************************
                'Existierende Eigenschaft bearbeiten
                Dim dgList As DataGrid
                Dim selectedName As String
                Dim selectedRowNr, selectedColNr As Integer
                Select Case tabMainSelect.SelectedIndex
                    Case 0
                        dgList = dgListing
                    Case 1
                        Using frmSelect As New frmListSelect
                            If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                                If frmSelect.radMuffenStab.Checked Then
                                    dgList = dgList_MuffenStab
                                ElseIf frmSelect.radKreuzverband.Checked Then
                                    dgList = dgList_Kreuzverband
                                ElseIf frmSelect.radKreisscheibe.Checked Then
                                    dgList = dgList_Kreisscheibe
                                ElseIf frmSelect.radGabelstueck.Checked Then
                                    dgList = dgList_Zubehor
                                End If
                            Else
                                Exit Sub
                            End If
                        End Using
                End Select


                ' With no visible rows there is nothing to edit.
                If dgList.VisibleRowCount < 1 Then Exit Sub
                selectedRowNr = dgList.CurrentCell.RowNumber
                selectedColNr = dgList.CurrentCell.ColumnNumber
                frm.txtPositionsName.Text = CType(dgList.Item(selectedRowNr, 0), String)
                ' The count cell's text is assigned to the numeric editor's Value.
                frm.Anzahl_NumEdit.Value = CType(dgList.Item(selectedRowNr, 1), String)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim gefunden As Boolean = False
                    Dim gefundenIndex As Integer = -1

                    If Me.ListType = enListType.Data Then
                        For i As Integer = 0 To _Data.Count - 1
                            ' The old name is read again from the grid, which stays unchanged
                            ' until LoadDataList runs.
                            If _Data(i).Position.Equals(CType(dgList.Item(selectedRowNr, 0), String)) Then
                                gefunden = True
                                gefundenIndex = i
                                Exit For
                            End If
                        Next

                        If gefunden Then
                            _Data(gefundenIndex).Position = frm.txtPositionsName.Text
                            _Data(gefundenIndex).Anzahl = frm.Anzahl_NumEdit.Value
                            LoadDataList(dgList)
                            ' The row number is restored rather than the position itself.
                            ' Reloading keeps the _Data order and only renamed the row, so the
                            ' same row comes back.
                            dgList.CurrentRowIndex = selectedRowNr
                        Else
                        End If
                    Else

                    End If
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Routes the edit button to the double-click handler, which selects the position in the caller
    ''' and closes the form. On the configuration tab the user first picks which grid's current row
    ''' to use, and cancelling does nothing.
    ''' </summary>
    Private Sub btnEditPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPosition.Click
        Dim dglist As DataGrid

        If tabMainSelect.SelectedIndex = 0 Then
            dgListing_DoubleClick(dgListing, EventArgs.Empty)
        ElseIf tabMainSelect.SelectedIndex = 1 Then
            Dim frmSelect As New frmListSelect
            If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                If frmSelect.radMuffenStab.Checked Then
                    dglist = dgList_MuffenStab
                ElseIf frmSelect.radKreuzverband.Checked Then
                    dglist = dgList_Kreuzverband
                ElseIf frmSelect.radKreisscheibe.Checked Then
                    dglist = dgList_Kreisscheibe
                ElseIf frmSelect.radGabelstueck.Checked Then
                    dglist = dgList_Zubehor
                End If
                dgListing_DoubleClick(dglist, EventArgs.Empty)
            End If
        End If
    End Sub
#End Region

#Region "Print"
    ''' <summary>
    ''' Resets the page counter at the start of every print run, including the preview renders done
    ''' by CreatePrintPrevBitmaps.
    ''' </summary>
    Private Sub printDoc_Listing_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles printDoc_Listing.BeginPrint
        printDoc_Listing.DocumentName = "DETAN (DALNONO-LANLADEX)"
        _Page = 1
    End Sub
    ''' <summary>
    ''' Draws one page per call, and HasMorePages tells the print system to call again. Parts and
    ''' PartsCount draw the frame, then work through three lists using iCurrentList; each drawer
    ''' returns True when it filled the page and needs another. Data mode draws nothing.
    ''' CurrentPosition draws either one Bemessung page chosen by page number or the configured
    ''' position's result lines.
    ''' </summary>
    Private Sub printDoc_Listing_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles printDoc_Listing.PrintPage
        If ListType = enListType.Data Then

        ElseIf ListType = enListType.Parts Then
            Dim g As Graphics = e.Graphics

            ' The frame gets the listing drawer's current page as page label and the parts list
            ' caption as title.
            _PageFrame.Draw(g, _PageResult_Listing.CurentPage, My.Resources.frmListing_Caption_PartsList)

            Dim hasMorePages As Boolean
            ' A list that finishes on this page advances iCurrentList, and the next list starts on
            ' the same page. A list that overflows stops the loop and resumes at that list on the
            ' next page. Example: if the parts table fits and the article list overflows, page 1
            ' ends in list 1 and page 2 continues there.
            While iCurrentList < 3
                Select Case iCurrentList
                    Case 0
                        ' Draws from ds and dgListing, so LoadPartsList must have filled them.
                        hasMorePages = _PageResult_Listing.Draw_StueckListe_Einzeln_Bemessung(g, dgListing, ds)
                        If hasMorePages Then
                            e.HasMorePages = True
                            Exit While
                        Else
                            iCurrentList += 1
                        End If
                    Case 1
                        ' The article lists receive the whole data list and the calculators, and
                        ' do their own filtering and calculating.
                        hasMorePages = _PageResult_Listing.Draw_ArtikelListe_Einzeln_Bemessung(g, _Data, _Calculation)
                        If hasMorePages Then
                            e.HasMorePages = True
                            Exit While
                        Else
                            iCurrentList += 1
                        End If
                    Case 2
                        hasMorePages = _PageResult_Listing.Draw_ArtikelListe_Einzeln_Konfiguration(g, _Data, _Calculation_DetanConfig)
                        If hasMorePages Then
                            e.HasMorePages = True
                            Exit While
                        Else
                            iCurrentList += 1
                        End If
                End Select
            End While

            ' With all lists done, the state is reset so the next print run starts again with the
            ' parts table.
            If iCurrentList >= 3 Then
                iCurrentList = 0
                e.HasMorePages = False
            End If
        ElseIf ListType = enListType.PartsCount Then
            Dim g As Graphics = e.Graphics

            _PageFrame.Draw(g, _PageResult_Listing.CurentPage, My.Resources.frmListing_Caption_PartsList)

            Dim hasMorePages As Boolean
            While iCurrentList < 3
                Select Case iCurrentList
                    Case 0
                        ' Summed drawers; here ds holds the merged table from LoadPartsListCount.
                        hasMorePages = _PageResult_Listing.Draw_StueckListe_Summe_Bemessung(g, dgListing, ds)
                        If hasMorePages Then
                            e.HasMorePages = True
                            Exit While
                        Else
                            iCurrentList += 1
                        End If
                    Case 1
                        hasMorePages = _PageResult_Listing.Draw_ArtikelListe_Summe_Bemessung(g, _Data, _Calculation)
                        If hasMorePages Then
                            e.HasMorePages = True
                            Exit While
                        Else
                            iCurrentList += 1
                        End If
                    Case 2
                        hasMorePages = _PageResult_Listing.Draw_ArtikelListe_Summe_Konfiguration(g, _Data, _Calculation_DetanConfig)
                        If hasMorePages Then
                            e.HasMorePages = True
                            Exit While
                        Else
                            iCurrentList += 1
                        End If
                End Select
            End While

            If iCurrentList >= 3 Then
                iCurrentList = 0
                e.HasMorePages = False
            End If
        ElseIf ListType = enListType.CurrentPosition Then
            ' The current element's type decides between the Bemessung result pages and the
            ' configuration result lines.
            Select Case _Data.CurrElement.PositionType
                Case enPositionType.Bemessung
                    Dim realPageNumber As Integer

                    ' Maps the job page to a result page. With SomePages the first printed page is
                    ' FromPage, so FromPage 3 with _Page 1 gives page 3. AllPages uses _Page
                    ' directly, and Selection leaves the default 0.
                    Select Case e.PageSettings.PrinterSettings.PrintRange
                        Case System.Drawing.Printing.PrintRange.SomePages
                            realPageNumber = _Page + e.PageSettings.PrinterSettings.FromPage - 1
                        Case System.Drawing.Printing.PrintRange.AllPages
                            realPageNumber = _Page
                        Case System.Drawing.Printing.PrintRange.Selection
                    End Select

                    _PageFrame.Draw(e.Graphics, realPageNumber.ToString, _Data.CurrElement.Position)
                    ' Page numbers up to 4 are passed as a Byte to the Bemessung drawer, and any
                    ' higher number draws only the frame. Only one page is printed per job.
                    Select Case realPageNumber
                        Case Is <= 3
                            _PageResult_Bemessung.Draw(e.Graphics, CByte(realPageNumber))
                        Case 4
                            _PageResult_Bemessung.Draw(e.Graphics, CByte(realPageNumber))
                    End Select

                    e.HasMorePages = False
                Case enPositionType.Konfiguration
                    'Beispiel mit PrintPreviewControl
                    Dim g As Graphics = e.Graphics
                    ' From here on all drawing coordinates on this page are in millimetres.
                    g.PageUnit = GraphicsUnit.Millimeter
                    'End Beispiel mit PrintPreviewControl

                    _PageFrame.Draw(g, _PageResult_Listing.CurentPage, _Data.CurrElement.Position)
                    ' The configuration drawer decides whether another page follows.
                    e.HasMorePages = _PageResult_Listing.Draw_AktuellePosition_Konfiguration(g, arlResultStrings)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Opens the standard preview dialog in Parts mode only, placed as last stored. The placement
    ''' is saved only when ShowDialog returns Cancel.
    ''' </summary>
    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        If ListType = enListType.Parts Then
            printDoc_Listing.PrinterSettings.MaximumPage = 1

            printPrevDialog_Listing.Document = printDoc_Listing
            LoadPrintPrevDialogSettings()
            If printPrevDialog_Listing.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                SavePrintPrevDialogSettings()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints to the printer chosen in the dialog. Minimum and maximum page are both 1, so
    ''' AllowSomePages stays off.
    ''' </summary>
    Public Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim myPrintDialog As New PrintDialog
        Dim pSettings As PrinterSettings
        myPrintDialog.Document = printDoc_Listing
        pSettings = myPrintDialog.PrinterSettings
        pSettings.MinimumPage = 1
        pSettings.MaximumPage = 1
        pSettings.FromPage = pSettings.MinimumPage
        pSettings.ToPage = pSettings.MaximumPage
        If pSettings.MaximumPage > pSettings.MinimumPage Then myPrintDialog.AllowSomePages = True

        If myPrintDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Select Case myPrintDialog.PrinterSettings.PrintRange
                Case PrintRange.AllPages

                Case PrintRange.Selection

                Case PrintRange.SomePages

            End Select

            ' A new controller is needed because CreatePrintPrevBitmaps leaves a
            ' PreviewPrintController on the document, which would render into images instead of
            ' sending pages to the printer.
            Dim printContr1 As New System.Drawing.Printing.StandardPrintController

            printDoc_Listing.PrintController = printContr1

            ' Tells the listing drawer it is producing real pages rather than preview images.
            _PageResult_Listing.printContr = enPrintControllerType.PagePrinting
            printDoc_Listing.Print()
        End If
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by the button's Tag text, so each button's Tag must equal one of
    ''' the strings below.
    ''' </summary>
    Private Sub MainToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles MainToolBar.ButtonClick
        Select Case e.Button.Tag.ToString
            Case "TBB_Edit"
                'Editieren
                btnEditPosition_Click(Me, EventArgs.Empty)
                'Editieren - Eigenschaften
            Case "TBB_EditPositionProps"
                EditPositionProps_Click()
            Case "TBB_Print"
                btnPrint_Click(Me, EventArgs.Empty)
            Case "TBB_PrintPreview"
                'show printpreview
                ShowHidePrintPreview()
                ' The inline preview always reopens on page 1 at zoom 1.0, and the resize call
                ' recentres the picture.
                iPreviewPageNumber = 1          'erste Seite
                dblZoomValue = 1.0
                frmListing_Resize(Me, EventArgs.Empty)
            ' Switching between single and summed lists reloads the grid data, re-renders all
            ' preview pages from it and shows page 1. Edit is enabled only for the single list.
            Case "TBB_PositionenEinzeln"
                TBB_PositionenSumme.Pushed = False
                TBB_PositionenEinzeln.Pushed = True
                TBB_Edit.Enabled = True
                ListType = enListType.Parts
                dgListing.CaptionText = My.Resources.frmListing_dgPartsListCaption
                LoadPartsList()
                CreatePrintPrevBitmaps()
                iPreviewPageNumber = 1          'erste Seite
                ShowMyPrintPreview(iPreviewPageNumber)
            Case "TBB_PositionenSumme"
                TBB_PositionenEinzeln.Pushed = False
                TBB_PositionenSumme.Pushed = True
                TBB_Edit.Enabled = False
                ListType = enListType.PartsCount
                dgListing.CaptionText = My.Resources.frmListing_dgPartsListCountCaption
                LoadPartsListCount()
                CreatePrintPrevBitmaps()
                iPreviewPageNumber = 1          'erste Seite
                ShowMyPrintPreview(iPreviewPageNumber)
            Case "TBB_ZoomInPage"
                ' Zoom stays between 0.5 and 1.5. Example: from 1.0 a zoom-in gives 1.25 and the
                ' picture becomes 1.25 times the base size. From 1.5 a further zoom-in gives 1.75,
                ' which is set back to 1.5 without resizing.
                dblZoomValue += 0.25
                If dblZoomValue <= 1.5 Then
                    picPrintPrevBitmap.Width = CInt(dblZoomValue * sizPrintPrevBitmapSize.Width)
                    picPrintPrevBitmap.Height = CInt(dblZoomValue * sizPrintPrevBitmapSize.Height)
                Else
                    dblZoomValue = 1.5
                End If
                frmListing_Resize(Me, EventArgs.Empty)
            Case "TBB_ZoomOutPage"
                dblZoomValue -= 0.25
                If dblZoomValue >= 0.5 Then
                    picPrintPrevBitmap.Width = CInt(dblZoomValue * sizPrintPrevBitmapSize.Width)
                    picPrintPrevBitmap.Height = CInt(dblZoomValue * sizPrintPrevBitmapSize.Height)
                Else
                    dblZoomValue = 0.5
                End If
                frmListing_Resize(Me, EventArgs.Empty)
            Case "TBB_PrevPage"
                ' Stepping below page 1 keeps page 1 and skips re-rendering.
                iPreviewPageNumber -= 1
                If iPreviewPageNumber < 1 Then
                    iPreviewPageNumber = 1          'erste Seite
                Else
                    ShowMyPrintPreview(iPreviewPageNumber)
                End If
                Exit Sub
            Case "TBB_NextPage"
                ' The length of prevPageInfo is the page count, so stepping past the last page
                ' stays on it. This needs an earlier CreatePrintPrevBitmaps run.
                iPreviewPageNumber += 1
                If iPreviewPageNumber > prevPageInfo.GetLength(0) Then
                    iPreviewPageNumber = prevPageInfo.GetLength(0)          'letzte Seite
                Else
                    ShowMyPrintPreview(iPreviewPageNumber)
                End If
                Exit Sub
            Case "TBB_Close"
                Me.Close()
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Closing the preview dialog releases the toolbar button and toggles the inline preview state.
    ''' </summary>
    Private Sub printPrevDialog_Listing_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles printPrevDialog_Listing.Closing
        TBB_PrintPreview.Pushed = False
        ShowHidePrintPreview()
    End Sub
    ''' <summary>
    ''' Toggles between the grid and the inline preview, in the parts modes only. Showing renders
    ''' the document again with a PreviewPrintController and shows its first page at a quarter of
    ''' the image size; a 3200 × 2400 page image, for example, is shown at 800 × 600. Hiding
    ''' restores the grid and the list switches and hides the zoom and paging buttons.
    ''' </summary>
    Private Sub ShowHidePrintPreview()
        If ListType = enListType.Parts Or ListType = enListType.PartsCount Then
            bShowPreview = Not bShowPreview
            If Not bShowPreview Then
                panPrintPrevBackground.Visible = False
                dgListing.Visible = True
                TBB_PositionenEinzeln.Enabled = True
                TBB_PositionenSumme.Enabled = True
                If Me.ListType = enListType.Parts Then TBB_Edit.Enabled = True
                TBB_Separator3.Visible = False
                TBB_ZoomInPage.Visible = False
                TBB_ZoomOutPage.Visible = False
                TBB_PrevPage.Visible = False
                TBB_NextPage.Visible = False
            Else
                dgListing.Visible = False

                Dim printContr As New PreviewPrintController
                printDoc_Listing.PrintController = printContr
                printDoc_Listing.Print()
                Dim pageInfo() As System.Drawing.Printing.PreviewPageInfo = printContr.GetPreviewPageInfo()

                ' The quarter-size picture becomes the zoom base, so later zoom steps scale from
                ' it.
                picPrintPrevBitmap.Size = New Size(pageInfo(0).Image.Size.Width / 4, pageInfo(0).Image.Size.Height / 4)
                sizPrintPrevBitmapSize = picPrintPrevBitmap.Size
                picPrintPrevBitmap.Image = pageInfo(0).Image
                panPrintPrevBackground.Dock = DockStyle.Fill
                ' Moves the preview panel into panBackground so it fills the area the grid used.
                panBackground.Controls.Add(panPrintPrevBackground)
                panPrintPrevBackground.Visible = True
                TBB_PositionenEinzeln.Enabled = False
                TBB_PositionenSumme.Enabled = False
                TBB_Edit.Enabled = False
                TBB_Separator3.Visible = True
                TBB_ZoomInPage.Visible = True
                TBB_ZoomOutPage.Visible = True
                TBB_PrevPage.Visible = True
                TBB_NextPage.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows preview page pageNumber, counting from 1. The shorter page edge is set to 745 pixels
    ''' and the other edge is scaled by the page ratio; that size becomes the new zoom base before
    ''' dblZoomValue is applied. Example: an 850 × 1100 portrait image gives 745 × 964, and at zoom
    ''' 1.25 it is shown at 931 × 1205. Also updates the page x / n status text.
    ''' </summary>
    Private Sub ShowMyPrintPreview(ByVal pageNumber As Integer)
        Dim prevPageWidth As Integer = prevPageInfo(pageNumber - 1).Image.Size.Width
        Dim prevPageHeight As Integer = prevPageInfo(pageNumber - 1).Image.Size.Height
        If prevPageWidth < prevPageHeight Then
            picPrintPrevBitmap.Width = CInt(745)
            picPrintPrevBitmap.Height = CInt(CSng(745) * prevPageHeight / prevPageWidth)
        Else
            picPrintPrevBitmap.Height = CInt(745)
            picPrintPrevBitmap.Width = CInt(CSng(745) * prevPageWidth / prevPageHeight)
        End If
        sizPrintPrevBitmapSize = picPrintPrevBitmap.Size
        picPrintPrevBitmap.Width = CInt(dblZoomValue * sizPrintPrevBitmapSize.Width)
        picPrintPrevBitmap.Height = CInt(dblZoomValue * sizPrintPrevBitmapSize.Height)
        picPrintPrevBitmap.Image = prevPageInfo(pageNumber - 1).Image
        frmListing_Resize(Me, EventArgs.Empty)
        StatusBar1.Text = " " & My.Resources.frmListing_sbPage & " " & pageNumber.ToString & " / " & prevPageInfo.GetLength(0).ToString
    End Sub
    ''' <summary>
    ''' Renders every page of printDoc_Listing into images through a PreviewPrintController and
    ''' stores them in prevPageInfo. The old images are disposed only after the new run, and the
    ''' picture box is cleared first so it never holds a disposed image. The controller stays
    ''' attached to the document, which is why btnPrint_Click sets a new one.
    ''' </summary>
    Private Sub CreatePrintPrevBitmaps()
        Dim printContr As New PreviewPrintController
        printDoc_Listing.PrintController = printContr

        ' Tells the listing drawer it is rendering a preview rather than real pages.
        _PageResult_Listing.printContr = enPrintControllerType.PagePreview
        printDoc_Listing.Print()
        If prevPageInfo IsNot Nothing Then
            picPrintPrevBitmap.Image = Nothing
            For Each oldPage As PreviewPageInfo In prevPageInfo
                oldPage.Image.Dispose()
            Next
        End If
        prevPageInfo = Nothing
        prevPageInfo = printContr.GetPreviewPageInfo()
    End Sub
    ''' <summary>
    ''' Centres the preview picture horizontally. When the page is taller than the space between
    ''' toolbar and status bar, 16 pixels less width is used for centring. If the picture is wider
    ''' than the space allows, it sits 8 pixels from the left. Example: client width 1000 and a
    ''' 745-pixel picture that fits in height give Left = (1000 − 745) / 2 = 127.5, rounded to 128.
    ''' </summary>
    Private Sub frmListing_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If panPrintPrevBackground.Visible Then
            Dim px As Integer = 8
            If ClientSize.Height - MainToolBar.Height - StatusBar1.Height < picPrintPrevBitmap.Height + 2 * px Then
                If ClientSize.Width - 16 > picPrintPrevBitmap.Width + 2 * px Then
                    picPrintPrevBitmap.Left = CInt((ClientSize.Width - 16 - picPrintPrevBitmap.Width) / 2)
                Else
                    picPrintPrevBitmap.Left = CInt(px)
                End If
            Else
                If ClientSize.Width > picPrintPrevBitmap.Width + 2 * px Then
                    picPrintPrevBitmap.Left = CInt((ClientSize.Width - picPrintPrevBitmap.Width) / 2)
                Else
                    picPrintPrevBitmap.Left = CInt(px)
                End If
            End If
        End If
    End Sub
#End Region

#Region "Preview"
    ''' <summary>
    ''' Moves the shared label, or the preview panel and status bar, onto the newly selected tab. In
    ''' the preview modes it then reloads the list for tab 0 and re-renders from page 1. It returns
    ''' early while _Data is not set.
    ''' </summary>
    Private Sub tabMainSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMainSelect.SelectedIndexChanged
        If _Data Is Nothing Then Exit Sub
        If ListType = enListType.Data Then
            lblCalculatedDETAN.Text = ""
            lblCalculatedDETAN.Parent = tabMainSelect.SelectedTab
        ElseIf ListType = enListType.Parts Then
            panPrintPrevBackground.Parent = tabMainSelect.SelectedTab
            StatusBar1.Parent = tabMainSelect.SelectedTab
            Select Case tabMainSelect.SelectedIndex
                Case 0 : LoadPartsList()
                Case 1
            End Select
            CreatePrintPrevBitmaps()
            iPreviewPageNumber = 1          'erste Seite
            ShowMyPrintPreview(iPreviewPageNumber)
        ElseIf ListType = enListType.PartsCount Then
            panPrintPrevBackground.Parent = tabMainSelect.SelectedTab
            StatusBar1.Parent = tabMainSelect.SelectedTab
            Select Case tabMainSelect.SelectedIndex
                Case 0 : LoadPartsListCount()
                Case 1
            End Select
            CreatePrintPrevBitmaps()
            iPreviewPageNumber = 1          'erste Seite
            ShowMyPrintPreview(iPreviewPageNumber)
        ElseIf ListType = enListType.CurrentPosition Then
            panPrintPrevBackground.Parent = tabMainSelect.SelectedTab
            StatusBar1.Parent = tabMainSelect.SelectedTab
            Select Case tabMainSelect.SelectedIndex
                Case 0
                Case 1
            End Select
            CreatePrintPrevBitmaps()
            iPreviewPageNumber = 1          'erste Seite
            ShowMyPrintPreview(iPreviewPageNumber)
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the result label when a grid receives focus, so the label follows the grid the
    ''' user moves into even when that grid's current cell does not change.
    ''' </summary>
    Private Sub dgListing_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgListing.Enter, dgList_MuffenStab.Enter, dgList_Kreuzverband.Enter, dgList_Kreisscheibe.Enter, dgList_Zubehor.Enter
        dgListing_CurrentCellChanged(sender, e)
    End Sub
#End Region
End Class
