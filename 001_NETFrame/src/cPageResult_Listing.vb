' Renders printed pages in millimetre units, one page per call. The pages are parts lists, article
' lists and the report for the current configuration. Init must supply the printer wrapper and the
' client rectangle before any Draw method runs. Each listing method builds or reads its rows and
' draws the table one column at a time, starting at iStartRow. It returns True while rows remain,
' leaving iStartRow and iCurrentPage ready for the next call. The paging fields and ptReturnAnchor
' are shared by all Draw methods, so one listing must return False before another begins; a
' finished listing records its end Y so the next listing on that page starts beneath it.
Option Explicit On
Imports System
Imports System.Diagnostics
Imports System.String
Imports System.Drawing.Printing
Imports System.Drawing
Imports SellaVia


''' <summary>
''' One instance keeps its fonts, preview objects and paging state across pages, so the same
''' instance must be used for every page of a listing.
''' </summary>
Public Class cPageResult_Listing
	''' <summary>
	''' Printable area in the millimetre page units the Draw methods switch to. Every method clips
	''' to it, and every paging test compares against its bottom edge, Y plus Height.
	''' </summary>
	Friend _ClientBounds As RectangleF = New RectangleF()
    ''' <summary>
    ''' Handed to whichever preview object Draw_AktuellePosition_Konfiguration draws, together with
    ''' print mode and the printer's horizontal resolution.
    ''' </summary>
    Public printContr As enPrintControllerType = enPrintControllerType.PagePreview

	''' <summary>
	''' Supplies the PrintDocument whose default page settings decide landscape handling and printer
	''' resolution. It also supplies the Drive270 call made for landscape pages.
	''' </summary>
	Private _Printer As Print_PHYSICAL
	''' <summary>
	''' Index of the first row, or wrapped text line, to draw on the next call. It moves past the
	''' last row drawn when a page overflows and returns to 0 when a listing ends, so it is only
	''' meaningful for the listing that set it.
	''' </summary>
	Private iStartRow As Integer = 0
	''' <summary>
	''' A value of 1 means the next call draws a listing's first page, with its headings. Any higher
	''' value skips the headings and starts one line below the top of the client area.
	''' </summary>
	Private iCurrentPage As Integer = 1
    ''' <summary>
    ''' Holds the outcome of the last row checked against the bottom edge. After the column loops it
    ''' decides whether paging advances or resets.
    ''' </summary>
    Private bHasMorePages As Boolean = False
	''' <summary>
	''' Y at which the most recently finished listing ended. The ArtikelListe methods start their
	''' first page here, so several listings can follow each other on one page; the two StueckListe
	''' methods first reset it to the top.
	''' </summary>
	Private ptReturnAnchor As PointF = New PointF(0.0F, 0.0F)
    ''' <summary>
    ''' Chooses which preview object Draw_AktuellePosition_Konfiguration draws and how tall its band
    ''' is.
    ''' </summary>
    Private _PreviewType As enPreviewType = enPreviewType.Konfig_Einzelstabsystem
    ''' <summary>
    ''' The preview objects are replaceable through the properties below. Only the one matching
    ''' PreviewType is drawn, and the Kreuzverband instance also draws the WinkelInfo picture for
    ''' the marker line in the result text.
    ''' </summary>
    Private _ConfigPreview2D As cPreview2D_Einzelstabsystem = New cPreview2D_Einzelstabsystem
    Private _KreisscheibePreview2D As cPreview2D_Kreisscheibe = New cPreview2D_Kreisscheibe
    Private _KreuzverbandPreview2D As cPreview2D_Kreuzverband = New cPreview2D_Kreuzverband
    Private _GabelstueckPreview2D As cPreview2D_Gabelstueck = New cPreview2D_Gabelstueck
    Private _ZubehorPreview2D As cPreview2D_Zubehor = New cPreview2D_Zubehor

	''' <summary>
	''' mainTitleFont and textFont also act as measuring fonts: the title height moves the subtitle
	''' down, and the text height sets iLineSpace for all rows.
	''' </summary>
	Private mainTitleFont As Font = New Font("Arial", 14, FontStyle.Bold)
	Private subTitleFont As Font = New Font("Arial", 14)
	''' <summary>
	''' Bold font used for error lines in the result report, both for wrapping them and for printing
	''' them in red.
	''' </summary>
	Private topicTitleFont As Font = New Font("Arial", 10, FontStyle.Bold)
	Private textFont As Font = New Font("Arial", 10)
    Private fontSeitenTitel As Font = New Font("Arial", 14, FontStyle.Bold)
    Private fontBereichsTitel As Font = New Font("Arial", 9, FontStyle.Underline)
    Private fontSpaltenTitel As Font = New Font("Arial Narrow", 10, FontStyle.Bold)
    Private fontZeile As Font = New Font("Arial Narrow", 10)
    ''' <summary>
    ''' Filled only by Draw_Stueckliste_v411 and by the first page of
    ''' Draw_AktuellePosition_Konfiguration; it stays empty until one of them runs.
    ''' </summary>
    Private _Title As String = ""
    Private _Subtitle As String = ""

    ''' <summary>
    ''' The constructor body runs after the field initializers, so these values win. Column titles
    ''' become Arial 9 bold and row text Arial 9, instead of the narrow 10-point faces declared
    ''' above.
    ''' </summary>
    Public Sub New()
        fontSeitenTitel = New Font("Arial", 14, FontStyle.Bold)
        fontBereichsTitel = New Font("Arial", 9, FontStyle.Underline)
        fontSpaltenTitel = New Font("Arial", 9, FontStyle.Bold)
        fontZeile = New Font("Arial", 9)
    End Sub

    ''' <summary>
    ''' Returns the heading recorded by Draw_Stueckliste_v411 or by page 1 of
    ''' Draw_AktuellePosition_Konfiguration.
    ''' </summary>
    Public ReadOnly Property Title() As String
        Get
            Return _Title
        End Get
    End Property

    ''' <summary>
    ''' Set together with Title, at the same two points.
    ''' </summary>
    Public ReadOnly Property Subtitle() As String
        Get
            Return _Subtitle
        End Get
    End Property

    ''' <summary>
    ''' Must be set before page 1 of Draw_AktuellePosition_Konfiguration, because only that page
    ''' draws the preview.
    ''' </summary>
    Public Property PreviewType() As enPreviewType
        Get
            Return _PreviewType
        End Get
        Set(ByVal Value As enPreviewType)
            _PreviewType = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning one of these replaces the instance that is drawn. At draw time the class
    ''' overwrites prevMode, printRes and printContr on the chosen instance, so values a caller sets
    ''' there do not last.
    ''' </summary>
    Public Property ConfigPreview2D() As cPreview2D_Einzelstabsystem
        Get
            Return _ConfigPreview2D
        End Get
        Set(ByVal Value As cPreview2D_Einzelstabsystem)
            _ConfigPreview2D = Value
        End Set
    End Property

    Public Property KreuzverbandPreview2D() As cPreview2D_Kreuzverband
        Get
            Return _KreuzverbandPreview2D
        End Get
        Set(ByVal Value As cPreview2D_Kreuzverband)
            _KreuzverbandPreview2D = Value
        End Set
    End Property

    Public Property GabelstueckPreview2D() As cPreview2D_Gabelstueck
        Get
            Return _GabelstueckPreview2D
        End Get
        Set(ByVal Value As cPreview2D_Gabelstueck)
            _GabelstueckPreview2D = Value
        End Set
    End Property

    Public Property KreisscheibePreview2D() As cPreview2D_Kreisscheibe
        Get
            Return _KreisscheibePreview2D
        End Get
        Set(ByVal Value As cPreview2D_Kreisscheibe)
            _KreisscheibePreview2D = Value
        End Set
    End Property

    'Gibt die aktuelle Seite zurück
    Public ReadOnly Property CurentPage() As Integer
        Get
            ' Reads 1 both before the first page and after a listing has finished, because
            ' finishing resets the counter.
            Return iCurrentPage
        End Get
    End Property

	''' <summary>
	''' Must run before any Draw method, since all of them read _Printer and _ClientBounds.
	''' RectangleF is a structure, so _ClientBounds keeps its own copy, and later changes to the
	''' caller's variable have no effect until Init runs again.
	''' </summary>
	Public Sub Init(ByRef Printer As Print_PHYSICAL, ByRef ClientBounds As RectangleF)
        _Printer = Printer
        _ClientBounds = ClientBounds
	End Sub

    ''' <summary>
    ''' Draws one fixed sample line near the top of the client area, using the same unit, landscape
    ''' and clip set-up as the real pages. Any exception is shown in a message box with its stack
    ''' trace instead of being passed to the caller.
    ''' </summary>
    Public Sub Draw_Test(ByVal g As Graphics, ByVal Page As Byte)
        Try
            Dim fs As New SellaVia.FString

            ' With millimetre units at scale 1, every coordinate and every fixed offset in this
            ' class is a millimetre value.
            g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
            g.PageScale = 1

            ' Drive270 runs only for landscape documents and before SetClip, so the clip rectangle
            ' is interpreted in the same transformed coordinates as the drawing.
            If _Printer.PrintDocument.DefaultPageSettings.Landscape = True Then
                _Printer.Drive270(g)
            End If
            g.SetClip(_ClientBounds)
            With _ClientBounds
                fs.Draw("Welcome printing!", g, New Font("Arial", 14), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + 5)
            End With
        Catch ex As Exception
            Dim s As String = ex.Message & vbCrLf
            s &= ex.StackTrace
            MessageBox.Show(s)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of the parts list from DataSet table "PartsList", taking column order and
    ''' captions from the grid's "PartsList" table style. Cells are read by column position, so the
    ''' n-th column style must correspond to the n-th data column. It returns True while rows
    ''' remain, and the next call resumes at iStartRow without the headings.
    ''' </summary>
    Public Function Draw_StueckListe_Einzeln_Bemessung(ByVal g As Graphics, ByVal dgPositions As DataGrid, _
    ByVal ds As DataSet) As Boolean

        Dim sizeF As System.Drawing.SizeF
        Dim size As System.Drawing.SizeF

        'Messen des Textes und die Zeilenhöhe festlegen
        sizeF = g.MeasureString("ABC", mainTitleFont)
        size = g.MeasureString("ABC", textFont)
        ' iLineSpace is the text height times 1.25, rounded by CInt, so a height of 4.2 gives
        ' CInt(5.25) = 5. Both heights are measured before the page unit switches to millimetres
        ' below, so they are in whatever unit g had on entry.
        Dim iLineSpace As Integer = CInt(size.Height * 1.25)
        Dim myBrush As New SolidBrush(Color.Black)
        Dim tmpPointF As New PointF(_ClientBounds.X, _ClientBounds.Y)
        ' This listing always begins at the top of the client area, so the anchor is reset here.
        ' The page-1 test below then assigns that same value again.
        ptReturnAnchor.Y = _ClientBounds.Y
        If iCurrentPage = 1 Then
            tmpPointF.Y = Me.ptReturnAnchor.Y
        End If
        Dim iLastRow As Integer = 0

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        g.PageScale = 1

        If _Printer.PrintDocument.DefaultPageSettings.Landscape = True Then
            _Printer.Drive270(g)
        End If
        g.SetClip(_ClientBounds)

        With _ClientBounds
            'Drucke Überschrift
            If iCurrentPage = 1 Then
                Dim tmpText As String

                ' With top 10, iLineSpace 5 and a title height of 7, the title sits at 15 and the
                ' subtitle at 22. The section caption follows at 34.5 and the column headings at
                ' 42.
                tmpPointF.Y = tmpPointF.Y + iLineSpace		' Upper top
                tmpText = My.Application.Info.ProductName & " - " & My.Resources.frmResult_Application_ProductName
                g.DrawString(tmpText, mainTitleFont, myBrush, tmpPointF.X, tmpPointF.Y)

                tmpPointF.Y = tmpPointF.Y + sizeF.Height
                tmpText = My.Resources.frmListing_Caption_PartsList
                g.DrawString(tmpText, subTitleFont, myBrush, tmpPointF.X, tmpPointF.Y)

                tmpPointF.Y = tmpPointF.Y + iLineSpace * 2.5
                g.DrawString(My.Resources.frmListing_dgPartsListCaption.ToUpper() & ": ", fontBereichsTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.5
            Else
                ' Continuation pages carry no headings; the table restarts one line below the top.
                tmpPointF.Y = tmpPointF.Y + iLineSpace
            End If
        End With

        ' The table is drawn one whole column at a time, so every column restarts its rows from
        ' this saved Y.
        Dim tmpPointFOriginalY As New PointF(tmpPointF.X, tmpPointF.Y)

        'Suche nach der DataGrid Tableformatierung für Stückliste
        If Not dgPositions.TableStyles("PartsList") Is Nothing Then

            Dim strTemp As String = ""
            Dim iTemp As Integer = 0
            ' Caption width budgets in millimetres, indexed by column position. They only decide
            ' whether a caption must shrink; the X step after each column is chosen separately by
            ' MappingName below.
            Dim iColumnSize() As Integer = {20, 14, 14, 14, 14, 14, 31, 21, 14}

            With dgPositions.TableStyles("PartsList")
                For Each tmpCol As DataGridColumnStyle In .GridColumnStyles

                    ' Returns to the header row for each new column; X has already moved right at
                    ' the end of the previous pass.
                    tmpPointF.Y = tmpPointFOriginalY.Y

                    'Ermitteln der max. Textbreite zum Druck, oder Angabe des Tabellen-
                    'Default Fonts, falls nocht überschritten.
                    Dim tmpFont As Font = FitTextToColumn(g, fontSpaltenTitel, tmpCol.HeaderText, iColumnSize(iTemp))
                    Dim caption As String

                    ' Nothing means the caption fits at fontSpaltenTitel. Otherwise the smaller
                    ' regular font returned is made bold, so shrunken captions keep the heading
                    ' style.
                    If tmpFont Is Nothing Then
                        g.DrawString(tmpCol.HeaderText, fontSpaltenTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                    Else
                        ' The column at position 5 prints the fixed text "Fork Diam." instead of
                        ' its header text, but only when the header text had to shrink. The
                        ' replacement text is fitted again on its own.
                        If iTemp = 5 Then
                            caption = "Fork Diam."

                            tmpFont = FitTextToColumn(g, fontSpaltenTitel, caption, iColumnSize(iTemp))

                            'Newfont um zusatzlich bold zu erhoehen
                            tmpFont = New Font(tmpFont.FontFamily, tmpFont.Size, FontStyle.Bold)

                            g.DrawString(caption, tmpFont, myBrush, tmpPointF.X, tmpPointF.Y)
                        Else
                            tmpFont = New Font(tmpFont.FontFamily, tmpFont.Size, FontStyle.Bold)
                            g.DrawString(tmpCol.HeaderText, tmpFont, myBrush, tmpPointF.X, tmpPointF.Y)
                        End If
                    End If

                    ' The gap below the caption is 1.25 lines; each data row after that advances
                    ' exactly one line.
                    tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.25
                    ' Rows before iStartRow were printed on earlier pages. After drawing a row,
                    ' the loop stops if one more line would cross the bottom edge, unless that row
                    ' is the last one. With bottom 190 and iLineSpace 5, a row drawn at 182 moves
                    ' Y to 187, 187 + 5 exceeds 190, so z is kept and the column ends.
                    For z As Integer = iStartRow To ds.Tables("PartsList").Rows.Count - 1
                        strTemp = ""
                        strTemp = ds.Tables("PartsList").Rows(z).Item(iTemp)
                        g.DrawString(strTemp, fontZeile, myBrush, tmpPointF.X, tmpPointF.Y)

                        tmpPointF.Y = tmpPointF.Y + iLineSpace

                        If tmpPointF.Y + iLineSpace > _ClientBounds.Height + _ClientBounds.Location.Y Then
                            ' When the bottom is reached on the final row, the listing still
                            ' counts as complete and no further page is requested.
                            If z <> ds.Tables("PartsList").Rows.Count - 1 Then
                                bHasMorePages = True
                                ' All columns share the same row heights, so each column stops at
                                ' the same z and iLastRow ends up the same for every column.
                                iLastRow = z
                                Exit For
                            End If
                            bHasMorePages = False
                        Else
                            bHasMorePages = False
                        End If
                    Next

                    ' Column spacing in millimetres: Position 20, Gabel 14, Material 31,
                    ' Systemlaenge 21, and any other column 14.
                    If tmpCol.MappingName = "Position" Then
                        tmpPointF.X = tmpPointF.X + 20
                    ElseIf tmpCol.MappingName = "Gabel" Then
                        tmpPointF.X = tmpPointF.X + 14
                    ElseIf tmpCol.MappingName = "Material" Then
                        tmpPointF.X = tmpPointF.X + 31
                    ElseIf tmpCol.MappingName = "Systemlaenge" Then
                        tmpPointF.X = tmpPointF.X + 21
                    Else
                        tmpPointF.X = tmpPointF.X + 14
                    End If

                    ' iTemp keeps the column style, the data column and the width budget aligned
                    ' by position.
                    iTemp = iTemp + 1
                Next
            End With
        End If

        'Übertrag der iStartRow
        If bHasMorePages Then
            ' The next page resumes one row after the last one drawn: if rows 0 to 27 were
            ' printed, iStartRow becomes 28 and the page counter becomes 2.
            iStartRow = iLastRow + 1
            iCurrentPage += 1
        Else
            ' The listing is finished, so paging resets for whichever listing comes next, and the
            ' end Y is stored so a following listing on this page can start beneath it.
            iStartRow = 0
            iCurrentPage = 1

            ptReturnAnchor.Y = tmpPointF.Y
        End If

        ' True means another page is needed. The same method must be called again before any other
        ' Draw method changes the shared paging fields.
        Return bHasMorePages

    End Function

    ''' <summary>
    ''' Draws nothing; it only composes the text returned by Title and Subtitle.
    ''' </summary>
    Public Sub Draw_Stueckliste_v411(ByVal _Data As cDataList)
        Dim tmpProductName As String
        Dim tmpSubText As String


        ' The title joins the global product name with the application resource text after
        ' removing "DETAN", trimming it and upper-casing it. For a resource text "DETAN Rechner",
        ' the part after the dash becomes "RECHNER".
        tmpProductName = [Global].ProductName() + " - " + My.Resources.frmResult_Application_ProductName.ToString.Replace("DETAN", "").Trim.ToUpper()
        tmpSubText = My.Resources.frmListing_Caption_PartsList

        Me._Title = tmpProductName
        Me._Subtitle = tmpSubText
    End Sub

    ''' <summary>
    ''' Builds a six-column table with one row per Bemessung position, sizing each position through
    ''' _CalcBEM, then draws one page of it beneath the previous listing. The table and every
    ''' calculation are rebuilt on each call, so iStartRow only stays valid because the same _Data
    ''' produces the same rows in the same order.
    ''' </summary>
    Public Function Draw_ArtikelListe_Einzeln_Bemessung(ByVal g As Graphics, ByVal _Data As cDataList, _
                                                        ByVal _CalcBEM As cCalculation_Bemessung) As Boolean

        Dim Table As DataTable = New DataTable("PrintTable")
        Dim Column As DataColumn
        Dim Row As DataRow

        ' Create new Column objects for the new Table object's Columns collection.
        Dim tParameter As Type = Type.GetType("System.String")
        Dim tAnzahl As Type = Type.GetType("System.Int32")
        Dim tZahl As Type = Type.GetType("System.Double")

        ' Append the Column objects to the Table.
        Table.Columns.Add("Position", tParameter)
        ' The order of these Add calls fixes both the printed left-to-right order and the index
        ' iTemp used to read cells.
        Table.Columns.Add("ArtBezeichnung", tParameter)
        Table.Columns.Add("Stueck", tAnzahl)
        Table.Columns.Add("Material", tParameter)
        Table.Columns.Add("MatAusfuehrung", tParameter)
        Table.Columns.Add("KonfigTyp", tParameter)

        ' These captions, taken from resources, are what the page prints as column headings.
        Table.Columns("Position").Caption = My.Resources.frmListing_pgrPosition
        Table.Columns("ArtBezeichnung").Caption = My.Resources.frmListing_pgrArtBezeichnung
        Table.Columns("Stueck").Caption = My.Resources.frmListing_pgrStueck
        Table.Columns("Material").Caption = My.Resources.frmListing_pgrMaterial
        Table.Columns("MatAusfuehrung").Caption = My.Resources.frmListing_pgrMatAusfuehrung
        Table.Columns("KonfigTyp").Caption = My.Resources.frmListing_pgrKonfigTyp

        Dim strTemp As String = ""

        '############# START EINZELSTAEBE #####################################


        '--- main loop over all rows ---! BEGIN AUFLISTUNG EINZELSTÄBE BEM
        Dim iMaxPositions As Integer
        Dim CalcIndex As Integer = 0

        ' For an empty list iMaxPositions is -1 and the loop body never runs, leaving an empty
        ' table whose headings are still printed.
        iMaxPositions = _Data.Count - 1
        Dim i As Integer
        ' Positions of any other type jump to NextItem_DC and add no row.
        For i = 0 To iMaxPositions


            'Drucken, falls ArtikelPosition der Aktuellen Konfigurationsart entspricht
            If _Data(i).PositionType <> enPositionType.Bemessung Then GoTo NextItem_DC


            ' _CalcBEM is a single shared calculator. All inputs are overwritten from this
            ' position, and Calculation runs before any result such as ArtikelNummer, Nd, DGew or
            ' M_erf is read, so each row reflects only its own position.
            With _CalcBEM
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
                .Calculation()

            End With

            ' Create a New Row.
            Row = Table.NewRow

            ' Populate the row with data.
            Row("Position") = _Data(i).Position
            ' ArtBezeichnung holds the article number that the calculation produced.
            Row("ArtBezeichnung") = _CalcBEM.ArtikelNummer.ToString

            Row("Stueck") = _Data(i).Anzahl

            ' --- Material: grosse ART-ZUORDNUNGS TABELLE ---
            With _CalcBEM

                ' A positive Nd selects the Druckstab branch, which grades stainless bars by DGew.
                ' Zero or a negative Nd selects the Zugstab branch, which applies the same
                ' thresholds to M_erf.
                If .Nd > 0.0# Then


                    Select Case .MaterialIndex
                        Case enMaterial.Stahl

                            If .VollstabOderRohrIndex = 0 Then strTemp = My.Resources.frmResult_calcMaterial_W1_4462_460
                            If .VollstabOderRohrIndex = 1 Then strTemp = My.Resources.frmResult_calcMaterial_W1_4404_235
                        Case enMaterial.Edelstahl

                            ' These checks run in sequence, so a later match overwrites an earlier
                            ' one. DGew 80 first sets S_520_N and then S_470_N; DGew 20 keeps
                            ' S_520_N; DGew 12 or less gives S_355.
                            If .VollstabOderRohrIndex = 0 And .DGew > 12 Then strTemp = My.Resources.frmResult_calcMaterial_S_520_N


                            If .VollstabOderRohrIndex = 0 And .DGew > 76 Then strTemp = My.Resources.frmResult_calcMaterial_S_470_N


                            If .VollstabOderRohrIndex = 0 And .DGew <= 12 Then strTemp = My.Resources.frmResult_calcMaterial_S_355


                            If .VollstabOderRohrIndex = 1 Then strTemp = My.Resources.frmResult_calcMaterial_S_355
                    End Select

                    ' strTemp is not cleared between positions, so when no case above matches,
                    ' this row receives the text assigned last.
                    Row("Material") = strTemp
                    Row("KonfigTyp") = My.Resources.frmListing_pgrConfigType_Druckstab
                Else

                    Select Case .MaterialIndex
                        Case enMaterial.Stahl
                            If .VollstabOderRohrIndex = 0 Then strTemp = My.Resources.frmResult_calcMaterial_W1_4462_460

                            If .VollstabOderRohrIndex = 1 Then strTemp = My.Resources.frmResult_calcMaterial_W1_4404_235
                        Case enMaterial.Edelstahl
                            ' Same ladder as the Druckstab branch, but comparing M_erf; for
                            ' example M_erf 100 ends at S_470_N.
                            If .VollstabOderRohrIndex = 0 And .M_erf > 12 Then strTemp = My.Resources.frmResult_calcMaterial_S_520_N
                            If .VollstabOderRohrIndex = 0 And .M_erf > 76 Then strTemp = My.Resources.frmResult_calcMaterial_S_470_N
                            If .VollstabOderRohrIndex = 0 And .M_erf <= 12 Then strTemp = My.Resources.frmResult_calcMaterial_S_355
                            If .VollstabOderRohrIndex = 1 Then strTemp = My.Resources.frmResult_calcMaterial_S_355
                    End Select

                    Row("Material") = strTemp
                    Row("KonfigTyp") = My.Resources.frmListing_pgrConfigType_Zugstab
                End If

                ' The finish text reuses strTemp, so if MatAusfuehrung matches none of these six
                ' values, the material text is stored as the finish.
                If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_poliert
                If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_ep
                If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_sp
                If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_handpoliert

                Row("MatAusfuehrung") = strTemp

            End With

            Table.Rows.Add(Row)

NextItem_DC:

        Next


        '############# START EINZELSTAEBE #####################################

        '--- Ausgabe auf Ausdruck ------------------------------------

        Dim sizeF As System.Drawing.SizeF
        Dim size As System.Drawing.SizeF

        'Messen des Textes und die Zeilenhöhe festlegen
        sizeF = g.MeasureString("ABC", mainTitleFont)
        size = g.MeasureString("ABC", textFont)
        Dim iLineSpace As Integer = CInt(size.Height * 1.25)
        Dim myBrush As New SolidBrush(Color.Black)
        Dim tmpPointF As New PointF(_ClientBounds.X, _ClientBounds.Y)
        ' On page 1 this listing starts at ptReturnAnchor.Y, the end of the listing finished
        ' before it. Continuation pages start at the top of the client area.
        If iCurrentPage = 1 Then
            tmpPointF.Y = Me.ptReturnAnchor.Y
        End If
        Dim iLastRow As Integer = 0

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        g.PageScale = 1

        If _Printer.PrintDocument.DefaultPageSettings.Landscape = True Then
            _Printer.Drive270(g)
        End If
        g.SetClip(_ClientBounds)
        With _ClientBounds
            'Drucke Überschrift
            If iCurrentPage = 1 Then
                ' Only a section caption is printed, with no title block. The 2.5-line gap above
                ' it separates it from the listing that ended at the anchor.
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 2.5
                g.DrawString(My.Resources.frmListing_pgrCaption_PartsList_BEM.ToUpper() & ": ", fontBereichsTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.5
            Else
                tmpPointF.Y = tmpPointF.Y + iLineSpace
            End If
        End With

        Dim tmpPointFOriginalY As New PointF(tmpPointF.X, tmpPointF.Y)

        'Textvariablen
        strTemp = ""
        Dim iTemp As Integer = 0

        ' Captions use the fixed column font without fitting. Cells are read by the index iTemp
        ' and assigned to a String, so the integer Stueck value is printed as text.
        For Each column In Table.Columns

            tmpPointF.Y = tmpPointFOriginalY.Y

            g.DrawString(column.Caption, fontSpaltenTitel, myBrush, tmpPointF.X, tmpPointF.Y)

            tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.25
            For z As Integer = iStartRow To Table.Rows.Count - 1
                strTemp = ""
                strTemp = Table.Rows(z).Item(iTemp)
                g.DrawString(strTemp, fontZeile, myBrush, tmpPointF.X, tmpPointF.Y)


                tmpPointF.Y = tmpPointF.Y + iLineSpace

                ' Same bottom test as in the other listings: stop after a row if one more line
                ' would not fit, unless it was the last row.
                If tmpPointF.Y + iLineSpace > _ClientBounds.Height + _ClientBounds.Location.Y Then
                    If z <> Table.Rows.Count - 1 Then
                        bHasMorePages = True
                        iLastRow = z
                        Exit For
                    End If
                    bHasMorePages = False
                Else
                    bHasMorePages = False
                End If
            Next

            ' Spacing: Position 20, ArtBezeichnung 58, Stueck 11, Material 20, MatAusfuehrung 28,
            ' KonfigTyp 11. This puts the left edges at 0, 20, 78, 89, 109 and 137 mm from the
            ' client X.
            If column.ColumnName = "ArtBezeichnung" Then
                tmpPointF.X = tmpPointF.X + 58
            ElseIf column.ColumnName = "Position" Then
                tmpPointF.X = tmpPointF.X + 20
            ElseIf column.ColumnName = "Material" Then
                tmpPointF.X = tmpPointF.X + 20
            ElseIf column.ColumnName = "MatAusfuehrung" Then
                tmpPointF.X = tmpPointF.X + 28
            Else
                tmpPointF.X = tmpPointF.X + 11
            End If

            iTemp = iTemp + 1
        Next
        'Übertrag der iStartRow
        If bHasMorePages Then
            iStartRow = iLastRow + 1
            iCurrentPage += 1
        Else
            iStartRow = 0
            iCurrentPage = 1

            ' Storing the end Y lets the next ArtikelListe call continue on this same page.
            ptReturnAnchor.Y = tmpPointF.Y
        End If

        Return bHasMorePages

    End Function

    ''' <summary>
    ''' Lists the articles each Konfiguration position needs, one row per distinct article number
    ''' with its total count, and draws one page of that table below the previous listing. _CalcDC
    ''' is refilled from each position by CloneTo and recalculated before its article list is read.
    ''' </summary>
    Public Function Draw_ArtikelListe_Einzeln_Konfiguration(ByVal g As Graphics, ByVal _Data As cDataList, ByVal _CalcDC As cCalculation_DetanKonfig) As Boolean

        Dim Table As DataTable = New DataTable("PrintTable")
        Dim Column As DataColumn
        Dim Row As DataRow

        ' Create new Column objects for the new Table object's Columns collection.
        Dim tParameter As Type = Type.GetType("System.String")
        Dim tAnzahl As Type = Type.GetType("System.Int32")
        Dim tZahl As Type = Type.GetType("System.Double")

        ' Append the Column objects to the Table.
        Table.Columns.Add("Position", tParameter)
        Table.Columns.Add("ArtBezeichnung", tParameter)
        Table.Columns.Add("Stueck", tAnzahl)

        Table.Columns("Position").Caption = My.Resources.frmListing_pgrPosition
        Table.Columns("ArtBezeichnung").Caption = My.Resources.frmListing_pgrArtBezeichnung
        Table.Columns("Stueck").Caption = My.Resources.frmListing_pgrStueck

        Dim strTemp As String

        '--- main loop over all rows ---    ' BEGIN AUFLISTUNG KREUZVERBÄNDE
        Dim iMaxPositions As Integer
        Dim CalcIndex As Integer = 0
        Dim arlManbefArtikel As ArrayList = New ArrayList
        Dim arlManbefMenge As ArrayList = New ArrayList

        iMaxPositions = _Data.Count - 1
        Dim i As Integer
        For i = 0 To iMaxPositions

            'Drucken, falls ArtikelPosition der Aktuellen Konfigurationsart entspricht
            If _Data(i).PositionType <> enPositionType.Konfiguration Then GoTo NextItem_DC

            ' The tally lists belong to one position, so they are cleared before each position and
            ' counts never mix across positions.
            arlManbefArtikel.Clear()
            arlManbefMenge.Clear()
            _Data(i).CloneTo(_CalcDC.PositionData)
            _CalcDC.Calculation()

            Dim flgBestandsCheck As Boolean = False
            ' Counts each article number in first-seen order, so A, B, A gives A with 2 and B with
            ' 1. Matching compares exact strings, so numbers that differ only in case or spacing
            ' are counted separately.
            For n As Integer = 0 To _CalcDC.arlArtikelNummer.Count - 1
                For y As Integer = 0 To arlManbefArtikel.Count - 1
                    If CStr(_CalcDC.arlArtikelNummer(n)) = CStr(arlManbefArtikel(y)) Then
                        arlManbefMenge(y) = CInt(arlManbefMenge(y)) + 1
                        flgBestandsCheck = True
                        Exit For
                    End If
                Next
                If flgBestandsCheck = False Then
                    arlManbefArtikel.Add(_CalcDC.arlArtikelNummer(n))
                    arlManbefMenge.Add(1)
                End If
                ' Reset for the next article number; it becomes True only when a match is found.
                flgBestandsCheck = False
            Next

            '--- main loop over all rows ---

            For X As Integer = 0 To arlManbefArtikel.Count - 1

                ' Create a New Row.
                Row = Table.NewRow

                ' Populate the row with data.
                Row("ArtBezeichnung") = CStr(arlManbefArtikel(X))
                ' Total pieces are the per-unit count times the position's Anzahl. With A counted
                ' twice and Anzahl 3, the row shows 6.
                Row("Stueck") = CInt(arlManbefMenge(X)) * _Data(i).Anzahl

                With _Data(i).DetanConfig.Einzelstabsystem

                    Row("Position") = _Data(i).Position

                End With

                ' Add the Row to the DataRowCollection.
                Table.Rows.Add(Row)

            Next

NextItem_DC:
        Next

        '-----------------------------------------------------------------------------

        Dim sizeF As System.Drawing.SizeF
        Dim size As System.Drawing.SizeF

        'Messen des Textes und die Zeilenhöhe festlegen
        sizeF = g.MeasureString("ABC", mainTitleFont)
        size = g.MeasureString("ABC", textFont)
        Dim iLineSpace As Integer = CInt(size.Height * 1.25)
        Dim myBrush As New SolidBrush(Color.Black)
        Dim tmpPointF As New PointF(_ClientBounds.X, _ClientBounds.Y)
        If iCurrentPage = 1 Then
            tmpPointF.Y = Me.ptReturnAnchor.Y
        End If
        Dim iLastRow As Integer = 0

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        g.PageScale = 1

        If _Printer.PrintDocument.DefaultPageSettings.Landscape = True Then
            _Printer.Drive270(g)
        End If
        g.SetClip(_ClientBounds)
        With _ClientBounds
            'Drucke Überschrift
            If iCurrentPage = 1 Then
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 2.5
                g.DrawString(My.Resources.frmListing_pgrCaption_PartsList_DC.ToUpper() & ": ", fontBereichsTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.5
            Else
                tmpPointF.Y = tmpPointF.Y + iLineSpace
            End If
        End With

        Dim tmpPointFOriginalY As New PointF(tmpPointF.X, tmpPointF.Y)

        'Textvariablen
        strTemp = ""
        Dim iTemp As Integer = 0
        ' Caption width budgets by column position. This table has three columns, so only 20, 58
        ' and 12 are used.
        Dim iColumnSize() As Integer = {20, 58, 12, 20, 28, 12, 12}

        ' Display the data.
        For Each column In Table.Columns
            tmpPointF.Y = tmpPointFOriginalY.Y


            'Ermitteln der max. Textbreite zum Druck, oder Angabe des Tabellen-
            'Default Fonts, falls nocht überschritten.
            Dim tmpFont As Font = FitTextToColumn(g, fontSpaltenTitel, column.Caption, iColumnSize(iTemp))
            ' Nothing from FitTextToColumn means the caption already fits at fontSpaltenTitel;
            ' otherwise the shrunken size is drawn in bold.
            If tmpFont Is Nothing Then
                g.DrawString(column.Caption, fontSpaltenTitel, myBrush, tmpPointF.X, tmpPointF.Y)
            Else
                tmpFont = New Font(tmpFont.FontFamily, tmpFont.Size, FontStyle.Bold)
                g.DrawString(column.Caption, tmpFont, myBrush, tmpPointF.X, tmpPointF.Y)
            End If

            tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.25
            For z As Integer = iStartRow To Table.Rows.Count - 1
                strTemp = ""
                strTemp = Table.Rows(z).Item(iTemp)
                g.DrawString(strTemp, fontZeile, myBrush, tmpPointF.X, tmpPointF.Y)


                tmpPointF.Y = tmpPointF.Y + iLineSpace

                If tmpPointF.Y + iLineSpace > _ClientBounds.Height + _ClientBounds.Location.Y Then
                    If z <> Table.Rows.Count - 1 Then
                        bHasMorePages = True
                        iLastRow = z
                        Exit For
                    End If
                    bHasMorePages = False
                Else
                    bHasMorePages = False
                End If
            Next

            ' Spacing: Position 20, ArtBezeichnung 128, anything else 11. Stueck therefore prints
            ' 148 mm to the right of the client X.
            If column.ColumnName = "ArtBezeichnung" Then
                tmpPointF.X = tmpPointF.X + 128
            ElseIf column.ColumnName = "Position" Then
                tmpPointF.X = tmpPointF.X + 20
            Else
                tmpPointF.X = tmpPointF.X + 11
            End If

            iTemp = iTemp + 1
        Next
        'Übertrag der iStartRow
        If bHasMorePages Then
            iStartRow = iLastRow + 1
            iCurrentPage += 1
        Else
            iStartRow = 0
            iCurrentPage = 1

            ptReturnAnchor.Y = tmpPointF.Y
        End If

        Return bHasMorePages

    End Function

    ''' <summary>
    ''' Follows the same flow as Draw_ArtikelListe_Einzeln_Konfiguration but adds four columns:
    ''' material grade, finish, rod diameter and configuration type. All four are derived from the
    ''' position's Einzelstabsystem settings and its ConfigType.
    ''' </summary>
    Public Function Draw_ArtikelListe_Einzeln_Konfiguration_bcp_v400(ByVal g As Graphics, ByVal _Data As cDataList, ByVal _CalcDC As cCalculation_DetanKonfig) As Boolean

        Dim Table As DataTable = New DataTable("PrintTable")
        Dim Column As DataColumn
        Dim Row As DataRow

        ' Create new Column objects for the new Table object's Columns collection.
        Dim tParameter As Type = Type.GetType("System.String")
        Dim tAnzahl As Type = Type.GetType("System.Int32")
        Dim tZahl As Type = Type.GetType("System.Double")

        ' Append the Column objects to the Table.
        Table.Columns.Add("Position", tParameter)
        Table.Columns.Add("ArtBezeichnung", tParameter)
        Table.Columns.Add("Stueck", tAnzahl)
        Table.Columns.Add("Material", tParameter)
        Table.Columns.Add("MatAusfuehrung", tParameter)
        Table.Columns.Add("Stab", tZahl)
        Table.Columns.Add("KonfigTyp", tParameter)

        Table.Columns("Position").Caption = My.Resources.frmListing_pgrPosition
        Table.Columns("ArtBezeichnung").Caption = My.Resources.frmListing_pgrArtBezeichnung
        Table.Columns("Stueck").Caption = My.Resources.frmListing_pgrStueck
        Table.Columns("Material").Caption = My.Resources.frmListing_pgrMaterial
        Table.Columns("MatAusfuehrung").Caption = My.Resources.frmListing_pgrMatAusfuehrung
        Table.Columns("Stab").Caption = My.Resources.frmListing_pgrStab
        Table.Columns("KonfigTyp").Caption = My.Resources.frmListing_pgrKonfigTyp


        Dim strTemp As String = ""

        '--- main loop over all rows ---    ' BEGIN AUFLISTUNG KREUZVERBÄNDE
        Dim iMaxPositions As Integer
        Dim CalcIndex As Integer = 0
        Dim arlManbefArtikel As ArrayList = New ArrayList
        Dim arlManbefMenge As ArrayList = New ArrayList

        iMaxPositions = _Data.Count - 1
        Dim i As Integer
        For i = 0 To iMaxPositions

            'Drucken, falls ArtikelPosition der Aktuellen Konfigurationsart entspricht
            If _Data(i).PositionType <> enPositionType.Konfiguration Then GoTo NextItem_DC

            arlManbefArtikel.Clear()
            arlManbefMenge.Clear()
            _Data(i).CloneTo(_CalcDC.PositionData)
            _CalcDC.Calculation()

            Dim flgBestandsCheck As Boolean = False
            For n As Integer = 0 To _CalcDC.arlArtikelNummer.Count - 1
                For y As Integer = 0 To arlManbefArtikel.Count - 1
                    If CStr(_CalcDC.arlArtikelNummer(n)) = CStr(arlManbefArtikel(y)) Then
                        arlManbefMenge(y) = CInt(arlManbefMenge(y)) + 1
                        flgBestandsCheck = True
                        Exit For
                    End If
                Next
                If flgBestandsCheck = False Then
                    arlManbefArtikel.Add(_CalcDC.arlArtikelNummer(n))
                    arlManbefMenge.Add(1)
                End If
                flgBestandsCheck = False
            Next

            '--- main loop over all rows ---

            For X As Integer = 0 To arlManbefArtikel.Count - 1

                ' Create a New Row.
                Row = Table.NewRow

                ' Populate the row with data.
                Row("ArtBezeichnung") = CStr(arlManbefArtikel(X))
                Row("Stueck") = CInt(arlManbefMenge(X)) * _Data(i).Anzahl

                With _Data(i).DetanConfig.Einzelstabsystem

                    Row("Position") = _Data(i).Position


                    ' --- Fill Material column ---
                    ' --- Material: grosse ART-ZUORDNUNGS TABELLE ---

                    If .Material = enMaterial.Stahl Then

                        ' Steel grade by configuration type. For MuffenStab and Kreuzverband,
                        ' article numbers starting with "0815" get S_355, and the other articles
                        ' follow StabDurchmesser: above 76 S_470_N, above 12 S_520_N, otherwise
                        ' S_355. Kreisscheibe always gets S_355; Gabelstueck gets GS20Mn5v above
                        ' 12 and S355J2G3 otherwise.
                        Select Case _Data(i).DetanConfig.ConfigType

                            Case enDetanConfigType.MuffenStab

                                ' Substring(0, 4) needs an article number of at least four
                                ' characters; a shorter one raises ArgumentOutOfRangeException.
                                If CStr(arlManbefArtikel(X)).Substring(0, 4) = "0815" Then
                                    strTemp = My.Resources.frmResult_calcMaterial_S_355
                                Else
                                    If .StabDurchmesser > 76 Then
                                        strTemp = My.Resources.frmResult_calcMaterial_S_470_N

                                    ElseIf .StabDurchmesser > 12 Then
                                        strTemp = My.Resources.frmResult_calcMaterial_S_520_N
                                    Else
                                        strTemp = My.Resources.frmResult_calcMaterial_S_355
                                    End If
                                End If

                            Case enDetanConfigType.Kreuzverband

                                If CStr(arlManbefArtikel(X)).Substring(0, 4) = "0815" Then
                                    strTemp = My.Resources.frmResult_calcMaterial_S_355
                                Else
                                    If .StabDurchmesser > 76 Then
                                        strTemp = My.Resources.frmResult_calcMaterial_S_470_N
                                    ElseIf .StabDurchmesser > 12 Then
                                        strTemp = My.Resources.frmResult_calcMaterial_S_520_N
                                    Else
                                        strTemp = My.Resources.frmResult_calcMaterial_S_355
                                    End If
                                End If

                            Case enDetanConfigType.Kreisscheibe
                                strTemp = My.Resources.frmResult_calcMaterial_S_355

                            Case enDetanConfigType.Gabelstueck
                                If .StabDurchmesser > 12 Then
                                    strTemp = My.Resources.frmListing_cdcMaterial_Stahl_GS20Mn5v
                                Else
                                    strTemp = My.Resources.frmListing_cdcMaterial_Stahl_S355J2G3
                                End If
                        End Select

                    End If
                    ' Duplexstahl and Edelstahl replace any grade chosen above with one fixed text
                    ' each, whatever the type or diameter.
                    If .Material = enMaterial.Duplexstahl Then strTemp = My.Resources.frmListing_cdcMaterial_Duplexstahl
                    If .Material = enMaterial.Edelstahl Then strTemp = My.Resources.frmListing_cdcMaterial_Edelstahl

                    Row("Material") = strTemp

                    If .Material = enMaterial.Stahl Then

                        ' Finish for steel: "0815" articles in MuffenStab and Kreuzverband, and
                        ' every Kreisscheibe and Gabelstueck row, get feuerverzinkt. Other
                        ' articles follow MatAusfuehrung when it is walzblank or feuerverzinkt.
                        Select Case _Data(i).DetanConfig.ConfigType

                            Case enDetanConfigType.MuffenStab

                                If CStr(arlManbefArtikel(X)).Substring(0, 4) = "0815" Then
                                    strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                                Else
                                    If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                                    If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                                End If

                            Case enDetanConfigType.Kreuzverband

                                If CStr(arlManbefArtikel(X)).Substring(0, 4) = "0815" Then
                                    strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                                Else
                                    If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                                    If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                                End If

                            Case enDetanConfigType.Kreisscheibe
                                strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt

                            Case enDetanConfigType.Gabelstueck
                                strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt

                        End Select

                    End If

                    ' A polished finish overrides whatever the steel rules chose above.
                    If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_poliert
                    If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_handpoliert
                    If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_ep
                    If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_sp

                    ' For non-steel materials with none of the four finishes tested above, strTemp
                    ' still holds the material text at this point.
                    Row("MatAusfuehrung") = strTemp

                    ' Stab is a Double column, so the diameter keeps any fractional part.
                    Row("Stab") = .StabDurchmesser

                    ' Configuration-type label; Gabelstueck rows receive the Zubehor text.
                    If _Data(i).DetanConfig.ConfigType = enDetanConfigType.MuffenStab Then _
                        strTemp = My.Resources.frmListing_pgrConfigType_MuffenStab

                    If _Data(i).DetanConfig.ConfigType = enDetanConfigType.Kreuzverband Then _
                        strTemp = My.Resources.frmListing_pgrConfigType_Kreuzverband

                    If _Data(i).DetanConfig.ConfigType = enDetanConfigType.Kreisscheibe Then _
                        strTemp = My.Resources.frmListing_pgrConfigType_Kreisscheibe

                    If _Data(i).DetanConfig.ConfigType = enDetanConfigType.Gabelstueck Then _
                        strTemp = My.Resources.frmListing_pgrConfigType_Zubehor

                    Row("KonfigTyp") = strTemp

                End With

                ' Add the Row to the DataRowCollection.
                Table.Rows.Add(Row)

            Next

NextItem_DC:
        Next

        '-----------------------------------------------------------------------------

        Dim sizeF As System.Drawing.SizeF
        Dim size As System.Drawing.SizeF

        'Messen des Textes und die Zeilenhöhe festlegen
        sizeF = g.MeasureString("ABC", mainTitleFont)
        size = g.MeasureString("ABC", textFont)
        Dim iLineSpace As Integer = CInt(size.Height * 1.25)
        Dim myBrush As New SolidBrush(Color.Black)
        Dim tmpPointF As New PointF(_ClientBounds.X, _ClientBounds.Y)
        If iCurrentPage = 1 Then
            tmpPointF.Y = Me.ptReturnAnchor.Y
        End If
        Dim iLastRow As Integer = 0

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        g.PageScale = 1

        If _Printer.PrintDocument.DefaultPageSettings.Landscape = True Then
            _Printer.Drive270(g)
        End If
        g.SetClip(_ClientBounds)
        With _ClientBounds
            'Drucke Überschrift
            If iCurrentPage = 1 Then
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 2.5
                g.DrawString(My.Resources.frmListing_pgrCaption_PartsList_DC.ToUpper() & ": ", fontBereichsTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.5
            Else
                tmpPointF.Y = tmpPointF.Y + iLineSpace
            End If
        End With

        Dim tmpPointFOriginalY As New PointF(tmpPointF.X, tmpPointF.Y)

        'Textvariablen
        strTemp = ""
        Dim iTemp As Integer = 0
        ' Seven width budgets for the seven columns, in the order Position, ArtBezeichnung,
        ' Stueck, Material, MatAusfuehrung, Stab, KonfigTyp.
        Dim iColumnSize() As Integer = {20, 58, 12, 20, 28, 12, 12}

        ' Display the data.
        For Each column In Table.Columns
            tmpPointF.Y = tmpPointFOriginalY.Y


            'Ermitteln der max. Textbreite zum Druck, oder Angabe des Tabellen-
            'Default Fonts, falls nocht überschritten.
            Dim tmpFont As Font = FitTextToColumn(g, fontSpaltenTitel, column.Caption, iColumnSize(iTemp))
            If tmpFont Is Nothing Then
                g.DrawString(column.Caption, fontSpaltenTitel, myBrush, tmpPointF.X, tmpPointF.Y)
            Else
                tmpFont = New Font(tmpFont.FontFamily, tmpFont.Size, FontStyle.Bold)
                g.DrawString(column.Caption, tmpFont, myBrush, tmpPointF.X, tmpPointF.Y)
            End If

            tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.25
            For z As Integer = iStartRow To Table.Rows.Count - 1
                strTemp = ""
                strTemp = Table.Rows(z).Item(iTemp)
                g.DrawString(strTemp, fontZeile, myBrush, tmpPointF.X, tmpPointF.Y)


                tmpPointF.Y = tmpPointF.Y + iLineSpace

                If tmpPointF.Y + iLineSpace > _ClientBounds.Height + _ClientBounds.Location.Y Then
                    If z <> Table.Rows.Count - 1 Then
                        bHasMorePages = True
                        iLastRow = z
                        Exit For
                    End If
                    bHasMorePages = False
                Else
                    bHasMorePages = False
                End If
            Next

            ' The left edges fall at 0, 20, 78, 89, 109, 137 and 148 mm from the client X.
            If column.ColumnName = "ArtBezeichnung" Then
                tmpPointF.X = tmpPointF.X + 58
            ElseIf column.ColumnName = "Position" Then
                tmpPointF.X = tmpPointF.X + 20
            ElseIf column.ColumnName = "Material" Then
                tmpPointF.X = tmpPointF.X + 20
            ElseIf column.ColumnName = "MatAusfuehrung" Then
                tmpPointF.X = tmpPointF.X + 28
            Else
                tmpPointF.X = tmpPointF.X + 11
            End If

            iTemp = iTemp + 1
        Next
        'Übertrag der iStartRow
        If bHasMorePages Then
            iStartRow = iLastRow + 1
            iCurrentPage += 1
        Else
            iStartRow = 0
            iCurrentPage = 1

            ' The end Y is recorded only when the listing has finished.
            ptReturnAnchor.Y = tmpPointF.Y
        End If

        Return bHasMorePages

    End Function

    ''' <summary>
    ''' Prints the report for the current configuration. Page 1 carries a title block, logo,
    ''' disclaimer and preview drawing, followed by the result strings word-wrapped to the client
    ''' width. Later pages continue the wrapped lines from iStartRow. Unlike the listings, this
    ''' method leaves ptReturnAnchor unchanged.
    ''' </summary>
    Public Function Draw_AktuellePosition_Konfiguration(ByVal g As Graphics, ByRef arlResultStrings As ArrayList) As Boolean

        Dim sizeF As System.Drawing.SizeF
        Dim size As System.Drawing.SizeF

		'Messen des Textes und die Zeilenhöhe festlegen
        ' Heights in millimetres from the fonts: Mono measures in pixels whatever the page unit.
        sizeF = New SizeF(0, mainTitleFont.GetHeight(1) * 25.4F)
        ' GetHeight at 1 dpi gives the line height in inches, and multiplying by 25.4 converts it
        ' to millimetres; a height of 0.16 in becomes about 4.06 mm.
        size = New SizeF(0, textFont.GetHeight(1) * 25.4F)
        Dim text As New FString

		' Spacing here is 1.2 lines, tighter than the 1.25 the listings use; 4.06 mm gives
		' CInt(4.87) = 5.
		Dim iLineSpace As Integer = CInt(size.Height * 1.2)

        Dim myBrush As New SolidBrush(Color.Black)

        Dim tmpPointF As New PointF(_ClientBounds.X, _ClientBounds.Y)

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        g.PageScale = 1


        If _Printer.PrintDocument.DefaultPageSettings.Landscape = True Then
            _Printer.Drive270(g)
        End If

        ' A whole-millimetre copy of the client rectangle. Only its Y and Height are changed
        ' below, for the preview band.
        Dim PreviewBounds As New Rectangle(CInt(_ClientBounds.Left), CInt(_ClientBounds.Top), CInt(_ClientBounds.Width), CInt(_ClientBounds.Height))
        g.SetClip(_ClientBounds)
        With _ClientBounds
            'Drucke Überschrift
            If iCurrentPage = 1 Then
                tmpPointF.Y = tmpPointF.Y + iLineSpace		' Upper top
                ' The title uses the same rule as Draw_Stueckliste_v411: the product name, then
                ' the resource text without "DETAN", trimmed and upper-cased.
                Dim strTitle As String = _
                [Global].ProductName() & " - " & My.Resources.frmResult_Application_ProductName.ToString.Replace("DETAN", "").Trim.ToUpper()
                text.Draw(strTitle, g, mainTitleFont, myBrush, tmpPointF.X, tmpPointF.Y)

                tmpPointF.Y = tmpPointF.Y + sizeF.Height
                Dim caption As String
                ' The subtitle appends the first result string after " | ", so arlResultStrings
                ' must hold at least one entry.
                caption = My.Resources.frmListing_Caption_CurrPos_Konfig & " | " & arlResultStrings(0)
                text.Draw(caption, g, subTitleFont, myBrush, tmpPointF.X, tmpPointF.Y)

                'Veröffentlichung des Titels **********************************
                Me._Title = strTitle
                ' Title and Subtitle are therefore only filled once page 1 of this report has been
                ' drawn.
                Me._Subtitle = caption
                '*************************************************************

                'Einsetzen des Logos
                g.DrawImage(My.Resources.DALNONO_logo, _ClientBounds.X + 120, _ClientBounds.Y, 32, 20)

				' The logo sits 120 mm right of the client X at the top edge, 32 by 20 mm. The
				' text moves down two lines before the four disclaimer lines.
				tmpPointF.Y = tmpPointF.Y + (iLineSpace * 2)

                ' Each disclaimer line creates its own bold Arial 9 font.
                text.Draw(My.Resources.disclaimer_zeile1, g, New Font("Arial", 9, FontStyle.Bold), myBrush, tmpPointF.X, tmpPointF.Y)

                tmpPointF.Y = tmpPointF.Y + iLineSpace
                text.Draw(My.Resources.disclaimer_zeile2, g, New Font("Arial", 9, FontStyle.Bold), myBrush, tmpPointF.X, tmpPointF.Y)

                tmpPointF.Y = tmpPointF.Y + iLineSpace
                text.Draw(My.Resources.disclaimer_zeile3, g, New Font("Arial", 9, FontStyle.Bold), myBrush, tmpPointF.X, tmpPointF.Y)

                tmpPointF.Y = tmpPointF.Y + iLineSpace
                text.Draw(My.Resources.disclaimer_zeile4, g, New Font("Arial", 9, FontStyle.Bold), myBrush, tmpPointF.X, tmpPointF.Y)

                tmpPointF.Y = tmpPointF.Y + iLineSpace
                ' Kreisscheibe previews get one extra line of space above them.
                If PreviewType = enPreviewType.Konfig_Kreisscheibe Then tmpPointF.Y = tmpPointF.Y + iLineSpace


                ' The preview band starts at the current text Y, converted to whole millimetres.
                PreviewBounds.Y = tmpPointF.Y
                ' The current transform, including any landscape set-up, is kept so that the
                ' translation made for the preview can be undone afterwards.
                Dim prevTransform As System.Drawing.Drawing2D.Matrix = g.Transform
                g.TranslateTransform(PreviewBounds.Left, PreviewBounds.Top)
                Dim defPrintRes As System.Drawing.Printing.PrinterResolution = _Printer.PrintDocument.DefaultPageSettings.PrinterResolution

                ' Band heights are 50 mm for Einzelstabsystem and Zubehor and 80 mm for
                ' Kreuzverband and Kreisscheibe. The chosen preview is switched to print mode and
                ' given the printer's horizontal resolution and printContr just before
                ' DrawPreview.
                Select Case PreviewType

                    Case enPreviewType.Konfig_Einzelstabsystem
                        PreviewBounds.Height = 50

                        _ConfigPreview2D.prevMode = enPrevGraphicsMode.print
                        _ConfigPreview2D.printRes = _Printer.PrintDocument.DefaultPageSettings.PrinterResolution.X
                        _ConfigPreview2D.printContr = printContr

                        _ConfigPreview2D.DrawPreview(g, PreviewBounds)


                    Case enPreviewType.Konfig_Kreuzverband
                        PreviewBounds.Height = 80

                        _KreuzverbandPreview2D.prevMode = enPrevGraphicsMode.print
                        _KreuzverbandPreview2D.printRes = _Printer.PrintDocument.DefaultPageSettings.PrinterResolution.X
                        _KreuzverbandPreview2D.printContr = printContr

                        _KreuzverbandPreview2D.DrawPreview(g, PreviewBounds)


                    Case enPreviewType.Konfig_Kreisscheibe
                        PreviewBounds.Height = 80

                        _KreisscheibePreview2D.prevMode = enPrevGraphicsMode.print
                        _KreisscheibePreview2D.printRes = _Printer.PrintDocument.DefaultPageSettings.PrinterResolution.X
                        _KreisscheibePreview2D.printContr = printContr

                        _KreisscheibePreview2D.DrawPreview(g, PreviewBounds)


                    Case enPreviewType.Konfig_Zubehor
                        PreviewBounds.Height = 50

                        _GabelstueckPreview2D.prevMode = enPrevGraphicsMode.print
                        _GabelstueckPreview2D.printRes = _Printer.PrintDocument.DefaultPageSettings.PrinterResolution.X
                        _GabelstueckPreview2D.printContr = printContr

                        _ZubehorPreview2D.prevMode = enPrevGraphicsMode.print
                        _ZubehorPreview2D.printRes = _Printer.PrintDocument.DefaultPageSettings.PrinterResolution.X
                        _ZubehorPreview2D.printContr = printContr


                        _ZubehorPreview2D.DrawPreview(g, PreviewBounds)


                End Select
                ' The transform in effect before the preview, including whatever Drive270 set up
                ' earlier in this call, is restored here. Everything drawn after this point uses
                ' that transform.
                g.Transform = prevTransform

                ' Text resumes one line below the preview band.
                tmpPointF.Y = tmpPointF.Y + (PreviewBounds.Height + iLineSpace)

            Else
                ' Later pages carry only wrapped text, starting one line below the top.
                tmpPointF.Y = tmpPointF.Y + iLineSpace
            End If
        End With

        Dim tmpPointFOriginalY As New PointF(tmpPointF.X, tmpPointF.Y)

        Dim tmpLinesList As New List(Of String)

        ' The splitter breaks each result string into pieces that fit the client width at the font
        ' held in mySplitParams. The split mode is given as the number 2 cast to the enumeration.
        Dim mySplitter As New SellaVia.StringSplitter.cStringSplitter
        Dim mySplitParams As New SellaVia.StringSplitter.cStringSplitterParams(g, "abc", _
        _ClientBounds.Width, textFont, CType(2, SellaVia.StringSplitter.cStringSplitterParams.enSplitMode))
        Dim bShouldBeIndented As Boolean = False
        Dim bIsError As Boolean = False


        ' The full list of printable lines is rebuilt on every call, so iStartRow indexes this
        ' flattened list, not arlResultStrings.
        For Each Line As String In arlResultStrings

            ' Three leading spaces mark an indented entry. The localized error word followed by ":
            ' " marks an error line, which is split with the bold topic font because it is also
            ' printed bold.
            If Line.StartsWith("   ") Then bShouldBeIndented = True
            If Line.StartsWith(My.Resources.frmResult_cdcFehler & ": ") Then bIsError = True

            If bIsError Then
                mySplitParams.TextFont = topicTitleFont
            Else
                mySplitParams.TextFont = textFont
            End If


            ' Trim removes the indent before splitting. The indent is added back only to the first
            ' piece, because bShouldBeIndented is cleared after one piece.
            mySplitParams.TextLine = Line.Trim

            For Each LineIndented As String In mySplitter.SplitLine(mySplitParams)

                If bShouldBeIndented Then LineIndented = "   " & LineIndented
                ' Every piece of an error line carries the >>ERROR<< suffix, so the drawing loop
                ' can recognise it after wrapping.
                If bIsError Then LineIndented = LineIndented & ">>ERROR<<"

                tmpLinesList.Add(LineIndented)
                bShouldBeIndented = False

            Next

            bIsError = False
        Next

        Dim iLastRow As Integer = 0
        ' Draws from iStartRow, checking after each line whether one more line would cross the
        ' bottom edge.
        For x As Integer = iStartRow To tmpLinesList.Count - 1

            Dim Line As String = tmpLinesList(x)
            ' TrimEnd leaves the >>ERROR<< suffix at the very end for the EndsWith test below.
            Line = Line.TrimEnd()

            ' The marker line is replaced by the WinkelInfo picture: half the client width wide,
            ' centred, 50 mm high, starting one line higher. With client Left 10 and Width 190,
            ' the picture sits at X 58 (CInt of 57.5 rounds to even) and is 95 wide. Y then moves
            ' past the picture and the line counts as empty.
            If Line = ">>WinkelInfoDrawing<<" Then
                tmpPointF.Y = tmpPointF.Y - iLineSpace
                Dim MatDrawingRectangle As New Rectangle(CInt(
                CInt(_ClientBounds.Left) + CInt(_ClientBounds.Width) / 4), CInt(tmpPointF.Y),
                CInt(CInt(_ClientBounds.Width) / 2), 50)
                _KreuzverbandPreview2D.DrawWinkelInfo(g, MatDrawingRectangle)
                tmpPointF.Y = tmpPointF.Y + MatDrawingRectangle.Height
                Line = ""
            End If

            If Line.Length = 0 Then
                'einfach eine Leerzeile einfügen
            Else
                ' Index 0 is the first wrapped piece of arlResultStrings(0), which the page-1
                ' subtitle already shows. It is skipped but still goes through the page check.
                If x = 0 Then GoTo LET_SLIP_FORWARD

                'ändern der Linie oder Ausgabe der Leerzeile
                If Line.Length >= 3 AndAlso Line.Substring(0, 3).Equals("---") Then
                    ' Lines beginning with "---" print nothing and only advance one line, acting
                    ' as separators.
                    tmpPointF.Y = tmpPointF.Y + iLineSpace

                Else
                    ' Every "#" in the line, not only the first, becomes a space.
                    If Line.StartsWith("#") Then Line = Line.Replace("#", " ")

                    If Line.EndsWith(">>ERROR<<") Then
                        ' The marker is removed and the line is drawn bold in red.
                        Line = Line.Replace(">>ERROR<<", "")
                        text.Draw(Line, g, topicTitleFont, Brushes.Red, tmpPointF.X, tmpPointF.Y)
                    Else
                        text.Draw(Line, g, textFont, myBrush, tmpPointF.X, tmpPointF.Y)
                    End If

                    tmpPointF.Y = tmpPointF.Y + iLineSpace
                End If
            End If
LET_SLIP_FORWARD:
            ' Same overflow rule as the listings: stop after a line if one more would not fit,
            ' unless it was the last line.
            If tmpPointF.Y + iLineSpace > _ClientBounds.Height + _ClientBounds.Location.Y Then

                If x <> tmpLinesList.Count - 1 Then
                    bHasMorePages = True
                    iLastRow = x
                    Exit For
                End If
                bHasMorePages = False
            Else
                bHasMorePages = False
            End If
        Next

        'Übertrag der iStartRow
        If bHasMorePages Then
            iStartRow = iLastRow + 1
            iCurrentPage += 1
        Else
            ' Finishing resets paging but does not touch ptReturnAnchor.
            iStartRow = 0
            iCurrentPage = 1

		End If

        Return bHasMorePages

    End Function

    ''' <summary>
    ''' Returns Nothing when sText fits ColumnWidth at currFont, telling callers to keep their
    ''' default font. Otherwise it returns the largest regular Arial size that fits, stepping down
    ''' from 8 points. Widths are compared in g's current page unit, millimetres once a Draw method
    ''' has set it. A caption 16 mm wide in a 14 mm column is tried at 8, then 7 points, and so on.
    ''' If it is still too wide at 1 point, the next step asks for size 0, which the Font
    ''' constructor rejects.
    ''' </summary>
    Private Function FitTextToColumn(ByVal g As Graphics, ByVal currFont As Font, ByVal sText As String, _
    ByVal ColumnWidth As Integer) As Font

        'Die Breite des zu druckenden Textes festlegen
        Dim iTextwidth As Single = g.MeasureString(sText, currFont).Width
        If iTextwidth > ColumnWidth Then
            Dim flgTextFits As Boolean = False
            Dim counter As Integer = 8
            Dim newFont As New Font("Arial", counter)
            While flgTextFits = False
                If g.MeasureString(sText, newFont).Width > ColumnWidth Then
                    flgTextFits = False
                    counter -= 1
                    newFont = New Font("Arial", counter)
                Else
                    flgTextFits = True
                End If
            End While
            Return newFont
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Draws one page of the summed parts list from DataSet table "PartsListCount", laid out by the
    ''' grid's "PartsListCount" table style. Rows are sorted by count and then name, both
    ''' descending. Column widths scale with the client width, and long names in column 1 are shrunk
    ''' to fit.
    ''' </summary>
    Public Function Draw_StueckListe_Summe_Bemessung(ByVal g As Graphics, ByVal dgPositions As DataGrid, _
    ByVal ds As DataSet) As Boolean

        Dim sizeF As System.Drawing.SizeF
        Dim size As System.Drawing.SizeF

        'Messen des Textes und die Zeilenhöhe festlegen
        sizeF = g.MeasureString("ABC", mainTitleFont)
        size = g.MeasureString("ABC", textFont)
        Dim iLineSpace As Integer = CInt(size.Height * 1.25)
        Dim myBrush As New SolidBrush(Color.Black)
        Dim tmpPointF As New PointF(_ClientBounds.X, _ClientBounds.Y)
        ' Like the other StueckListe method, this listing always starts at the top of the client
        ' area.
        ptReturnAnchor.Y = _ClientBounds.Y
        If iCurrentPage = 1 Then
            tmpPointF.Y = Me.ptReturnAnchor.Y
        End If
        Dim iLastRow As Integer = 0

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        g.PageScale = 1


        If _Printer.PrintDocument.DefaultPageSettings.Landscape = True Then
            _Printer.Drive270(g)
        End If
        g.SetClip(_ClientBounds)

        '#############################
        Dim FitToRatioWidth(3) As Integer


        ' Default widths for narrow pages: count 12, name 92, material 28, length 18 mm.
        FitToRatioWidth(0) = 12
        FitToRatioWidth(1) = 92
        FitToRatioWidth(2) = 28
        FitToRatioWidth(3) = 18


        'Maximale Breite der Anzahl Spalte, Rest
        'proportional zum bisherigen Manbef Verhältnis erhöhen
        With _ClientBounds
            ' Wider pages (width times 0.62 above 92, i.e. wider than about 148 mm) scale the
            ' columns to 8, 61, 18 and 13 percent of the width, then cap them at 20, 110, 35 and
            ' 20. A width of 190 gives 15, then 116 capped to 110, then 34, then 25 capped to 20.
            If _ClientBounds.Width * 0.62 > FitToRatioWidth(1) Then

                FitToRatioWidth(0) = _
                CInt(_ClientBounds.Width * 0.08)
                FitToRatioWidth(1) = _
                CInt(_ClientBounds.Width * 0.61)
                FitToRatioWidth(2) = _
                CInt(_ClientBounds.Width * 0.18)
                FitToRatioWidth(3) = _
                CInt(_ClientBounds.Width * 0.13)

                'Maximale Breitenbegrenzung
                If FitToRatioWidth(0) > 20 Then FitToRatioWidth(0) = 20
                If FitToRatioWidth(1) > 110 Then FitToRatioWidth(1) = 110
                If FitToRatioWidth(2) > 35 Then FitToRatioWidth(2) = 35
                If FitToRatioWidth(3) > 20 Then FitToRatioWidth(3) = 20


            End If

        End With


        '#####################################

        With _ClientBounds
            'Drucke Überschrift
            If iCurrentPage = 1 Then
                Dim tmpText As String

                tmpPointF.Y = tmpPointF.Y + iLineSpace		' Upper top


                tmpText = My.Application.Info.ProductName & " - " & My.Resources.frmResult_Application_ProductName
                g.DrawString(tmpText, mainTitleFont, myBrush, tmpPointF.X, tmpPointF.Y)

                tmpPointF.Y = tmpPointF.Y + sizeF.Height
                tmpText = My.Resources.frmListing_Caption_PartsListCount
                g.DrawString(tmpText, subTitleFont, myBrush, tmpPointF.X, tmpPointF.Y)

                tmpPointF.Y = tmpPointF.Y + iLineSpace * 2.5
                g.DrawString(My.Resources.frmListing_dgPartsListCountCaption.ToUpper() & ": ", fontBereichsTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.5
            Else
                tmpPointF.Y = tmpPointF.Y + iLineSpace
            End If
        End With

        Dim tmpPointFOriginalY As New PointF(tmpPointF.X, tmpPointF.Y)

        'Suche nach der DataGrid Tableformatierung für Stückliste
        If Not dgPositions.TableStyles("PartsListCount") Is Nothing Then

            Dim strTemp As String = ""
            Dim iTemp As Integer = 0
            ' The view sorts by Anzahl and then Bezeichnung, both descending. iStartRow counts
            ' positions in this sorted order, so the data must sort the same way on every page.
            Dim myView As New DataView(ds.Tables("PartsListCount"), _
            "", "Anzahl DESC, Bezeichnung DESC", DataViewRowState.CurrentRows)

            With dgPositions.TableStyles("PartsListCount")
                For Each tmpCol As DataGridColumnStyle In .GridColumnStyles

                    tmpPointF.Y = tmpPointFOriginalY.Y

                    ' Only the caption at position 2 is fitted, to FitToRatioWidth(2); all other
                    ' captions use fontSpaltenTitel as is.
                    If iTemp = 2 Then
                        Dim tmpFont As Font = FitTextToColumn(g, fontSpaltenTitel, tmpCol.HeaderText, FitToRatioWidth(2))

                        If tmpFont Is Nothing Then
                            g.DrawString(tmpCol.HeaderText, fontSpaltenTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                        Else
                            tmpFont = New Font(tmpFont.FontFamily, tmpFont.Size, FontStyle.Bold)
                            g.DrawString(tmpCol.HeaderText, tmpFont, myBrush, tmpPointF.X, tmpPointF.Y)
                        End If
                    Else
                        g.DrawString(tmpCol.HeaderText, fontSpaltenTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                    End If
                    tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.25
                    Dim iTemp2 As Integer = 0
                    ' The whole view is walked on every page. Rows before iStartRow are counted
                    ' but neither drawn nor stepped over, so Y stays below the caption until
                    ' drawing starts.
                    For Each tmpRow As DataRowView In myView
                        If iTemp2 >= iStartRow Then

                            strTemp = ""
                            strTemp = tmpRow.Item(iTemp)
                            ' Names in column 1 wider than FitToRatioWidth(1) are shrunk the same
                            ' way FitTextToColumn does it, starting at Arial 8 and stepping down
                            ' one point until the text fits.
                            If iTemp = 1 And g.MeasureString(strTemp, fontZeile).Width > FitToRatioWidth(1) Then

                                Dim flgTextFits As Boolean = False
                                Dim counter As Integer = 8
                                Dim newFont As New Font("Arial", counter)
                                While flgTextFits = False
                                    If g.MeasureString(strTemp, newFont).Width > FitToRatioWidth(1) Then
                                        flgTextFits = False
                                        counter -= 1
                                        newFont = New Font("Arial", counter)
                                    Else
                                        flgTextFits = True
                                    End If
                                End While

                                g.DrawString(strTemp, newFont, myBrush, tmpPointF.X, tmpPointF.Y)
                            Else
                                g.DrawString(strTemp, fontZeile, myBrush, tmpPointF.X, tmpPointF.Y)
                            End If

                            tmpPointF.Y = tmpPointF.Y + iLineSpace

                        End If

                        ' The test also runs for skipped rows, but because Y has not moved for
                        ' them it cannot fire before drawing begins.
                        If tmpPointF.Y + iLineSpace > _ClientBounds.Height + _ClientBounds.Location.Y Then
                            If iTemp2 <> myView.Count - 1 Then
                                bHasMorePages = True
                                iLastRow = iTemp2
                                Exit For
                            End If
                            bHasMorePages = False
                        Else
                            bHasMorePages = False
                        End If

                        iTemp2 = iTemp2 + 1
                    Next

                    ' Steps by mapping name: Anzahl and any unlisted column use width 0,
                    ' Bezeichnung width 1, Material width 2 and Systemlaenge width 3.
                    If tmpCol.MappingName = "Anzahl" Then
                        tmpPointF.X = tmpPointF.X + FitToRatioWidth(0)
                    ElseIf tmpCol.MappingName = "Bezeichnung" Then
                        tmpPointF.X = tmpPointF.X + FitToRatioWidth(1)
                    ElseIf tmpCol.MappingName = "Material" Then
                        tmpPointF.X = tmpPointF.X + FitToRatioWidth(2)
                    ElseIf tmpCol.MappingName = "Systemlaenge" Then
                        tmpPointF.X = tmpPointF.X + FitToRatioWidth(3)
                    Else
                        tmpPointF.X = tmpPointF.X + FitToRatioWidth(0)
                    End If
                    iTemp = iTemp + 1
                Next
            End With
        End If

        'Übertrag der iStartRow

        If bHasMorePages Then
            ' Resumes after the last view position drawn, counted in the sorted order.
            iStartRow = iLastRow + 1
            iCurrentPage += 1
        Else
            iStartRow = 0
            iCurrentPage = 1

            ptReturnAnchor.Y = tmpPointF.Y

        End If

        Return bHasMorePages

    End Function

    ''' <summary>
    ''' Builds the Bemessung rows as Draw_ArtikelListe_Einzeln_Bemessung does, but without the
    ''' Position column. Rows that describe the same article are merged, and one page of the merged
    ''' table is drawn with the highest counts first.
    ''' </summary>
    Public Function Draw_ArtikelListe_Summe_Bemessung(ByVal g As Graphics, ByVal _Data As cDataList, ByVal _CalcBEM As cCalculation_Bemessung) As Boolean

        Dim Table As DataTable = New DataTable("PrintTable")
        Dim Column As DataColumn
        Dim Row As DataRow

        ' Create new Column objects for the new Table object's Columns collection.
        Dim tParameter As Type = Type.GetType("System.String")
        Dim tAnzahl As Type = Type.GetType("System.Int32")
        Dim tZahl As Type = Type.GetType("System.Double")

        ' Append the Column objects to the Table.
        Table.Columns.Add("Stueck", tAnzahl)
        Table.Columns.Add("ArtBezeichnung", tParameter)
        Table.Columns.Add("Material", tParameter)
        Table.Columns.Add("MatAusfuehrung", tParameter)
        Table.Columns.Add("KonfigTyp", tParameter)

        Table.Columns("Stueck").Caption = My.Resources.frmListing_pgrStueck
        Table.Columns("ArtBezeichnung").Caption = My.Resources.frmListing_pgrArtBezeichnung
        Table.Columns("Material").Caption = My.Resources.frmListing_pgrMaterial
        Table.Columns("MatAusfuehrung").Caption = My.Resources.frmListing_pgrMatAusfuehrung
        Table.Columns("KonfigTyp").Caption = My.Resources.frmListing_pgrKonfigTyp

        Dim strTemp As String = ""

        '############# START EINZELSTAEBE #####################################

        '--- main loop over all rows ---! BEGIN AUFLISTUNG EINZELSTÄBE BEM
        Dim iMaxPositions As Integer
        Dim CalcIndex As Integer = 0

        iMaxPositions = _Data.Count - 1
        Dim i As Integer
        For i = 0 To iMaxPositions


            'Drucken, falls ArtikelPosition der Aktuellen Konfigurationsart entspricht
            If _Data(i).PositionType <> enPositionType.Bemessung Then GoTo NextItem_DC


            ' The shared calculator is refilled and recalculated for each position before its
            ' results are read.
            With _CalcBEM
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
                .Calculation()

            End With

            ' Create a New Row.
            Row = Table.NewRow

            ' Populate the row with data.
            Row("ArtBezeichnung") = _CalcBEM.ArtikelNummer.ToString

            Row("Stueck") = _Data(i).Anzahl

            ' --- Material: grosse ART-ZUORDNUNGS TABELLE ---
            With _CalcBEM

                ' Druckstab when Nd is positive, otherwise Zugstab; the stainless thresholds
                ' compare DGew in the first branch and M_erf in the second.
                If .Nd > 0.0# Then


                    Select Case .MaterialIndex
                        Case enMaterial.Stahl
                            If .VollstabOderRohrIndex = 0 Then strTemp = My.Resources.frmResult_calcMaterial_W1_4462_460
                            If .VollstabOderRohrIndex = 1 Then strTemp = My.Resources.frmResult_calcMaterial_W1_4404_235

                        Case enMaterial.Edelstahl

                            ' Sequential checks: a diameter above 76 first matches S_520_N and is
                            ' then overwritten with S_470_N.
                            If .VollstabOderRohrIndex = 0 And .DGew > 12 Then strTemp = My.Resources.frmResult_calcMaterial_S_520_N

                            If .VollstabOderRohrIndex = 0 And .DGew > 76 Then strTemp = My.Resources.frmResult_calcMaterial_S_470_N

                            If .VollstabOderRohrIndex = 0 And .DGew <= 12 Then strTemp = My.Resources.frmResult_calcMaterial_S_355

                            If .VollstabOderRohrIndex = 1 Then strTemp = My.Resources.frmResult_calcMaterial_S_355
                    End Select

                    Row("Material") = strTemp
                    Row("KonfigTyp") = My.Resources.frmListing_pgrConfigType_Druckstab

                Else

                    Select Case .MaterialIndex
                        Case enMaterial.Stahl
                            If .VollstabOderRohrIndex = 0 Then strTemp = My.Resources.frmResult_calcMaterial_W1_4462_460
                            If .VollstabOderRohrIndex = 1 Then strTemp = My.Resources.frmResult_calcMaterial_W1_4404_235
                        Case enMaterial.Edelstahl
                            If .VollstabOderRohrIndex = 0 And .M_erf > 12 Then strTemp = My.Resources.frmResult_calcMaterial_S_520_N

                            If .VollstabOderRohrIndex = 0 And .M_erf > 76 Then strTemp = My.Resources.frmResult_calcMaterial_S_470_N

                            If .VollstabOderRohrIndex = 0 And .M_erf <= 12 Then strTemp = My.Resources.frmResult_calcMaterial_S_355

                            If .VollstabOderRohrIndex = 1 Then strTemp = My.Resources.frmResult_calcMaterial_S_355
                    End Select

                    Row("Material") = strTemp
                    Row("KonfigTyp") = My.Resources.frmListing_pgrConfigType_Zugstab
                End If

                ' If no finish matches, the material text left in strTemp becomes the finish, and
                ' that also affects which rows merge below.
                If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_poliert
                If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_ep
                If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_sp
                If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_handpoliert

                Row("MatAusfuehrung") = strTemp

            End With

            Table.Rows.Add(Row)

NextItem_DC:

        Next


        'Doppelte Einträge zusammenfassen
        Dim ResultList As New ArrayList
        Dim flgExists As Boolean = False

        ' Rows match when article number, material, finish and configuration type are all equal as
        ' strings. The first row of each group stays in ResultList, and later matches add their
        ' Stueck to it, so (5, A, ...) and (3, A, ...) with equal texts become one row of 8.
        For Each myRow As DataRow In Table.Rows
            'Prüfen ob Eintrag schon in der Liste
            For i = 0 To ResultList.Count - 1
                If CStr(myRow("ArtBezeichnung")) = CStr(DirectCast(ResultList(i), DataRow)("ArtBezeichnung")) AndAlso _
                    CStr(myRow("Material")) = CStr(DirectCast(ResultList(i), DataRow)("Material")) AndAlso _
                    CStr(myRow("MatAusfuehrung")) = CStr(DirectCast(ResultList(i), DataRow)("MatAusfuehrung")) AndAlso _
                    CStr(myRow("KonfigTyp")) = CStr(DirectCast(ResultList(i), DataRow)("KonfigTyp")) Then
                    Dim ResultRow As DataRow = DirectCast(ResultList(i), DataRow)
                    ' This updates a row of Table itself, because ResultList holds references to
                    ' Table's rows.
                    ResultRow("Stueck") = CInt(ResultRow("Stueck")) + CInt(myRow("Stueck"))
                    flgExists = True

                    Exit For
                End If
            Next

            If flgExists = False Then
                ResultList.Add(myRow)
            End If

            flgExists = False
        Next

        Dim TableResult As DataTable = New DataTable("PartsCount")

        ' Clone copies only the columns and captions, replacing the empty table created just
        ' above. The merged values are copied in before Table.Reset clears the rows they are read
        ' from.
        TableResult = Table.Clone

        For i = 0 To ResultList.Count - 1
            Row = TableResult.NewRow
            Row("Stueck") = DirectCast(ResultList(i), DataRow)("Stueck")
            Row("ArtBezeichnung") = DirectCast(ResultList(i), DataRow)("ArtBezeichnung")
            Row("Material") = DirectCast(ResultList(i), DataRow)("Material")
            Row("MatAusfuehrung") = DirectCast(ResultList(i), DataRow)("MatAusfuehrung")
            Row("KonfigTyp") = DirectCast(ResultList(i), DataRow)("KonfigTyp")
            TableResult.Rows.Add(Row)
        Next


        ' Reset empties Table, which is then replaced by a copy of the merged table, so the
        ' drawing code below reads only merged rows.
        Table.Reset()
        Table = CType(TableResult.Copy, DataTable)

        '--- Ausgabe auf Ausdruck ------------------------------------

        Dim sizeF As System.Drawing.SizeF
        Dim size As System.Drawing.SizeF

        'Messen des Textes und die Zeilenhöhe festlegen
        sizeF = g.MeasureString("ABC", mainTitleFont)
        size = g.MeasureString("ABC", textFont)
        Dim iLineSpace As Integer = CInt(size.Height * 1.25)
        Dim myBrush As New SolidBrush(Color.Black)
        Dim tmpPointF As New PointF(_ClientBounds.X, _ClientBounds.Y)
        ' This listing continues at the anchor left by the listing finished before it.
        If iCurrentPage = 1 Then
            tmpPointF.Y = Me.ptReturnAnchor.Y
        End If
        Dim iLastRow As Integer = 0

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        g.PageScale = 1

        If _Printer.PrintDocument.DefaultPageSettings.Landscape = True Then
            _Printer.Drive270(g)
        End If
        g.SetClip(_ClientBounds)
        With _ClientBounds
            'Drucke Überschrift
            If iCurrentPage = 1 Then
                ' Only the section caption is printed here; there is no title block.
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 2.5
                g.DrawString(My.Resources.frmListing_pgrCaption_PartsListCount_BEM.ToUpper() & ": ", fontBereichsTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.5
            Else
                tmpPointF.Y = tmpPointF.Y + iLineSpace
            End If
        End With

        Dim tmpPointFOriginalY As New PointF(tmpPointF.X, tmpPointF.Y)

        'Textvariablen
        strTemp = ""
        Dim iTemp As Integer = 0

        ' Display the data.
        Dim View As DataView = New DataView(Table, "", "Stueck DESC, ArtBezeichnung DESC", DataViewRowState.CurrentRows)
        ' The view sorts by Stueck and then ArtBezeichnung, both descending. iStartRow and
        ' iLastRow count positions in this order, and the rows are read through the view, not the
        ' table.
        For Each column In Table.Columns
            tmpPointF.Y = tmpPointFOriginalY.Y
            g.DrawString(column.Caption, fontSpaltenTitel, myBrush, tmpPointF.X, tmpPointF.Y)
            tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.25
            Dim iTemp2 As Integer = 0
            ' Rows before iStartRow are counted in iTemp2 but not drawn.
            For Each rowview As DataRowView In View
                If iTemp2 >= iStartRow Then

                    strTemp = ""
                    strTemp = rowview.Item(iTemp)
                    g.DrawString(strTemp, fontZeile, myBrush, tmpPointF.X, tmpPointF.Y)


                    tmpPointF.Y = tmpPointF.Y + iLineSpace

                End If

                If tmpPointF.Y + iLineSpace > _ClientBounds.Height + _ClientBounds.Location.Y Then
                    If iTemp2 <> View.Count - 1 Then
                        bHasMorePages = True
                        iLastRow = iTemp2
                        Exit For
                    End If
                    bHasMorePages = False
                Else
                    bHasMorePages = False
                End If

                iTemp2 = iTemp2 + 1
            Next

            ' Spacing puts the columns Stueck, ArtBezeichnung, Material, MatAusfuehrung and
            ' KonfigTyp at 0, 14, 72, 95 and 123 mm from the client X.
            If column.ColumnName = "ArtBezeichnung" Then
                tmpPointF.X = tmpPointF.X + 58
            ElseIf column.ColumnName = "Material" Then
                tmpPointF.X = tmpPointF.X + 23
            ElseIf column.ColumnName = "MatAusfuehrung" Then
                tmpPointF.X = tmpPointF.X + 28
            Else
                tmpPointF.X = tmpPointF.X + 14
            End If
            iTemp = iTemp + 1
        Next
        'Übertrag der iStartRow
        If bHasMorePages Then
            ' The next page resumes one view position after the last row drawn.
            iStartRow = iLastRow + 1
            iCurrentPage += 1
        Else
            iStartRow = 0
            iCurrentPage = 1

            ptReturnAnchor.Y = tmpPointF.Y
        End If

        Return bHasMorePages


    End Function

    ''' <summary>
    ''' Collects article counts for every Konfiguration position, using the same material and finish
    ''' rules as Draw_ArtikelListe_Einzeln_Konfiguration_bcp_v400 but without the Position and
    ''' KonfigTyp columns. Rows with equal article, material, finish and diameter are merged, and
    ''' one page is drawn sorted by count.
    ''' </summary>
    Public Function Draw_ArtikelListe_Summe_Konfiguration(ByVal g As Graphics, ByVal _Data As cDataList, ByVal _CalcDC As cCalculation_DetanKonfig) As Boolean

        Dim Table As DataTable = New DataTable("PrintTable")
        Dim Column As DataColumn
        Dim Row As DataRow

        ' Create new Column objects for the new Table object's Columns collection.
        Dim tParameter As Type = Type.GetType("System.String")
        Dim tAnzahl As Type = Type.GetType("System.Int32")
        Dim tZahl As Type = Type.GetType("System.Double")

        ' Append the Column objects to the Table.
        Table.Columns.Add("Stueck", tAnzahl)
        Table.Columns.Add("ArtBezeichnung", tParameter)
        Table.Columns.Add("Material", tParameter)
        Table.Columns.Add("MatAusfuehrung", tParameter)
        Table.Columns.Add("Stab", tZahl)

        Table.Columns("Stueck").Caption = My.Resources.frmListing_pgrStueck
        Table.Columns("ArtBezeichnung").Caption = My.Resources.frmListing_pgrArtBezeichnung
        Table.Columns("Material").Caption = My.Resources.frmListing_pgrMaterial
        Table.Columns("MatAusfuehrung").Caption = My.Resources.frmListing_pgrMatAusfuehrung
        Table.Columns("Stab").Caption = My.Resources.frmListing_pgrStab

        Dim strTemp As String = ""

        '--- main loop over all rows ---    ' BEGIN AUFLISTUNG KREUZVERBÄNDE
        Dim iMaxPositions As Integer
        Dim CalcIndex As Integer = 0
        Dim arlManbefArtikel As ArrayList = New ArrayList
        Dim arlManbefMenge As ArrayList = New ArrayList

        iMaxPositions = _Data.Count - 1
        Dim i As Integer
        For i = 0 To iMaxPositions


            'Drucken, falls ArtikelPosition der Aktuellen Konfigurationsart entspricht
            If _Data(i).PositionType <> enPositionType.Konfiguration Then GoTo NextItem_DC

            ' The per-position tally starts empty for each position.
            arlManbefArtikel.Clear()
            arlManbefMenge.Clear()
            _Data(i).CloneTo(_CalcDC.PositionData)
            _CalcDC.Calculation()

            Dim flgBestandsCheck As Boolean = False
            ' Counts how often each article number occurs for this position, keeping first-seen
            ' order.
            For n As Integer = 0 To _CalcDC.arlArtikelNummer.Count - 1
                For y As Integer = 0 To arlManbefArtikel.Count - 1
                    If CStr(_CalcDC.arlArtikelNummer(n)) = CStr(arlManbefArtikel(y)) Then
                        arlManbefMenge(y) = CInt(arlManbefMenge(y)) + 1
                        flgBestandsCheck = True
                        Exit For
                    End If
                Next
                If flgBestandsCheck = False Then
                    arlManbefArtikel.Add(_CalcDC.arlArtikelNummer(n))
                    arlManbefMenge.Add(1)
                End If
                flgBestandsCheck = False
            Next

            '--- main loop over all rows ---


            For X As Integer = 0 To arlManbefArtikel.Count - 1

                ' Create a New Row.
                Row = Table.NewRow

                ' Populate the row with data.
                Row("ArtBezeichnung") = CStr(arlManbefArtikel(X))
                ' Pieces per unit times the position's Anzahl; merging below then adds these
                ' totals across positions.
                Row("Stueck") = CInt(arlManbefMenge(X)) * _Data(i).Anzahl

                With _Data(i).DetanConfig.Einzelstabsystem
                    ' --- Fill Material column ---
                    ' --- Material: grosse ART-ZUORDNUNGS TABELLE ---

                    If .Material = enMaterial.Stahl Then

                        ' Grade by configuration type, with the "0815" prefix and the 12 and 76
                        ' diameter thresholds applied as in the _bcp_v400 method.
                        Select Case _Data(i).DetanConfig.ConfigType

                            Case enDetanConfigType.MuffenStab

                                If CStr(arlManbefArtikel(X)).Substring(0, 4) = "0815" Then
                                    strTemp = My.Resources.frmResult_calcMaterial_S_355
                                Else
                                    If .StabDurchmesser > 76 Then
                                        strTemp = My.Resources.frmResult_calcMaterial_S_470_N

                                    ElseIf .StabDurchmesser > 12 Then
                                        strTemp = My.Resources.frmResult_calcMaterial_S_520_N
                                    Else
                                        strTemp = My.Resources.frmResult_calcMaterial_S_355
                                    End If
                                End If

                            Case enDetanConfigType.Kreuzverband

                                If CStr(arlManbefArtikel(X)).Substring(0, 4) = "0815" Then
                                    strTemp = My.Resources.frmResult_calcMaterial_S_355
                                Else
                                    If .StabDurchmesser > 76 Then
                                        strTemp = My.Resources.frmResult_calcMaterial_S_470_N
                                    ElseIf .StabDurchmesser > 12 Then
                                        strTemp = My.Resources.frmResult_calcMaterial_S_520_N
                                    Else
                                        strTemp = My.Resources.frmResult_calcMaterial_S_355
                                    End If
                                End If

                            Case enDetanConfigType.Kreisscheibe
                                strTemp = My.Resources.frmResult_calcMaterial_S_355

                            Case enDetanConfigType.Gabelstueck
                                If .StabDurchmesser > 12 Then
                                    strTemp = My.Resources.frmListing_cdcMaterial_Stahl_GS20Mn5v
                                Else
                                    strTemp = My.Resources.frmListing_cdcMaterial_Stahl_S355J2G3
                                End If
                        End Select
                    End If
                    ' Duplexstahl and Edelstahl override the steel grade with one fixed text each.
                    If .Material = enMaterial.Duplexstahl Then strTemp = My.Resources.frmListing_cdcMaterial_Duplexstahl
                    If .Material = enMaterial.Edelstahl Then strTemp = My.Resources.frmListing_cdcMaterial_Edelstahl

                    Row("Material") = strTemp

                    If .Material = enMaterial.Stahl Then

                        ' Steel finish: feuerverzinkt for "0815" articles and for every
                        ' Kreisscheibe and Gabelstueck row; other articles follow walzblank or
                        ' feuerverzinkt. The polished finishes checked next override this.
                        Select Case _Data(i).DetanConfig.ConfigType

                            Case enDetanConfigType.MuffenStab

                                If CStr(arlManbefArtikel(X)).Substring(0, 4) = "0815" Then
                                    strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                                Else
                                    If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                                    If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                                End If

                            Case enDetanConfigType.Kreuzverband

                                If CStr(arlManbefArtikel(X)).Substring(0, 4) = "0815" Then
                                    strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                                Else
                                    If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                                    If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                                End If

                            Case enDetanConfigType.Kreisscheibe
                                strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt

                            Case enDetanConfigType.Gabelstueck
                                strTemp = My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                        End Select
                    End If

                    If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_poliert
                    If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_handpoliert
                    If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_ep
                    If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then strTemp = My.Resources.frmResult_cdcMatAusfuehrung_sp

                    Row("MatAusfuehrung") = strTemp

                    Row("Stab") = .StabDurchmesser
                End With

                ' Add the Row to the DataRowCollection.
                Table.Rows.Add(Row)
            Next


NextItem_DC:
        Next

        '-----------------------------------------------------------------------------

        'Doppelte Einträge zusammenfassen
        Dim ResultList As New ArrayList
        Dim flgExists As Boolean = False

        For Each myRow As DataRow In Table.Rows
            'Prüfen ob Eintrag schon in der Liste
            For i = 0 To ResultList.Count - 1
                ' The diameter is compared as Double, so 20 and 20.0 match; the three text fields
                ' must match exactly.
                If CStr(myRow("ArtBezeichnung")) = CStr(DirectCast(ResultList(i), DataRow)("ArtBezeichnung")) AndAlso _
                    CStr(myRow("Material")) = CStr(DirectCast(ResultList(i), DataRow)("Material")) AndAlso _
                    CStr(myRow("MatAusfuehrung")) = CStr(DirectCast(ResultList(i), DataRow)("MatAusfuehrung")) AndAlso _
                    CDbl(myRow("Stab")) = CDbl(DirectCast(ResultList(i), DataRow)("Stab")) Then
                    Dim ResultRow As DataRow = DirectCast(ResultList(i), DataRow)
                    ResultRow("Stueck") = CInt(ResultRow("Stueck")) + CInt(myRow("Stueck"))
                    flgExists = True

                    Exit For
                End If
            Next

            If flgExists = False Then
                ResultList.Add(myRow)
            End If

            flgExists = False
        Next

        Dim TableResult As DataTable = New DataTable("PartsCount")

        TableResult = Table.Clone

        For i = 0 To ResultList.Count - 1
            Row = TableResult.NewRow
            Row("Stueck") = DirectCast(ResultList(i), DataRow)("Stueck")
            Row("ArtBezeichnung") = DirectCast(ResultList(i), DataRow)("ArtBezeichnung")
            Row("Material") = DirectCast(ResultList(i), DataRow)("Material")
            Row("MatAusfuehrung") = DirectCast(ResultList(i), DataRow)("MatAusfuehrung")
            Row("Stab") = DirectCast(ResultList(i), DataRow)("Stab")
            TableResult.Rows.Add(Row)
        Next


        ' Table is emptied only after the merged rows have been copied into TableResult.
        Table.Reset()
        Table = CType(TableResult.Copy, DataTable)

        '-----------------------------------------------------------------------------

        Dim sizeF As System.Drawing.SizeF
        Dim size As System.Drawing.SizeF

        'Messen des Textes und die Zeilenhöhe festlegen
        sizeF = g.MeasureString("ABC", mainTitleFont)
        size = g.MeasureString("ABC", textFont)
        Dim iLineSpace As Integer = CInt(size.Height * 1.25)
        Dim myBrush As New SolidBrush(Color.Black)
        Dim tmpPointF As New PointF(_ClientBounds.X, _ClientBounds.Y)
        If iCurrentPage = 1 Then
            tmpPointF.Y = Me.ptReturnAnchor.Y
        End If
        Dim iLastRow As Integer = 0

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        g.PageScale = 1

        If _Printer.PrintDocument.DefaultPageSettings.Landscape = True Then
            _Printer.Drive270(g)
        End If
        g.SetClip(_ClientBounds)
        With _ClientBounds
            'Drucke Überschrift
            If iCurrentPage = 1 Then
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 2.5
                g.DrawString(My.Resources.frmListing_pgrCaption_PartsListCount_DC.ToUpper() & ": ", fontBereichsTitel, myBrush, tmpPointF.X, tmpPointF.Y)
                tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.5
            Else
                tmpPointF.Y = tmpPointF.Y + iLineSpace
            End If
        End With

        Dim tmpPointFOriginalY As New PointF(tmpPointF.X, tmpPointF.Y)

        'Textvariablen
        strTemp = ""
        Dim iTemp As Integer = 0
        ' Caption width budgets by column position: Stueck 14, ArtBezeichnung 58, Material 14,
        ' MatAusfuehrung 23, Stab 28.
        Dim iColumnSize() As Integer = {14, 58, 14, 23, 28, 14, 14}

        ' Display the data.
        Dim View As DataView = New DataView(Table, "", "Stueck DESC, ArtBezeichnung DESC", DataViewRowState.CurrentRows)
        For Each column In Table.Columns
            tmpPointF.Y = tmpPointFOriginalY.Y

            'Ermitteln der max. Textbreite zum Druck, oder Angabe des Tabellen-
            'Default Fonts, falls nocht überschritten.
            Dim tmpFont As Font = FitTextToColumn(g, fontSpaltenTitel, column.Caption, iColumnSize(iTemp))
            ' Nothing means the caption fits at the default column font; otherwise the shrunken
            ' size is drawn in bold.
            If tmpFont Is Nothing Then
                g.DrawString(column.Caption, fontSpaltenTitel, myBrush, tmpPointF.X, tmpPointF.Y)
            Else
                tmpFont = New Font(tmpFont.FontFamily, tmpFont.Size, FontStyle.Bold)
                g.DrawString(column.Caption, tmpFont, myBrush, tmpPointF.X, tmpPointF.Y)
            End If
            tmpPointF.Y = tmpPointF.Y + iLineSpace * 1.25
            Dim iTemp2 As Integer = 0
            ' The sorted view is walked from its first row on every page; drawing starts only at
            ' iStartRow.
            For Each rowview As DataRowView In View
                If iTemp2 >= iStartRow Then

                    strTemp = ""
                    strTemp = rowview.Item(iTemp)
                    g.DrawString(strTemp, fontZeile, myBrush, tmpPointF.X, tmpPointF.Y)


                    tmpPointF.Y = tmpPointF.Y + iLineSpace

                End If

                If tmpPointF.Y + iLineSpace > _ClientBounds.Height + _ClientBounds.Location.Y Then
                    If iTemp2 <> View.Count - 1 Then
                        bHasMorePages = True
                        iLastRow = iTemp2
                        Exit For
                    End If
                    bHasMorePages = False
                Else
                    bHasMorePages = False
                End If

                iTemp2 = iTemp2 + 1
            Next

            ' Spacing puts Stueck, ArtBezeichnung, Material, MatAusfuehrung and Stab at 0, 14, 72,
            ' 95 and 123 mm from the client X.
            If column.ColumnName = "ArtBezeichnung" Then
                tmpPointF.X = tmpPointF.X + 58
            ElseIf column.ColumnName = "Material" Then
                tmpPointF.X = tmpPointF.X + 23
            ElseIf column.ColumnName = "MatAusfuehrung" Then
                tmpPointF.X = tmpPointF.X + 28
            Else
                tmpPointF.X = tmpPointF.X + 14
            End If
            iTemp = iTemp + 1
        Next
        'Übertrag der iStartRow
        If bHasMorePages Then
            iStartRow = iLastRow + 1
            iCurrentPage += 1
        Else
            ' Finished: paging resets and the end Y becomes the anchor for a following listing on
            ' this page.
            iStartRow = 0
            iCurrentPage = 1

            ptReturnAnchor.Y = tmpPointF.Y
        End If

        Return bHasMorePages

    End Function

End Class
