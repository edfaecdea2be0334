' Renders printed pages for a project. Print is called once per page with the page event
' arguments, draws the shared page frame, works out the printable rectangle from it and then hands
' the page to one of three routines chosen by PrintGroup. Two of those routines pass the drawing
' to result page objects for the active position. The parts-list routine builds its own table from
' the data list by parsing each position's configuration entries into keyed row cells. Paging
' state lives in instance fields (the frame's current page, the index and position name of the
' last printed row, the last row brush), so the pages of a job must be printed in order by the
' same instance. When a page reports no further pages, Print resets that state so the next job
' starts again from the first row.
Imports System.Drawing.Printing

''' <summary>
''' Its fields carry paging state from one Print call to the next, so one instance serves all pages
''' of a job in sequence.
''' </summary>
Public Class cPrinting

    ' *****************************************************
    ' *****************************************************
    ' *****  Printing of Bemessung and Konfiguration  *****
    ' *****************************************************
    ' *****************************************************

#Region "Constructor / Public Properties"
    ''' <summary>
    ''' Maps row keys to localized column titles, and maps the code values of Ausfuehrung and
    ''' Elementtyp to display text; SetClassStrings fills it once.
    ''' </summary>
    Private htClassStrings As New Hashtable
    ''' <summary>
    ''' Shared language object; only its NationalLanguage is read here, to choose the label of the
    ''' diameter column.
    ''' </summary>
    Private WithEvents _Language As meldeFen.cLanguage = meldeFen.cLanguage.Obj

    ''' <summary>
    ''' Project data source; it supplies the positions, file name, project remark and current
    ''' element used while printing.
    ''' </summary>
    Private _Data As cDataList
    Public Property Calculation As cCalculation_Bemessung
    Public Property Calculation_DetanConfig As cCalculation_DetanKonfig
    Public Property PageResult_Bemessung As cPageResult_Bemessung
    Public Property PageResult_Listing As cPageResult_Listing

    ''' <summary>
    ''' Passed to the configuration page drawer when the active configuration position is printed;
    ''' nothing in this class fills it.
    ''' </summary>
    Public arlResultStrings As New ArrayList()

    ''' <summary>
    ''' VB field initializers run before this body, so pageFrame already exists when it receives the
    ''' project data. SetClassStrings must run here so the title lookups are ready before any page
    ''' is printed.
    ''' </summary>
    Public Sub New(data As cDataList, calcBemessung As cCalculation_Bemessung, calcDetanKonfig As cCalculation_DetanKonfig)
        _Data = data
        _Calculation = calcBemessung
        _Calculation_DetanConfig = calcDetanKonfig
        pageFrame.ProjektDaten = _Data.Project
        SetClassStrings()
    End Sub

    ''' <summary>
    ''' Hashtable.Add throws on an existing key, so this runs only once per instance, from the
    ''' constructor. The keys match those produced by GetArtikelStueckliste, and the code keys (WB,
    ''' FV, P, EP, HP, SP, Xylan, KS, ZU, PET, STAB, ROHR) are looked up when a row's Ausfuehrung or
    ''' Elementtyp is printed.
    ''' </summary>
    Private Sub SetClassStrings()
        htClassStrings.Add("Position", My.Resources.frmListing_lblPosition)
        htClassStrings.Add("ArtNum", My.Resources.frmListing_pgrArtNummer)
        htClassStrings.Add("Stabsystem", My.Resources.frmListing_dcStabsystem)
        ' For Bulgarian the fork/rod column title uses Diam. in place of the diameter sign.
        If _Language.NationalLanguage = meldeFen.cLanguage.eLanguage.Bulgarian Then
            htClassStrings.Add("Gabel", My.Resources.frmResult_calcGabel & " / " & My.Resources.frmListing_lblStab & " Diam. [mm]")
        Else
            htClassStrings.Add("Gabel", My.Resources.frmResult_calcGabel & " / " & My.Resources.frmListing_lblStab & " Ø [mm]")
        End If

        htClassStrings.Add("Stab", My.Resources.frmListing_lblStab)
        htClassStrings.Add("Elementtyp", My.Resources.frmListing_pgrKonfigTyp)
        htClassStrings.Add("Rohr_DT", My.Resources.frmListing_lblRohr & " D / t [mm]")
        htClassStrings.Add("SysLaenge", My.Resources.frmResult_cdcSysLaenge & " [mm]")
        htClassStrings.Add("Stueckzahl", My.Resources.frmListing_pgrStueck)

        htClassStrings.Add("DetailString", My.Resources.frmListing_pgrArtBezeichnung)
        htClassStrings.Add("Bemerkung", My.Resources.frmListing_pgrBemerkung)

        htClassStrings.Add("ZU", My.Resources.frmListing_dcZubehorteil)
        htClassStrings.Add("Pretension", My.Resources.frmListing_Vorspannung)

        htClassStrings.Add("Ausfuehrung", My.Resources.frmResult_cdcMaterialAusfuehrung)
        htClassStrings.Add("WB", My.Resources.frmInput_Manuell_cboMatAusfuehrung_walzblank)
        htClassStrings.Add("FV", My.Resources.frmInput_Manuell_cboMatAusfuehrung_feuerverzinkt)
        htClassStrings.Add("P", My.Resources.frmInput_Manuell_cboMatAusfuehrung_poliert)

        htClassStrings.Add("KS", My.Resources.frmInput_Manuell_cboKreuzVerbindung_Kreisscheibe)
        htClassStrings.Add("Kundenpraegung", My.Resources.frmListing_lblKdnPraegung)

        htClassStrings.Add("EP", My.Resources.frmInput_Manuell_cboMatAusfuehrung_ep)
        htClassStrings.Add("HP", My.Resources.frmInput_Manuell_cboMatAusfuehrung_hp)
        htClassStrings.Add("SP", My.Resources.frmInput_Manuell_cboMatAusfuehrung_sp)
        htClassStrings.Add("Xylan", My.Resources.frmInput_Manuell_cboMatAusfuehrung_xy)

        htClassStrings.Add("PET", My.Resources.frmResult_PET)
        htClassStrings.Add("STAB", My.Resources.frmResult_STAB)
        htClassStrings.Add("ROHR", My.Resources.frmResult_ROHR)

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Chooses the routine that Print dispatches to; it defaults to the active dimensioning
    ''' position.
    ''' </summary>
    Public Property PrintGroup As enPrintGroup = enPrintGroup.AktivePosition_Bemessung
    ''' <summary>
    ''' Print clears the Done flag of every topic after the last page of each job; nothing else in
    ''' this class reads the list.
    ''' </summary>
    Public PrintTopics As New List(Of cPrintTopic)

    Public Enum enPrintGroup
        AktivePosition_Bemessung
        AktivePosition_Konfig
        Stueckliste
        ''' <summary>
        ''' No case in Print handles None, so only the page frame is drawn and the job ends after
        ''' one page.
        ''' </summary>
        None
    End Enum

    ''' <summary>
    ''' A print topic of either type with selected and done flags; new topics start selected and not
    ''' done.
    ''' </summary>
    Public Class cPrintTopic

        ' Properties
        Public Enum enPrintTopicType
            Bemessung
            Konfiguration
        End Enum
        Private _TopicType As enPrintTopicType = enPrintTopicType.Bemessung
        ReadOnly Property TopicType() As enPrintTopicType
            Get
                Return _TopicType
            End Get
        End Property

        Private _Selected As Boolean = False
        Public Property Selected() As Boolean
            Get
                Return _Selected
            End Get
            Set(value As Boolean)
                _Selected = value
            End Set
        End Property

        Private _Done As Boolean = False
        Public Property Done() As Boolean
            Get
                Return _Done
            End Get
            Set(value As Boolean)
                _Done = value
            End Set
        End Property

        ' Constructor
        Sub New(myTopicType As enPrintTopicType)
            _TopicType = myTopicType
            _Selected = True
        End Sub

    End Class

#End Region

#Region "Methods"

#Region "Subroutines for Printing"

    ' Printing of active positions (also with lists)
    Private Sub Print_AktivePosition_Bemessung(ev As PrintPageEventArgs)
        ' The whole result is drawn as page 1 and HasMorePages is forced off, so this group always
        ' prints a single page.
        _PageResult_Bemessung.Draw(ev.Graphics, 1)
        ' Print draws the frame before this routine runs, so the total set here is what the frame
        ' sees on later draws.
        pageFrame.PageFrameEventArgs.TotalPages = 1
        ev.HasMorePages = False
    End Sub

    Private Sub Print_AktivePosition_Konfig(ev As PrintPageEventArgs)
        Dim g As Graphics = ev.Graphics
        ' Only the configuration drawer gets millimetre units; the parts-list routine keeps the
        ' default unit of the printer graphics.
        g.PageUnit = GraphicsUnit.Millimeter
        ' The drawer's return value decides paging; TotalPages is reported as 2 whenever more
        ' pages follow, and as 1 otherwise.
        ev.HasMorePages = _PageResult_Listing.Draw_AktuellePosition_Konfiguration(g, arlResultStrings)
        If ev.HasMorePages Then
            pageFrame.PageFrameEventArgs.TotalPages = 2
        Else
            pageFrame.PageFrameEventArgs.TotalPages = 1
        End If
    End Sub

    ' *** Auswertung ***
    Private Function Draw_Desc_Text(g As Graphics, font As Font, brush As Brush, x As Single, y As Single) As Boolean

        ' Builds a one-line legend that pairs each set abbreviation used in article strings with
        ' its localized name, and draws it without wrapping at the given point.
        Dim strDesc As String = "* GS: " & My.Resources.frmInput_Manuell_AnschlussSet &
            ", MO: " & My.Resources.frmInput_Manuell_MuffenSet &
            ", MS: " & My.Resources.frmInput_Manuell_MuffenSet_MitSegel &
            ", MV: " & My.Resources.frmInput_Manuell_MuffenSet_Vorspannmuffe &
            ", KS: " & My.Resources.frmInput_Manuell_radKreisscheibe &
            ", KRZ: " & My.Resources.frmInput_Manuell_KreuzMuffenSet &
            ", ZU: " & My.Resources.frmInput_Manuell_radZubehor


        ' Draw string
        g.DrawString(strDesc, font, brush, x, y)

    End Function

    ' *** Auswertung, aber nur Detan Elemente ****
    Private Sub Print_Stueckliste(ev As PrintPageEventArgs)

        ' Draws one page of the parts list: a header block (title, subtitle, disclaimer, logo,
        ' project remark and legend), then a table header, then rows that start after
        ' LastPrintedItemIndex and continue until the next row would cross the bottom margin. The
        ' header block is redrawn on every page because each call starts again at yMainPos.
        Dim font As Font = New Font("Arial", 9)
        Dim symbolPen As New Pen((Color.FromArgb(180, 180, 180)))

        ' Get Graphics object
        Dim g As Graphics = ev.Graphics

        ' Heights of a sample string set the line spacing: SizeTitle gives the gaps between header
        ' blocks and SizeText gives the row heights.
        Dim SizeTitle As SizeF = g.MeasureString("ABC", topicTitleFont)
        Dim SizeText As SizeF = g.MeasureString("ABC", font)

        ' Print sets yMainPos to clientMarginBounds.Y just before it calls this routine.
        Dim yPos As Single = yMainPos
        Dim lineOffset As Single = 0
        Dim sElement As String = String.Empty

        Dim cellWidth As Single = 0
        Dim cellHeight As Single = 0

        Dim lvSource As New ListView
        Dim picChart As New PictureBox

        ' This call comes before Title and Subtitle are read from the listing page object.
        _PageResult_Listing.Draw_Stueckliste_v411(_Data)

        Dim strTitle As String = _PageResult_Listing.Title
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.DrawString(strTitle, mainTitleFont, Brushes.Black, clientMarginBounds.X, clientMarginBounds.Y)
        g.SmoothingMode = Drawing2D.SmoothingMode.Default

        Dim strSubTitle As String = _PageResult_Listing.Subtitle
        ' The subtitle sits 1.3 title-line heights below the title.
        g.DrawString(strSubTitle, subTitleFont, Brushes.Black, clientMarginBounds.X, clientMarginBounds.Y + 1.3 * SizeTitle.Height)

        '----- Drawing Disclaimer for every page -----
        yPos += 3.6 * SizeText.Height

        ' yPos has already skipped 3.6 text heights to clear the title and subtitle; each of the
        ' four disclaimer lines then moves down by a fixed 11 units.
        Dim disclaimerFont As New Font("Arial", 7, FontStyle.Bold)
        g.DrawString(My.Resources.disclaimer_zeile1, disclaimerFont, Brushes.Black, clientMarginBounds.X, yPos)
        yPos += 11

        g.DrawString(My.Resources.disclaimer_zeile2, disclaimerFont, Brushes.Black, clientMarginBounds.X, yPos)
        yPos += 11

        g.DrawString(My.Resources.disclaimer_zeile3, disclaimerFont, Brushes.Black, clientMarginBounds.X, yPos)
        yPos += 11

        g.DrawString(My.Resources.disclaimer_zeile4, disclaimerFont, Brushes.Black, clientMarginBounds.X, yPos)
        yPos += 11

        '----- Drawing DALNONO Logo for every page -----
        g.DrawImage(My.Resources.DALNONO_logo, clientMarginBounds.X + 870, clientMarginBounds.Y, 100, 60)
        ' The logo sits 870 units right of the left margin at 100 by 60 units and does not move
        ' yPos; this step only adds one title-line gap.
        yPos += 1 * SizeTitle.Height

        '----- Drawing PrjRemark for every page -----
        If _Data.PrjRemark.Length > 0 Then
            ' The project remark line uses the localized Bemerkung title and takes vertical space
            ' only when the remark is not empty.
            g.DrawString(htClassStrings("Bemerkung") & ": " & _Data.PrjRemark, disclaimerFont, Brushes.DarkGreen, clientMarginBounds.X, yPos)
            yPos += 1 * SizeTitle.Height
        End If
        disclaimerFont.Dispose()

        '----- Drawing Desc_text for every page -----
        Dim descFont As New Font("Arial", 7)
        ' The legend is drawn below the remark, and its return value is ignored.
        Draw_Desc_Text(g, descFont, Brushes.DarkBlue, clientMarginBounds.X, yPos)
        descFont.Dispose()
        yPos += 1 * SizeTitle.Height

        ' *** Auswertung ****
        ' Print only Stäbe und Zubehörteile
        ' Print filtered Artikelstückliste with items measurements
        Dim arlListing As List(Of List(Of DictionaryEntry)) = GetArtikelStueckliste(GetArtikelStueckliste_short())

        ' Check for items
        If arlListing.Count = 0 Then
            ' No row survived the filtering, so resources are released and the page shows only the
            ' header block; HasMorePages is not set, so the job ends here.
            font.Dispose()
            symbolPen.Dispose()
            lvSource.Dispose()
            picChart.Dispose()
            Exit Sub
        End If

        Dim str As String
        Dim key As String = ""
        Dim strBem As String = ""
        Dim list As List(Of DictionaryEntry)
        ' Height of a row without a remark: two bands of about 1.45 text heights each. For
        ' example, a text height of 14 gives CInt(40.6) = 41.
        Dim cellVerticalMiddleHeight As Integer = CInt(SizeText.Height * 2.9)
        ' The entry count of the first row sets the column count, and DetailString gets no column
        ' of its own, hence Count - 1. A row without a remark has 10 entries, so each column is
        ' Width / 9; for example, 900 / 9 = 100.
        Dim cellWidthNumerator As Integer = CInt(clientMarginBounds.Width / (arlListing(0).Count - 1)) ' One more item

        Dim cellWidth2 As Integer = clientMarginBounds.X
        Dim left_x As Integer
        Dim right_x As Integer
        Dim p1 As New PointF(0, 0)
        ' Starts from the brush of the last row printed, so the alternating shading carries on
        ' across pages.
        Dim myBrush As SolidBrush = LastPrintedBrush
        ' Height of a row with a remark: 1.5 times the normal height, split into three bands
        ' instead of two.
        Dim myCellHeight As Integer = CInt(SizeText.Height * 2.9 * 1.5)
        Dim myHeigth As Integer = cellVerticalMiddleHeight
        Dim verticalLine As Integer = 2
        ' If the first row carries a remark, the header also takes the tall height, and the width
        ' is recomputed with Count - 2 so the remark takes no column either; 11 entries again give
        ' Width / 9.
        For Each ele As DictionaryEntry In arlListing(0)
            If ele.Key.Equals("Bemerkung") Then
                verticalLine = 3
                myHeigth = myCellHeight

                cellWidthNumerator = CInt(clientMarginBounds.Width / (arlListing(0).Count - 2)) ' One more besides "Bemerkung" item
            End If
        Next

        Using headerBrush As New SolidBrush(Color.FromArgb(242, 242, 242))
            g.FillRectangle(headerBrush, clientMarginBounds.X, yPos, clientMarginBounds.Width, myHeigth)
        End Using
        g.DrawRectangle(symbolPen, clientMarginBounds.X, yPos, clientMarginBounds.Width, myHeigth)

        ' Column dividers: the right edges of Position and SysLaenge run the full height and are
        ' kept as left_x and right_x. The Stueckzahl and DetailString edges get no line, and every
        ' other edge runs through the top band only, so the lower band between left_x and right_x
        ' stays one open cell for the full article text.
        For Each ele As DictionaryEntry In arlListing(0)
            cellWidth2 += cellWidthNumerator
            If ele.Key.Equals("Position") Or ele.Key.Equals("SysLaenge") Then
                g.DrawLine(symbolPen, cellWidth2, yPos, cellWidth2, yPos + myHeigth)
                If ele.Key.Equals("Position") Then
                    left_x = cellWidth2
                End If
                If ele.Key.Equals("SysLaenge") Then
                    right_x = cellWidth2
                End If
            Else
                If ele.Key.Equals("DetailString") Or ele.Key.Equals("Stueckzahl") Then
                Else
                    g.DrawLine(symbolPen, cellWidth2, yPos, cellWidth2, yPos + CInt(myHeigth / 2))
                End If
            End If
        Next
        ' This line separates the two bands only between left_x and right_x; the Position and
        ' Stueckzahl cells stay undivided over the full height.
        g.DrawLine(symbolPen, left_x, yPos + CInt(myHeigth / 2), right_x, yPos + CInt(myHeigth / 2))

        cellWidth2 = clientMarginBounds.X

        Dim title As String = ""
        key = ""
        ' Header titles use a bold font one point smaller than the row font.
        Dim myFont As New Font(font.FontFamily, font.Size - 1, FontStyle.Bold)
        ' Each title is centred horizontally in its column. Position and Stueckzahl titles are
        ' centred vertically over the full height, and the others within the top half. The
        ' DetailString title is kept in key for the lower band.
        For Each ele As DictionaryEntry In arlListing(0) ' 1.Element : Title
            If ele.Key = "DetailString" Then
                key = htClassStrings(ele.Key.ToString())
            ElseIf ele.Key Is "Bemerkung" Then
            Else
                title = htClassStrings(ele.Key.ToString())

                If ele.Key.Equals("Position") Or ele.Key.Equals("Stueckzahl") Then
                    ' For example, a column 100 wide and a title 60 wide put the title 20 units to
                    ' the right of the column edge.
                    p1.X = cellWidth2 + (cellWidthNumerator - g.MeasureString(title, myFont).Width) / 2
                    p1.Y = yPos + (myHeigth - g.MeasureString(title, myFont).Height) / 2
                Else
                    p1.X = cellWidth2 + (cellWidthNumerator - g.MeasureString(title, myFont).Width) / 2
                    p1.Y = yPos + ((myHeigth / 2 - g.MeasureString(title, myFont).Height) / 2)
                End If

                ' A title fits when it takes less than 90 percent of the column width; otherwise
                ' the font shrinks one point at a time.
                If g.MeasureString(title, myFont).Width < 0.9 * cellWidthNumerator Then
                    ' Draw text (large font size)
                    g.DrawString(title, myFont, Brushes.Black, p1)
                Else
                    Dim testFont As Font = New Font(myFont.FontFamily, myFont.Size, FontStyle.Bold)

                    Do While g.MeasureString(title, testFont).Width > 0.9 * cellWidthNumerator
                        ' Exit iteration when font size is too small (otherwise loop forever)
                        If testFont.Size < 7 Then Exit Do

                        ' Each smaller font replaces the previous one, which is disposed at once,
                        ' so only one test font is alive at a time.
                        Dim nextFont As Font = New Font(testFont.FontFamily, testFont.Size - 1, FontStyle.Bold)
                        testFont.Dispose()
                        testFont = nextFont
                    Loop

                    ' Check if correctly exit iteration or font size is too small
                    If testFont.Size < 7 Then

                        ' Shrinking stops once the size drops under 7 points, so the bold 8-point
                        ' header font goes to 7 and then 6. If the title is still too wide at that
                        ' size, it is wrapped onto two lines.
                        If g.MeasureString(title, testFont).Width > 0.9 * cellWidthNumerator Then

                            ' If text row is too long place text in two rows
                            Dim str1() As String = title.Split(New Char() {" "c})
                            Dim myTitle1 As String = ""
                            Dim myTitle2 As String = ""
                            Dim myTitleIndex As Integer = -1

                            ' Words are added while the first line stays under 90 percent of the
                            ' column. The word that crosses the limit is then removed and the
                            ' index steps back, so the remaining words go to the second line. For
                            ' example, with words A B C where A B C crosses the limit, the first
                            ' line becomes A B with a trailing space and the second line becomes
                            ' C. A single word wider than the limit ends up alone on the second
                            ' line, with an empty first line.
                            Do While g.MeasureString(myTitle1, testFont).Width < 0.9 * cellWidthNumerator
                                myTitleIndex += 1
                                If myTitleIndex > str1.GetLength(0) - 1 Then Exit Do
                                myTitle1 = myTitle1 & str1(myTitleIndex) & " "
                            Loop
                            If g.MeasureString(myTitle1, testFont).Width > 0.9 * cellWidthNumerator Then
                                myTitleIndex -= 1
                                myTitle1 = myTitle1.Trim
                                myTitle1 = myTitle1.Substring(0, myTitle1.LastIndexOf(" ") + 1)
                            End If
                            Do While myTitleIndex < str1.GetLength(0) - 1
                                myTitleIndex += 1
                                myTitle2 = myTitle2 & str1(myTitleIndex) & " "
                            Loop

                            ' Wrapped titles are left-aligned with a 5 percent inset, and the two
                            ' lines are centred together in the top band.
                            p1.X = cellWidth2 + (0.05 * cellWidthNumerator)
                            p1.Y = yPos + ((myHeigth / 2 - (g.MeasureString(myTitle1, testFont).Height * 2)) / 2)
                            g.DrawString(myTitle1, testFont, Brushes.Black, p1)
                            p1.Y = p1.Y + g.MeasureString(myTitle1, testFont).Height
                            g.DrawString(myTitle2, testFont, Brushes.Black, p1)
                        Else
                            p1.X = cellWidth2 + (cellWidthNumerator - g.MeasureString(title, testFont).Width) / 2
                            p1.Y = yPos + ((myHeigth / 2 - g.MeasureString(title, testFont).Height) / 2)
                            g.DrawString(title, testFont, Brushes.Black, p1)
                        End If
                    Else
                        p1.X = cellWidth2 + (cellWidthNumerator - g.MeasureString(title, testFont).Width) / 2
                        p1.Y = yPos + ((myHeigth / 2 - g.MeasureString(title, testFont).Height) / 2)
                        g.DrawString(title, testFont, Brushes.Black, p1)
                    End If
                    testFont.Dispose()
                End If

                ' Only columns that received a title move the x position forward.
                cellWidth2 = cellWidth2 + cellWidthNumerator
            End If
        Next

        ' The DetailString title is centred between left_x and right_x in the lower band.
        p1.X = left_x + ((right_x - left_x) - g.MeasureString(key, myFont).Width) / 2
        p1.Y = yPos + ((myHeigth / 2 - g.MeasureString(key, myFont).Height) / 2) + (myHeigth / 2)
        g.DrawString(key, myFont, Brushes.Black, p1)

        yPos = yPos + myHeigth


        ' Rows resume after the last row finished on the previous page. At job start
        ' LastPrintedItemIndex is -1, so row 0, which also supplies the header titles, is printed
        ' as well.
        Dim revCount As Integer = LastPrintedItemIndex + 1
        Dim revFirstIndex As Integer = arlListing.Count - 1
        For ij As Integer = revCount To revFirstIndex
            list = arlListing(ij)

            ' JUST for additional Bemerkung-space after page-trigging
            cellWidth2 = clientMarginBounds.X
            ' A first pass over the row chooses its shading and height before anything is drawn.
            For Each entry As DictionaryEntry In list

                If entry.Key.Equals("Position") Then
                    ' Shading flips only when the position name changes, so consecutive rows of
                    ' one position share a brush. At job start the empty last name makes the first
                    ' non-empty position switch from myBrush2 to myBrush1.
                    If Not (LastPrintedPositionName.Equals(entry.Value.ToString)) Then
                        If myBrush.Equals(myBrush2) Then
                            myBrush = myBrush1
                        Else
                            myBrush = myBrush2
                        End If
                    Else
                        myBrush = LastPrintedBrush
                    End If

                    ' These are stored before the page-break test, so a row that moves to the next
                    ' page keeps the brush it was given here.
                    LastPrintedPositionName = entry.Value.ToString
                    LastPrintedBrush = myBrush
                End If

                ' The last entry decides the height. GetArtikelStueckliste appends Bemerkung last,
                ' so a row with a remark gets three bands and the taller height.
                If entry.Key.Equals("Bemerkung") Then

                    verticalLine = 3

                    ' For the Bemerkung-space
                    myHeigth = myCellHeight

                Else
                    verticalLine = 2
                    myHeigth = cellVerticalMiddleHeight
                End If
            Next

            ' Testing for switching to next page
            If yPos + myHeigth > clientMarginBounds.Bottom Then

                ' Set Index of last printed (here on new page with new list items to print)
                LastPrintedItemIndex = ij - 1
                ' A row that does not fit is not drawn, and storing ij - 1 makes the next page
                ' start with it. For example, if rows 0 to 30 exist and row 18 would cross the
                ' bottom, LastPrintedItemIndex becomes 17 and the next page resumes at row 18.
                ev.HasMorePages = True
                Exit For
            End If
            ' The row background is filled with the chosen alternating brush, and then the border
            ' is drawn.
            g.FillRectangle(myBrush, clientMarginBounds.X, yPos, clientMarginBounds.Width, myHeigth)
            g.DrawRectangle(symbolPen, clientMarginBounds.X, yPos, clientMarginBounds.Width, myHeigth)

            ' Dividers follow the same rule as in the header, but the top band is myHeigth /
            ' verticalLine, so rows with a remark are split into thirds.
            For Each ele As DictionaryEntry In arlListing(0)
                cellWidth2 += cellWidthNumerator
                If ele.Key.Equals("Position") Or ele.Key.Equals("SysLaenge") Then
                    g.DrawLine(symbolPen, cellWidth2, yPos, cellWidth2, yPos + myHeigth)
                    If ele.Key.Equals("Position") Then
                        left_x = cellWidth2
                    End If
                    If ele.Key.Equals("SysLaenge") Then
                        right_x = cellWidth2
                    End If
                Else
                    If ele.Key.Equals("DetailString") Or ele.Key.Equals("Stueckzahl") Then
                    Else
                        g.DrawLine(symbolPen, cellWidth2, yPos, cellWidth2, yPos + CInt(myHeigth / verticalLine))
                    End If
                End If
            Next
            g.DrawLine(symbolPen, left_x, yPos + CInt(myHeigth / verticalLine), right_x, yPos + CInt(myHeigth / verticalLine))
            ' A remark row gets a second separator, which leaves a third band for the remark text.
            If verticalLine = 3 Then
                g.DrawLine(symbolPen, left_x, yPos + 2 * CInt(myHeigth / verticalLine), right_x, yPos + 2 * CInt(myHeigth / verticalLine))
            End If

            cellWidth2 = clientMarginBounds.X
            str = ""

            key = ""
            ' In this drawing pass, DetailString goes to key for the second band, Bemerkung goes
            ' to strBem for the third band, and every other entry fills the next column.
            For Each ele As DictionaryEntry In list
                ' strBem is reset for each entry, so a remark survives the loop only because
                ' GetArtikelStueckliste always places it as the row's last entry.
                strBem = ""
                If ele.Key = "DetailString" Then
                    ' Item-Headline
                    key = ele.Value.ToString

                ElseIf ele.Key Is "Bemerkung" Then
                    ' Item-Bemerkung
                    strBem = ele.Value.ToString
                Else
                    ' Item table row entry
                    If ele.Key = "Ausfuehrung" Or ele.Key = "Elementtyp" Then
                        ' Ausfuehrung and Elementtyp hold codes such as WB or ROHR, which are
                        ' printed as their localized text from htClassStrings.
                        str = htClassStrings(ele.Value.ToString)
                    Else
                        str = ele.Value.ToString
                    End If

                    ' Position and quantity are centred over the full row height and are never
                    ' shrunk. If too wide, they wrap onto up to three lines using the same
                    ' add-then-step-back rule as the header.
                    If ele.Key.Equals("Position") Or ele.Key.Equals("Stueckzahl") Then
                        If g.MeasureString(str, font).Width < 0.9 * cellWidthNumerator Then
                            p1.X = cellWidth2 + (cellWidthNumerator - g.MeasureString(str, font).Width) / 2
                            p1.Y = yPos + ((myHeigth - g.MeasureString(str, font).Height) / 2)
                            g.DrawString(str, font, Brushes.Black, p1)
                        Else
                            ' If text row is too long place text in two rows
                            Dim str1() As String = str.Split(New Char() {" "c})
                            Dim myTitle1 As String = ""
                            Dim myTitle2 As String = ""
                            Dim myTitle3 As String = ""
                            Dim myTitleIndex As Integer = -1

                            Do While g.MeasureString(myTitle1, font).Width < 0.9 * cellWidthNumerator
                                myTitleIndex += 1
                                If myTitleIndex > str1.GetLength(0) - 1 Then Exit Do
                                myTitle1 = myTitle1 & str1(myTitleIndex) & " "
                            Loop
                            If g.MeasureString(myTitle1, font).Width > 0.9 * cellWidthNumerator Then
                                myTitleIndex -= 1
                                myTitle1 = myTitle1.Trim
                                myTitle1 = myTitle1.Substring(0, myTitle1.LastIndexOf(" ") + 1)
                            End If

                            Do While g.MeasureString(myTitle2, font).Width < 0.9 * cellWidthNumerator
                                myTitleIndex += 1
                                If myTitleIndex > str1.GetLength(0) - 1 Then Exit Do
                                myTitle2 = myTitle2 & str1(myTitleIndex) & " "
                            Loop
                            If g.MeasureString(myTitle2, font).Width > 0.9 * cellWidthNumerator Then
                                myTitleIndex -= 1
                                myTitle2 = myTitle2.Trim
                                myTitle2 = myTitle2.Substring(0, myTitle2.LastIndexOf(" ") + 1)
                            End If

                            Do While myTitleIndex < str1.GetLength(0) - 1
                                myTitleIndex += 1
                                myTitle3 = myTitle3 & str1(myTitleIndex) & " "
                            Loop
                            ' When words remain after two lines, a three-line block is used;
                            ' otherwise two lines are used. Either block is centred vertically
                            ' over the full height.
                            If Not myTitle3 = "" Then
                                p1.X = cellWidth2 + (0.05 * cellWidthNumerator)
                                p1.Y = yPos + (myHeigth - g.MeasureString(myTitle1, font).Height * 3) / 2
                                g.DrawString(myTitle1, font, Brushes.Black, p1)
                                p1.Y = p1.Y + g.MeasureString(myTitle1, font).Height
                                g.DrawString(myTitle2, font, Brushes.Black, p1)
                                p1.Y = p1.Y + g.MeasureString(myTitle1, font).Height
                                g.DrawString(myTitle3, font, Brushes.Black, p1)
                            Else
                                p1.X = cellWidth2 + (0.05 * cellWidthNumerator)
                                p1.Y = yPos + (myHeigth - g.MeasureString(myTitle1, font).Height * 2) / 2
                                g.DrawString(myTitle1, font, Brushes.Black, p1)
                                p1.Y = p1.Y + g.MeasureString(myTitle1, font).Height
                                g.DrawString(myTitle2, font, Brushes.Black, p1)
                            End If
                        End If
                    Else
                        ' Other cells are centred in the top band. Text that is too wide shrinks
                        ' one point at a time until the size drops under 7 points and, if it is
                        ' still too wide, wraps onto two lines.
                        If g.MeasureString(str, font).Width < 0.9 * cellWidthNumerator Then
                            p1.X = cellWidth2 + ((cellWidthNumerator - g.MeasureString(str, font).Width) / 2)
                            p1.Y = yPos + ((myHeigth / verticalLine - g.MeasureString(str, font).Height) / 2)
                            g.DrawString(str, font, Brushes.Black, p1)
                        Else
                            Dim testFont As New Font(font.FontFamily, font.Size)

                            Do While g.MeasureString(str, testFont).Width > 0.9 * cellWidthNumerator
                                ' Exit iteration when font size is too small (otherwise loop forever)
                                If testFont.Size < 7 Then Exit Do

                                Dim nextFont As New Font(testFont.FontFamily, testFont.Size - 1)
                                testFont.Dispose()
                                testFont = nextFont
                            Loop

                            ' Check if correctly exit iteration or font size is too small
                            If testFont.Size < 7 Then

                                If g.MeasureString(str, testFont).Width > 0.9 * cellWidthNumerator Then

                                    ' If text row is too long place text in two rows
                                    Dim str1() As String = str.Split(New Char() {" "c})
                                    Dim myTitle1 As String = ""
                                    Dim myTitle2 As String = ""
                                    Dim myTitleIndex As Integer = -1

                                    Do While g.MeasureString(myTitle1, font).Width < 0.9 * cellWidthNumerator
                                        myTitleIndex += 1
                                        If myTitleIndex > str1.GetLength(0) - 1 Then Exit Do
                                        myTitle1 = myTitle1 & str1(myTitleIndex) & " "
                                    Loop
                                    If g.MeasureString(myTitle1, font).Width > 0.9 * cellWidthNumerator Then
                                        myTitleIndex -= 1
                                        myTitle1 = myTitle1.Trim
                                        myTitle1 = myTitle1.Substring(0, myTitle1.LastIndexOf(" ") + 1)
                                    End If
                                    Do While myTitleIndex < str1.GetLength(0) - 1
                                        myTitleIndex += 1
                                        myTitle2 = myTitle2 & str1(myTitleIndex) & " "
                                    Loop


                                    p1.X = cellWidth2 + (0.05 * cellWidthNumerator)
                                    p1.Y = yPos + ((myHeigth / verticalLine - g.MeasureString(myTitle1, testFont).Height * 2) / 2)
                                    g.DrawString(myTitle1, testFont, Brushes.Black, p1)
                                    p1.Y = p1.Y + g.MeasureString(myTitle1, testFont).Height
                                    g.DrawString(myTitle2, testFont, Brushes.Black, p1)
                                Else
                                    p1.X = cellWidth2 + ((cellWidthNumerator - g.MeasureString(str, testFont).Width) / 2)
                                    p1.Y = yPos + ((myHeigth / verticalLine - g.MeasureString(str, testFont).Height) / 2)
                                    g.DrawString(str, testFont, Brushes.Black, p1)
                                End If
                            Else
                                p1.X = cellWidth2 + ((cellWidthNumerator - g.MeasureString(str, testFont).Width) / 2)
                                p1.Y = yPos + ((myHeigth / verticalLine - g.MeasureString(str, testFont).Height) / 2)
                                g.DrawString(str, testFont, Brushes.Black, p1)
                            End If
                            testFont.Dispose()
                        End If
                    End If
                    ' Only table-column entries move x forward; the article text and the remark
                    ' take no column.
                    cellWidth2 = cellWidth2 + cellWidthNumerator
                End If
            Next
            ' Item-Headline / gesamte Artikelnummer in 2. Zeile
            p1.X = left_x + ((right_x - left_x) - g.MeasureString(key, font).Width) / 2
            ' The full article text is centred between left_x and right_x in the second band, at
            ' the band top plus half of the free space.
            p1.Y = yPos + ((myHeigth / verticalLine - g.MeasureString(key, font).Height) / 2) + myHeigth / verticalLine
            g.DrawString(key, font, Brushes.Black, p1)

            ' Item-Bemerkung
            If strBem.Length > 0 Then
                ' The remark is placed one band below the article text, which puts it in the third
                ' band of a tall row.
                Dim mybem As String = htClassStrings("Bemerkung") & ": " & strBem
                p1.X = left_x + ((right_x - left_x) - g.MeasureString(mybem, font).Width) / 2
                p1.Y = p1.Y + myHeigth / verticalLine
                g.DrawString(mybem, font, Brushes.Black, p1)
            End If

            ' The next row starts directly below this one, using this row's height.
            yPos += myHeigth
        Next
        myFont.Dispose()
        font.Dispose()
        symbolPen.Dispose()
        lvSource.Dispose()
        picChart.Dispose()
    End Sub

    ''' <summary>
    ''' Flattens the configuration entries of every position into string rows: position, value of
    ''' the first entry (the article string), value of the second entry, a position type tag, a
    ''' material flag and the position remark. GetArtikelStueckliste reads indexes 0, 1, 2 and 5 of
    ''' each row.
    ''' </summary>
    Private Function GetArtikelStueckliste_short() As List(Of List(Of String))

        Dim returnList As New List(Of List(Of String))
        Dim arlList As List(Of List(Of DictionaryEntry))
        Dim hasMatAusfuehrung As Boolean = False
        Dim typeString As String = ""
        Dim bemerkung As String = ""
        ' Add whole Kalkulation-Coll
        For ie As Integer = 0 To _Data.Count - 1
            ' Dimensioning positions read their own configuration list, while configuration
            ' positions read theirs from DetanConfig. hasMatAusfuehrung is set when Nd is
            ' positive.
            Select Case _Data(ie).PositionType
                Case enPositionType.Bemessung
                    arlList = _Data(ie).MovexConfig
                    If _Data(ie).Nd > 0 Then
                        hasMatAusfuehrung = True
                    End If
                    typeString = "BEM"
                Case enPositionType.Konfiguration
                    arlList = _Data(ie).DetanConfig.MovexConfig
                    typeString = "KONF"
            End Select

            bemerkung = _Data(ie).Bemerkung

            For Each alist As List(Of DictionaryEntry) In arlList
                Dim hm As New List(Of String)
                ' Entries whose first key is Error, in any casing, are skipped. All other entries
                ' need at least two items, because they are read by index.
                If alist(0).Key.ToString.ToUpper.Equals("Error".ToUpper) Then
                Else
                    hm.Add(_Data(ie).Position)
                    hm.Add(alist(0).Value.ToString)
                    hm.Add(alist(1).Value.ToString)
                    hm.Add(typeString)
                    hm.Add(hasMatAusfuehrung.ToString)
                    hm.Add(bemerkung)
                    returnList.Add(hm)
                End If
            Next
        Next

        ' Return result
        Return returnList

    End Function


    ' Printing of Artikelstückliste
    Private Function GetArtikelStueckliste(artikelListe As List(Of List(Of String))) As List(Of List(Of DictionaryEntry))

        ' Parses each article string into keyed cells in the fixed order the table expects:
        ' Position, ArtNum, Stabsystem, Ausfuehrung, Gabel, Elementtyp, then Rohr_DT for tube
        ' items or Pretension for all others, SysLaenge, Stueckzahl, DetailString and an optional
        ' trailing Bemerkung. Strings without an asterisk produce no row.
        Dim returnList As New List(Of List(Of DictionaryEntry))
        Dim sourceString As String = ""

        For Each al As List(Of String) In artikelListe


            Dim artikelEntries As New List(Of DictionaryEntry)

            ' Allgemeine Informationen zum Element, As detaillString
            sourceString = al(1) ' .DetailString

            ' Check for the non stuetzelement and filter
            If Not sourceString.Contains("*") Then
            Else
                ' Text before the first asterisk is the article number. The part after it must
                ' start directly with the dash-separated fields, because a leading space would
                ' leave an empty first token. For example, 123*S1-X-WB-M030-T1-1500 Z gives ArtNum
                ' 123, the fields S1, X, WB, M030, T1 and 1500, and the trailing text Z.
                Dim myFirstArray() As String = sourceString.Split(New Char() {"*"c})

                'Position
                artikelEntries.Add(New DictionaryEntry("Position", al(0).Trim))

                ' Artikelbezeichnung
                artikelEntries.Add(New DictionaryEntry("ArtNum", myFirstArray(0).Trim))

                Dim mySecondArray() As String = myFirstArray(1).Split(New Char() {" "c})
                ' Only the first space-separated token is split on dashes; the remaining tokens
                ' are joined with single spaces and appended as one extra field.
                myFirstArray = mySecondArray(0).Split(New Char() {"-"c})

                Dim myList As New List(Of String)
                For ie As Integer = 0 To myFirstArray.GetLength(0) - 1
                    myList.Add(myFirstArray(ie))
                Next

                ' In case of Vorspannunng, add to myList
                Dim myString As String = ""
                For ie2 As Integer = 1 To mySecondArray.GetLength(0) - 1
                    myString = myString & " " & mySecondArray(ie2)
                Next
                Dim testVorspannung As Boolean = False
                ' Pretension is flagged when the trailing text contains MV enclosed in dashes.
                If myString.Contains("-MV-") Then testVorspannung = True

                myList.Add(myString.Trim)
                myFirstArray = myList.ToArray

                ' *** Check if ROHR is inside
                Dim hasRohr As Boolean = False
                ' Any field equal to ROHR switches to the tube layout, which reads its fields at
                ' fixed indexes 0 to 5.
                For ie As Integer = 0 To myFirstArray.GetLength(0) - 1
                    If myFirstArray(ie).Equals("ROHR") Then
                        hasRohr = True
                        Exit For
                    End If
                Next

                ' In the tube layout the fields are system, finish, main size, type, D/T and
                ' length. For D/T, the letters D and T are removed and the slash is spaced, so
                ' D60/T3 becomes 60 / 3.
                If hasRohr Then

                    ' Element system + Ausführung
                    artikelEntries.Add(New DictionaryEntry("Stabsystem", myFirstArray(0).Trim))
                    artikelEntries.Add(New DictionaryEntry("Ausfuehrung", myFirstArray(1).Trim))

                    ' Hauptmaß
                    artikelEntries.Add(New DictionaryEntry("Gabel", myFirstArray(2).Trim.Replace("M", "")))
                    ' M is removed from the main size and one leading zero is dropped, so M030
                    ' becomes 030 and then 30, while M003 becomes 03.
                    If artikelEntries(artikelEntries.Count - 1).Value.ToString.StartsWith("0") Then
                        artikelEntries(artikelEntries.Count - 1) = New DictionaryEntry("Gabel", artikelEntries(artikelEntries.Count - 1).Value.ToString.Substring(1))
                    End If

                    ' Type
                    artikelEntries.Add(New DictionaryEntry("Elementtyp", myFirstArray(3).Trim))

                    ' DT
                    artikelEntries.Add(New DictionaryEntry("Rohr_DT", myFirstArray(4).Trim.Replace("D", "").Replace("T", "").Replace("/", " / ")))

                    ' Systemlaenge (!)
                    artikelEntries.Add(New DictionaryEntry("SysLaenge", myFirstArray(5).Trim))
                Else

                    ' Element system + Ausführung
                    artikelEntries.Add(New DictionaryEntry("Stabsystem", myFirstArray(0).Trim & "-" & myFirstArray(1).Trim))
                    ' Other items join fields 0 and 1 as the system and shift finish, main size
                    ' and type one index to the right. The example above yields Stabsystem S1-X,
                    ' Ausfuehrung WB, Gabel 30, Elementtyp T1 and SysLaenge 1500.
                    artikelEntries.Add(New DictionaryEntry("Ausfuehrung", myFirstArray(2).Trim))

                    ' Hauptmaß
                    artikelEntries.Add(New DictionaryEntry("Gabel", myFirstArray(3).Trim.Replace("M", "")))
                    If artikelEntries(artikelEntries.Count - 1).Value.ToString.StartsWith("0") Then
                        artikelEntries(artikelEntries.Count - 1) = New DictionaryEntry("Gabel", artikelEntries(artikelEntries.Count - 1).Value.ToString.Substring(1))
                    End If

                    ' Type
                    hasRohr = False
                    ' A ZU field marks an accessory, and it replaces the type that would otherwise
                    ' come from index 4.
                    For ie As Integer = 0 To myFirstArray.GetLength(0) - 1
                        If myFirstArray(ie).Equals("ZU") Then
                            hasRohr = True
                            Exit For
                        End If
                    Next
                    If hasRohr Then
                        artikelEntries.Add(New DictionaryEntry("Elementtyp", "ZU"))
                    Else
                        artikelEntries.Add(New DictionaryEntry("Elementtyp", myFirstArray(4).Trim))
                    End If


                    ' The flag is reused for KS or ZU. Such items get a dash for the system
                    ' length, and also for pretension unless MV was found.
                    hasRohr = False
                    For ie As Integer = 0 To myFirstArray.GetLength(0) - 1
                        If myFirstArray(ie).Equals("KS") Or myFirstArray(ie).Equals("ZU") Then
                            hasRohr = True
                            Exit For
                        End If
                    Next
                    ' The MV check is tested first, so it wins over the KS/ZU dash. The example
                    ' without MV, KS or ZU gets the localized No text.
                    If testVorspannung Then
                        ' Vorspannung
                        artikelEntries.Add(New DictionaryEntry("Pretension", My.Resources.frmListing_VorspannungYes))

                    Else
                        If hasRohr Then
                            ' Vorspannung
                            artikelEntries.Add(New DictionaryEntry("Pretension", "-"))
                        Else
                            ' Vorspannung
                            artikelEntries.Add(New DictionaryEntry("Pretension", My.Resources.frmListing_VorspannungNo))
                        End If
                    End If

                    ' Systemlaenge (!)
                    If hasRohr Then
                        artikelEntries.Add(New DictionaryEntry("SysLaenge", "-"))
                    Else
                        artikelEntries.Add(New DictionaryEntry("SysLaenge", myFirstArray(5).Trim))
                    End If
                End If

                ' Stueckzahl
                artikelEntries.Add(New DictionaryEntry("Stueckzahl", al(2)))

                ' Artikelbezeichnung gesamt
                artikelEntries.Add(New DictionaryEntry("DetailString", al(1)))

                ' Bemerkung 
                If al(5).Length > 0 Then
                    ' A remark is added only when it is not empty, and always as the last entry,
                    ' which the row height logic in Print_Stueckliste relies on.
                    artikelEntries.Add(New DictionaryEntry("Bemerkung", al(5)))
                End If

                returnList.Add(artikelEntries)
            End If
        Next

        Return returnList

    End Function

#End Region

    ''' <summary>
    ''' Entry point for each page: it checks inputs, fills the frame arguments, draws the frame,
    ''' computes the printable rectangle, dispatches by PrintGroup and then either advances or
    ''' resets the paging state.
    ''' </summary>
    Public Sub Print(ev As PrintPageEventArgs)

#Region "Set PrinterGraphics and draw pageFrame"

        ' Get Graphics object
        Dim g As Graphics = ev.Graphics


        Dim FontTitle As SizeF = g.MeasureString("ABC", mainTitleFont)


        ' Check for necessary printing items
        If PrintGroup = enPrintGroup.AktivePosition_Bemessung Or PrintGroup = enPrintGroup.AktivePosition_Konfig Then

            ' Active-position groups need a current element. Without one, nothing is drawn and the
            ' paging state is left untouched.
            If _Data.CurrElement Is Nothing Then Exit Sub
        End If


#Region "setting pageFrame parameters"
        With pageFrame.PageFrameEventArgs

            ' *** Here some (pre)setting is done: ***
            ' --- This is also a PERFECT component for replacing "real time" property info with changeing final property information, as -setting ***
            If _Data.CurrElement Is Nothing Or PrintGroup = enPrintGroup.Stueckliste Then
                ' A parts list covers all positions, so the frame shows no position name.
                .PositionName = ""
            Else
                .PositionName = _Data.CurrElement.Position
            End If

            ' *** Here "real time" is given: ***
            .FileName = _Data.FileName

            ' The date is captured on the first page only and cleared after the last, so every
            ' page of a job shows the same date.
            If .ExactDateTime = String.Empty Then
                .ExactDateTime = DateTime.Now.ToShortDateString
            End If
        End With

        ' Current page becomes 1 if it was 0
        If pageFrame.PageFrameEventArgs.CurrentPage = 0 Then
            ' CurrentPage is 0 between jobs, so the first page of a job is numbered 1.
            pageFrame.PageFrameEventArgs.CurrentPage = 1
        End If

        ' Draw page frame
        pageFrame.Draw(ev)
#End Region

#Region "setting clientMarginBounds"
        With pageFrame
            ' The printable area is the hard-margin rectangle minus the header and footer heights
            ' and minus marginOffset on every side. For example, hard margins of 25, 25 and 800 by
            ' 1100, with a header of 60, a footer of 40 and an offset of 20, give X 45, Y 105,
            ' width 760 and height 960.
            clientMarginBounds = New Rectangle(.HardMarginBounds.X + marginOffset, .HardMarginBounds.Y + .Header_Height + marginOffset,
                                        .HardMarginBounds.Width - 2 * marginOffset, .HardMarginBounds.Height - .Header_Height - .Footer_Height - 2 * marginOffset)



        End With
#End Region

#End Region



#Region "Print data (selected procedures)"

        ' *** yPos anpassen und als yMainPos speichern - Koordinatenverwaltung ***
        yMainPos = clientMarginBounds.Y


        ' None matches no case, so ev.HasMorePages keeps its default of False and the job ends.
        Select Case PrintGroup
            Case enPrintGroup.AktivePosition_Bemessung : Print_AktivePosition_Bemessung(ev)
            Case enPrintGroup.AktivePosition_Konfig : Print_AktivePosition_Konfig(ev)
            Case enPrintGroup.Stueckliste : Print_Stueckliste(ev)
        End Select

#End Region


#Region "End printing loop"

        ' End printing loop
        If ev.HasMorePages Then
            ' The page number is advanced here, after drawing, so the frame drawn on the next call
            ' shows the next number.
            pageFrame.PageFrameEventArgs.CurrentPage += 1
        Else
            With pageFrame.PageFrameEventArgs
                ' On the last page, all per-job state returns to its start values, so the next job
                ' begins at row 0 with myBrush2 as the previous brush and captures a new date.
                .CurrentPage = 0
                .ExactDateTime = String.Empty
            End With

            For Each pt As cPrintTopic In PrintTopics
                pt.Done = False
            Next

            yMainPos = 0
            LastPrintedItemIndex = -1
            LastPrintedPositionName = ""
            LastPrintedBrush = myBrush2
        End If

#End Region


    End Sub


#End Region

#Region "Printing page fonts and brushes"
    Public Shared ScaleFactor As Single = 1.0F
    Public Shared ImageResolution As Single = 300.0F

    'Printing Fonts for all printing subs
    Private textFont As Font = New System.Drawing.Font("Arial", 10) ' 10
    ''' <summary>
    ''' Bold title font used for the parts-list title and for a measurement in Print.
    ''' </summary>
    Private mainTitleFont As Font = New System.Drawing.Font("Arial", 14, FontStyle.Bold) '14,Bold
    Private subTitleFont As Font = New System.Drawing.Font("Arial", 14) '14,Regular
    ''' <summary>
    ''' Measured only to get SizeTitle, the gap between header blocks in the parts list.
    ''' </summary>
    Private topicTitleFont As Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold) '10,Bold

    ''' <summary>
    ''' A single frame object reused on every page. Print fills its PageFrameEventArgs and calls
    ''' Draw, and its HardMarginBounds, Header_Height and Footer_Height size clientMarginBounds.
    ''' </summary>
    Private pageFrame As New cPageFrame
    'Drawing context set to margin bounds (= printable area) before calling sub printing
    Private clientMarginBounds As New Rectangle(0, 0, 1, 1)
    ''' <summary>
    ''' Applied to all four sides, so the printable width shrinks by 40 and the height by 40 on top
    ''' of the header and footer.
    ''' </summary>
    Private marginOffset As Integer = 20 ' Gap between page frame and printable area in pixel

    Private extraLines As Integer = 2
    Private yMainPos As Single = 0 ' Start of printing position after topic title, used as yPos for subsequent procedures


    ' Printing brushes for Kalkulation-list
    Dim penText As New Pen(Color.Black)
    Dim penLine As New Pen(Color.Black, 0.2F)
    ''' <summary>
    ''' Two very light greys that alternate per position in the parts list, 252 and 248 on each
    ''' channel.
    ''' </summary>
    Dim myBrush1 As New SolidBrush(Color.FromArgb(252, 252, 252))
    Dim myBrush2 As New SolidBrush(Color.FromArgb(248, 248, 248))

    'Used to track the last element printed on a given page.
    Private LastPrintedItemIndex As Integer = -1
    ''' <summary>
    ''' Position name of the last row that was given a brush; each row's position is compared with
    ''' it to decide whether the shading flips.
    ''' </summary>
    Private LastPrintedPositionName As String = ""
    ''' <summary>
    ''' Starts as myBrush2 so that the first position, whose name differs from the empty start name,
    ''' flips to myBrush1.
    ''' </summary>
    Private LastPrintedBrush As SolidBrush = myBrush2
    Private currentTopic As cPrintTopic

#End Region

End Class
