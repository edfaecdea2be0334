' Draws a dimensioned 2D side view of a bar assembly with GDI+, either on screen or on a print
' page. It shows a bar between two end pieces, optional Muffen, a Kreisscheibe or a Kreuzmuffe,
' break symbols with numbers, a centre line and chains of dimension lines. DrawPreview is the
' entry point: it reads Width and Height (and X and Y when printing) from the late-bound container
' c, sets the scale s, places the axis and then calls the part routines in drawing order. All part
' sizes are millimetres multiplied by s. The pen p, the path, ptStart/ptEnd and the state slot gs
' are shared scratch that each routine overwrites.
Imports System.Drawing.Drawing2D

Public Class cPreview2D_Einzelstabsystem
    ''' <summary>
    ''' Sets the default length and derives the bar width from it: 2594 - 2 * 43 = 2508 mm. It also
    ''' centres the shared StringFormat both ways, so screen dimension labels drawn with it sit
    ''' centred on the point passed to DrawString.
    ''' </summary>
    Public Sub New() ' Constr, AR

        systemLaenge = 2594F 'Default!!!!
        sizStab.Width = systemLaenge - GabelAchseOffset * 2 'Stab kürzen, um GabelAchseOffsets!

        'Set curr gfx containers formats
        f.Alignment = StringAlignment.Center
        f.LineAlignment = StringAlignment.Center

    End Sub
    ''' <summary>
    ''' Five label slots (indices 0 to 4). DrawPreview reads index 4 as the overall-length label
    ''' when GabelMode is 0, and index 0 when GabelMode is 1 to 4, so the caller must fill those
    ''' before drawing.
    ''' </summary>
    Public arrClassStrings(4) As String

    ''' <summary>
    ''' Chooses screen or print behaviour throughout: the scale formula, margins, dimension offsets,
    ''' text measuring and drawing, arrow sizes and dash patterns all branch on it.
    ''' </summary>
    Public prevMode As enPrevGraphicsMode = enPrevGraphicsMode.screen
    ''' <summary>
    ''' Dots per inch used to get device units per millimetre: 300 / 25.4 = 11.81, stored as the
    ''' Integer 12, which scales the dash patterns when printing outside the page preview.
    ''' </summary>
    Public printRes As Integer = 300
    ''' <summary>
    ''' Only PagePreview is told apart from other print targets; for any other value the dash
    ''' patterns are multiplied by the per-millimetre factor taken from printRes.
    ''' </summary>
    Public printContr As enPrintControllerType = enPrintControllerType.PagePreview
    ''' <summary>
    ''' Blank border in device units. In screen mode it is taken off both sides before scaling, and
    ''' DrawPreview sets it to 0 for the length of a print pass.
    ''' </summary>
    Public Margin As Integer = 10 '5mm in print;10 in screen

    'PRIVATE VARIABLES
    Private p As New Pen(Color.Black)
    Private pHelp As New Pen(Color.LightGray)
    ''' <summary>
    ''' Gets custom arrow caps in the print branch and in the Finally block of DrawPreview, but
    ''' DrawDetanDimLine switches it to flat caps right before each line it draws.
    ''' </summary>
    Private pDimLines As New Pen(Color.FromArgb(0, 0, 0), 0S)
    ''' <summary>
    ''' Device units per millimetre, set by UpdateScale; every millimetre size in this class is
    ''' multiplied by it. For example, a 1360-unit screen container with Margin 10 gives s = (1360 -
    ''' 20) / (2594 + 86) = 0.5, so the 30 mm bar is 15 units thick.
    ''' </summary>
    Private s As Single 'global scale var
    Private sizGabel As New SizeF(160, 75) '(mm)
    ''' <summary>
    ''' Added on each side of systemLaenge, so the drawn extent is systemLaenge + 2 * 43 mm. The bar
    ''' ends and the end-piece pivots sit 43 mm in from the edges of the bounding box.
    ''' </summary>
    Private GabelAchseOffset As Integer = 43 'Offset zwischen Auflagekante und Drehachse!!
    ''' <summary>
    ''' Width 64 is the length of the standard lock-nut outline and 46.5 its height. The height also
    ''' sets the flanges of the end pieces and the straight sides of the Muffen.
    ''' </summary>
    Private sizKontMutter As New SizeF(64, 46.5)
    Private sizKurzStab As New SizeF(20, 30) '(mm)
    ''' <summary>
    ''' Only the Height of 30 is read by the drawing code, for the bar thickness and the break
    ''' symbol height; the constructor overwrites Width.
    ''' </summary>
    Private sizStab As New SizeF(900, 30) '(mm)
    Private sizRohr As New SizeF(620, 100) '(mm)
    ''' <summary>
    ''' Its height of 346 sets the bounding box: half of it, 173 mm, is the room kept above the axis
    ''' in UpdateBoundingBox.
    ''' </summary>
    Private sizKreischeibe As New SizeF(346, 346) '(mm)

    ''' <summary>
    ''' Width 120 is the Muffe body length, used to place their lock nuts and the break symbols.
    ''' Height 54 sizes the gradient box and lifts a Segel to the Muffe's top edge.
    ''' </summary>
    Private sizMuffeOhneSegel As New SizeF(120, 54) '(mm)
    Private sizMuffeMitSegel As New SizeF(120, 98) '(mm)
    Private sizSegel As New SizeF(70, 45) '(mm)
    Private sizKreuzMuffe As New SizeF(242, 54) '(mm)
    'PUBLIC PROPERTIES
    Public GabelMode As Integer = 0
    Public Gewindetyp_Links As enGewindetyp = enGewindetyp.ohne
    Public Gewindetyp_Rechts As enGewindetyp = enGewindetyp.ohne
    Public GewindelaengeModus_Links As enGewindelaengeModus = enGewindelaengeModus.standard
    Public GewindelaengeModus_Rechts As enGewindelaengeModus = enGewindelaengeModus.standard
    ''' <summary>
    ''' Counts 0 to 3 are laid out by DrawPreview and DrawDetanStab. Any other count draws no
    ''' Muffen, no partial dimension chain and no break symbols.
    ''' </summary>
    Public MuffenAnzahl As Integer = 0
    ''' <summary>
    ''' Types by slot: one Muffe uses slot 0; two use slot 0 on the left and slot 1 on the right;
    ''' three put slot 1 in the middle, between slot 0 and slot 2. Reading a slot past the array's
    ''' end throws inside DrawPreview's Try, and the rest of the drawing is skipped.
    ''' </summary>
    Public arrMuffentyp() As enMuffentyp = {enMuffentyp.Standardmuffe, enMuffentyp.StandardmuffeMitSegel, enMuffentyp.Vorspannmuffe}
    ''' <summary>
    ''' Tested before MitKreuzmuffe wherever both matter, so when both are set the Kreisscheibe
    ''' layout wins. Both flags matter only for 0 or 2 Muffen.
    ''' </summary>
    Public MitKreisscheibe As Boolean = False
    Public MitKreuzmuffe As Boolean = False
    ''' <summary>
    ''' When not empty, its trimmed value and a dash prefix each bar number; for example " K1 " and
    ''' bar 3 give "K1-3".
    ''' </summary>
    Public KdnPraegung As String = ""

    ''' <summary>
    ''' Length in mm between the two pivots. The bar rectangle, the dimension chains and all Muffe
    ''' positions are fractions of it.
    ''' </summary>
    Private systemLaenge As Single = 2594S 'mm
    ''' <summary>
    ''' Drawing extent in device units, recomputed by UpdateBoundingBox on each DrawPreview.
    ''' DrawDetanStab measures right-hand break symbols in from its Width.
    ''' </summary>
    Public sizBoundBox As SizeF 'main bounding box
    ''' <summary>
    ''' Set by UpdateBoundingBox, so that call must come before any part routine. Parts, break
    ''' symbols and extension lines are all placed vertically from it.
    ''' </summary>
    Private DetanAchse_Y As Single 'global Y-Coord of detan system axis


    ''' <summary>
    ''' UpdateSchnittSymbolAnchor writes only the X values. The Y values are taken from DetanAchse_Y
    ''' when the object is built, before UpdateBoundingBox has set it.
    ''' </summary>
    Private arrSchnittSymbolAnchor() As PointF = {New PointF(0, DetanAchse_Y), New PointF(0, DetanAchse_Y), New PointF(0, DetanAchse_Y), New PointF(0, DetanAchse_Y)}
    ''' <summary>
    ''' A four-entry pattern (dash, gap, dash, gap) shared by the centre line and the dashed
    ''' Kreisscheibe circle; each fills it before assigning it to p.DashPattern.
    ''' </summary>
    Private arrDashPattern(3) As Single
    ''' <summary>
    ''' Shared save slot that every part routine overwrites with g.Save(). A routine that calls
    ''' other part routines therefore keeps its own local state for its final Restore.
    ''' </summary>
    Private gs As Drawing2D.GraphicsState
    Private ptStart As PointF = New PointF(0, 0)
    Private ptEnd As PointF = New PointF(0, 0)
    ''' <summary>
    ''' Shared scratch path, reset at the start of each routine. DrawDetanSchnittSymbol returns this
    ''' same object, so its content is valid only until the next routine resets it.
    ''' </summary>
    Private path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
    'private var soft color-tones
    Private FillColor_Brighter As Color = Color.FromArgb(215, 215, 215)
    Private FillColor_Darker As Color = Color.FromArgb(200, 200, 200)
    Private ShadowedDarkColor As Color = Color.FromArgb(115, 115, 115)
    Private BolzenColor As Color = Color.FromArgb(165, 165, 165)

    ''' <summary>
    ''' Vertical white-to-dark gradient used when bShadowed is on. Each shadowed part replaces it
    ''' with a brush sized to that part's box, so the shading spans the part.
    ''' </summary>
    Private LinGradBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New RectangleF(0, 0, 1, 1), Color.White, ShadowedDarkColor, 90)
    ''' <summary>
    ''' Distance in mm from the axis to the overall dimension line; the partial chain sits
    ''' DimLinesGap mm closer to the axis. UpdateScale enlarges it at small screen scales.
    ''' </summary>
    Private DimLineOffset As Integer = 120 '120 for print, 330 for screen
    ''' <summary>
    ''' Added without scaling: extension lines run this many device units past the dimension line,
    ''' and the bounding box height grows by the same amount.
    ''' </summary>
    Private DimHelpLinesOffset As Integer = 4
    Private f As StringFormat = New StringFormat
    Private strMText As String = ""
    Private fontMText As Font = New Font("Arial", 10.0F, FontStyle.Regular)
    Private myArrowCap As Drawing2D.AdjustableArrowCap = New Drawing2D.AdjustableArrowCap(4, 4, True)
    ''' <summary>
    ''' Millimetres between the partial dimension chain and the overall dimension line, turned into
    ''' units by s wherever it is used.
    ''' </summary>
    Private DimLinesGap As Integer = 50 '50 for print, 100 for screen
    Public bDickeLinie As Boolean = False
    ''' <summary>
    ''' Switches part fills from flat grey to the gradient. The Segel and the Kreisscheibe use the
    ''' flat darker colour instead.
    ''' </summary>
    Public bShadowed As Boolean = False
    Public bAntiAliasing As Boolean = False


#Region "Update Functions"
    'Function calculates:
    '-Scale s
    Protected Function UpdateScale(ByVal c As Object) As Boolean 'C As Object

        'PRINT - Preview Control
        If prevMode = enPrevGraphicsMode.screen Then
            ' Set scale (SmartScale)
            If (c.Height - Margin * 2 > 0) And (c.Width - Margin * 2 > 0) Then
                ' Screen scale: the full extent (length plus both 43 mm overhangs) must fit the
                ' width inside the margins, so width 1360 with Margin 10 gives s = 1340 / 2680 =
                ' 0.5. Height is only checked to be larger than both margins; if that check fails,
                ' False makes DrawPreview draw nothing.
                s = CSng((c.Width - Margin * 2) / (systemLaenge + GabelAchseOffset * 2))

                'global variables for dimension line-offset to reference beam system (changes with scale)
                Dim dLO, dLG As Integer
                dLO = 330
                dLG = 70

                DimLineOffset = dLO '120 for print, 330 for screen
                ' Below s = 0.2 the offset grows as 0.2 / s, so on screen it never gets shorter
                ' than 0.2 * 330 = 66 units. For example, s = 0.1 gives 660 mm, still 66 units.
                ' The Integer assignment rounds the result.
                If s < 0.2 Then
                    DimLineOffset = ((0.2 / s) * dLO) '120 for print, 330 for screen
                Else
                    DimLineOffset = dLO
                End If
                ' The gap between the two chains gets the same kind of floor: below s = 0.3 it
                ' becomes (0.3 / s) * 70. For example, s = 0.15 gives 140 mm, which is 21 units,
                ' as at s = 0.3.
                If s < 0.3 Then
                    DimLinesGap = ((0.3 / s) * dLG) '50 for print, 100 for screen
                Else
                    DimLinesGap = dLG
                End If

                Return True
            Else
                Return False
            End If

        Else 'PAGESETUP; PRINT PREVIEW DIALOG & PRINT
            'SmartScale
            If (c.Height > 0) And (c.Width > 0) Then
                ' Print scale has no margin term, since DrawPreview has set Margin to 0; the page
                ' width is spread over 2680 mm. DimLineOffset is raised only when below 330, so
                ' the 500 set by DrawPreview stays, and DimLinesGap keeps its print value.
                s = CSng(c.Width / (systemLaenge + GabelAchseOffset * 2))
                Dim dLO, dLG As Integer
                dLO = 330
                dLG = 70

                If DimLineOffset < dLO Then DimLineOffset = dLO '120 for print, 330 for screen

                Return True
            Else
                Return False
            End If
        End If


    End Function
#End Region

#Region "Draw Functions"
    ''' <summary>
    ''' Draws one full preview. Order matters: scale and bounding box come first because they set s
    ''' and DetanAchse_Y, then the bar, end pieces, lock nuts, Muffen and dimension chains, and the
    ''' centre line last. Any exception in the Try is swallowed and leaves a partial drawing. The
    ''' Finally block always restores the fields a print pass changed, even after the early Exit Sub
    ''' for a container with no size.
    ''' </summary>
    Public Sub DrawPreview(ByVal g As Graphics, ByVal c As Object)


        '==========================================
        'OutSource Globals  - USED FOR DYNAMIC OFFSETS!?!?!
        '==========================================
        Dim TempMargin As Integer = Margin
        ' Copies of the fields that a print pass overrides. They are written back in the
        ' Finally block.
        Dim TempDimLineOffset As Integer = Me.DimLineOffset
        Dim TempDimLinesGap As Integer = Me.DimLinesGap
        Dim TempDimHelpLinesOffset As Integer = Me.DimHelpLinesOffset
        ' Copies the arrow cap's size instead of keeping the object itself, because the print
        ' branch changes the original's Width and Height in place.
        Dim TempMyArrowCap As AdjustableArrowCap = New AdjustableArrowCap(Me.myArrowCap.Width, Me.myArrowCap.Height, True)
        Dim TempFontMText As Font = New Font(Me.fontMText.FontFamily.Name, Me.fontMText.Size, Me.fontMText.Style)
        Dim TempbDickeLinie As Boolean = Me.bDickeLinie
        '==========================================

        If prevMode = enPrevGraphicsMode.print Then 'for pagesetup, printpreviewdialog & print!!
            ' Print layout uses fixed millimetre distances instead of the screen values, no
            ' margin, 8 x 8 filled arrow caps and a 10 pt regular font; the Finally block undoes
            ' all of these.
            Margin = 0
            DimLineOffset = 500 '500mm Vorgabe, da 330 zu wenig für RAL Anforderung!
            DimLinesGap = 100 '100mm Vorgabe für RAL
            DimHelpLinesOffset = 1
            'Arrow
            myArrowCap.Width = 8
            myArrowCap.Height = 8
            myArrowCap.Filled = True
            pDimLines.CustomStartCap = myArrowCap
            pDimLines.CustomEndCap = myArrowCap
            fontMText = New Font(fontMText.FontFamily.Name, 10.0F, FontStyle.Regular)
            bDickeLinie = False
        End If
        'PRINT PREVIEW FUNCTION
        Dim ptAnchor As New PointF(0, 0)
        ' The 260 mm length kept free at the centre for a Kreisscheibe: dimension segment e and
        ' the Muffe positions around a Kreisscheibe subtract it from systemLaenge.
        Dim M_H As Single = 260 'height, m2 height, delegated from screenmodepage

        Try
            ' UpdateScale must run before UpdateBoundingBox, which reads s.
            If UpdateScale(c) = False Then Exit Sub
            UpdateBoundingBox(g, c)

            'Draw Stab
            DrawDetanStab(g, c)


            'DrawGabel
            ptAnchor.X = Margin + GabelAchseOffset * s
            ' Each end piece is anchored at its pivot, 43 mm in from the margin. The right anchor
            ' is mirrored from the container width, and because s was derived from that same width
            ' it lands on the bar's right end. With width 1360, Margin 10 and s 0.5: 1360 - (10 +
            ' 21.5) = 1328.5 = 10 + 21.5 + 1297.
            ptAnchor.Y = DetanAchse_Y
            Select Case GabelMode
                Case 1
                    'links
                    DrawDetanGabel(g, c, ptAnchor, False)
                    'rechts
                    ptAnchor.X = c.width - (Margin + GabelAchseOffset * s)
                    ' Passing True mirrors the piece horizontally about its pivot, so the
                    ' right-hand piece faces inward like the left one.
                    DrawDetanGabel(g, c, ptAnchor, True)
                Case 2
                    'links
                    DrawDetanGabel(g, c, ptAnchor, False)
                    'rechts
                    ptAnchor.X = c.width - (Margin + GabelAchseOffset * s)
                    DrawDetanSpaten(g, c, ptAnchor, True)
                Case 3
                    'links
                    DrawDetanSpaten(g, c, ptAnchor, False)
                    'rechts
                    ptAnchor.X = c.width - (Margin + GabelAchseOffset * s)
                    DrawDetanGabel(g, c, ptAnchor, True)
                Case 4
                    'links
                    DrawDetanSpaten(g, c, ptAnchor, False)
                    'rechts
                    ptAnchor.X = c.width - (Margin + GabelAchseOffset * s)
                    DrawDetanSpaten(g, c, ptAnchor, True)
                Case 0 'Keine Gabel

            End Select


            'Draw Kontermutter
            ptAnchor.X = Margin + sizGabel.Width * s
            ' Lock nuts start 160 mm in from each side, where an end-piece outline ends (43 mm
            ' behind the pivot plus 117 mm in front of it); the mirrored right-hand nut extends
            ' leftward.
            ptAnchor.Y = DetanAchse_Y
            Select Case GabelMode
                Case 1
                    'left
                    DrawDetanKontMutter_Standardmuffe(g, c, ptAnchor, False)
                    'right
                    ptAnchor.X = c.width - (Margin + sizGabel.Width * s)
                    DrawDetanKontMutter_Standardmuffe(g, c, ptAnchor, True)
                Case 0
                    '       nothing HERE
                Case Else
                    'left
                    DrawDetanKontMutter_Standardmuffe(g, c, ptAnchor, False)
                    'right
                    ptAnchor.X = c.width - (Margin + sizGabel.Width * s)
                    DrawDetanKontMutter_Standardmuffe(g, c, ptAnchor, True)
            End Select


            'Draw Muffe, Kreuzmuffe, Kreisscheibe
            Select Case MuffenAnzahl
                Case 0 'keine Muffe!
                    If MitKreisscheibe = True Then
                        ' Positions are measured from the left pivot. A Kreisscheibe or Kreuzmuffe
                        ' on its own, or a single Muffe, sits at the middle: 1297 mm for the
                        ' default length.
                        ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * 0.5F * s
                        ptAnchor.Y = DetanAchse_Y
                        DrawDetanKreisscheibe_Basic(g, c, ptAnchor)
                    ElseIf MitKreuzmuffe = True Then
                        ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * 0.5F * s
                        ptAnchor.Y = DetanAchse_Y
                        DrawDetanKreuzMuffe(g, c, ptAnchor)
                    Else
                    End If
                Case 1
                    ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * 0.5F * s
                    ptAnchor.Y = DetanAchse_Y
                    DrawDetanMuffe(arrMuffentyp(0), g, c, ptAnchor)
                Case 2
                    If MitKreisscheibe = True Then
                        ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * 0.5F * s
                        ptAnchor.Y = DetanAchse_Y
                        DrawDetanKreisscheibe_Basic(g, c, ptAnchor)
                        ' Two Muffen around a Kreisscheibe sit halfway along each outer part:
                        ' (2594 - 260) * 0.25 = 583.5 mm from each pivot.
                        ptAnchor.X = Margin + GabelAchseOffset * s + (systemLaenge - M_H) * 0.25F * s
                        ptAnchor.Y = DetanAchse_Y
                        DrawDetanMuffe(arrMuffentyp(0), g, c, ptAnchor)
                        ptAnchor.X = Margin + GabelAchseOffset * s + (systemLaenge - (systemLaenge - M_H) * 0.25F) * s
                        DrawDetanMuffe(arrMuffentyp(1), g, c, ptAnchor)

                    ElseIf MitKreuzmuffe = True Then
                        ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * 0.5F * s
                        ptAnchor.Y = DetanAchse_Y
                        DrawDetanKreuzMuffe(g, c, ptAnchor)
                        'links
                        ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * 0.25F * s
                        ptAnchor.Y = DetanAchse_Y
                        DrawDetanMuffe(arrMuffentyp(0), g, c, ptAnchor)
                        'rechts
                        ptAnchor.X = Margin + GabelAchseOffset * s + (systemLaenge - (systemLaenge * 0.25F)) * s
                        DrawDetanMuffe(arrMuffentyp(1), g, c, ptAnchor)

                    Else

                        ' Without a centre piece, two Muffen split the length into thirds, at
                        ' 864.67 and 1729.33 mm; the second is placed by adding one third to the
                        ' first.
                        ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge / 3 * s
                        ptAnchor.Y = DetanAchse_Y
                        DrawDetanMuffe(arrMuffentyp(0), g, c, ptAnchor)
                        ptAnchor.X = ptAnchor.X + systemLaenge / 3 * s
                        DrawDetanMuffe(arrMuffentyp(1), g, c, ptAnchor)
                    End If
                Case 3
                    ' Three Muffen: slot 1 goes in the middle, slot 0 at the quarter point and
                    ' slot 2 at three quarters.
                    ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * 0.5F * s
                    ptAnchor.Y = DetanAchse_Y
                    DrawDetanMuffe(arrMuffentyp(1), g, c, ptAnchor)
                    'links
                    ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * 0.25F * s
                    ptAnchor.Y = DetanAchse_Y
                    DrawDetanMuffe(arrMuffentyp(0), g, c, ptAnchor)
                    'rechts
                    ptAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * 0.75F * s
                    DrawDetanMuffe(arrMuffentyp(2), g, c, ptAnchor)

            End Select
            'Bemaßung
            'DBL: Y - Coord.
            Dim dblY As Single = DetanAchse_Y + DimLineOffset * s - DimLinesGap * s

            'Bemaßung 1. Stabbereich
            Select Case MuffenAnzahl
                Case 0 'no Muffen
                    If MitKreisscheibe = True Then
                        'TEILBEREICHE LEFT
                        '* Lichtes Mass von der Aufl.-Kante bis zum Rand der Kreisscheibe

                        ptStart = New PointF(Margin + GabelAchseOffset * s, dblY)
                        ' Segment a is (2594 - 260) / 2 = 1167 mm up to the Kreisscheibe part, e
                        ' is the 260 mm part, and b is the remaining 1167 mm.
                        ptEnd = New PointF(Margin + GabelAchseOffset * s + ((systemLaenge - M_H) / 2S) * s, dblY)
                        DrawDetanDimLine(g, c, ptStart, ptEnd, -1, "a")

                        '* KreisscheibenLänge - separat bemassen

                        ptStart.X = ptEnd.X
                        ptEnd.X = ptStart.X + (M_H) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "e")

                        '* Restmaß bis zur Auflagekante rechts
                        ptStart.X = ptEnd.X
                        ptEnd.X = ptStart.X + ((systemLaenge - M_H) / 2S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "b")

                    ElseIf MitKreuzmuffe = True Then

                        '* 1. Hälfte bis Stabmitte
                        ptStart = New PointF(Margin + GabelAchseOffset * s, dblY)
                        ptEnd = New PointF(Margin + GabelAchseOffset * s + (systemLaenge / 2S) * s, dblY)
                        DrawDetanDimLine(g, c, ptStart, ptEnd, -1, "a")

                        '* 2. Hälfte ab Stabmitte
                        ptStart = ptEnd
                        ptEnd.X = ptStart.X + (systemLaenge / 2S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "b")
                    Else

                    End If

                Case 1 '1 Muffe
                    '* 1. Hälfte bis Stabmitte
                    ptStart = New PointF(Margin + GabelAchseOffset * s, dblY)
                    ptEnd = New PointF(Margin + GabelAchseOffset * s + (systemLaenge / 2S) * s, dblY)
                    DrawDetanDimLine(g, c, ptStart, ptEnd, -1, "a")

                    '* 2. Hälfte ab Stabmitte
                    ptStart = ptEnd
                    ptEnd.X = ptStart.X + (systemLaenge / 2S) * s

                    DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "b")

                Case 2 '2 Muffen
                    If MitKreisscheibe = True Then
                        'TEILBEREICHE LEFT
                        ptStart = New PointF(Margin + GabelAchseOffset * s, dblY)
                        ' Four segments of (2594 - 260) / 4 = 583.5 mm, with the 260 mm part e
                        ' after the second; the labels read a, b, e, c, d from the left.
                        ptEnd = New PointF(Margin + GabelAchseOffset * s + ((systemLaenge - M_H) / 4S) * s, dblY)
                        DrawDetanDimLine(g, c, ptStart, ptEnd, -1, "a")

                        '* 2.Teilmaß
                        ptStart.X = ptEnd.X
                        ptEnd.X = ptStart.X + ((systemLaenge - M_H) / 4S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "b")

                        '* KreisscheibenLänge - separat bemassen
                        ptStart.X = ptEnd.X
                        ptEnd.X = ptStart.X + (M_H) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "e")


                        '* 3.Teilmaß
                        ptStart.X = ptEnd.X
                        ptEnd.X = ptStart.X + ((systemLaenge - M_H) / 4S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "c")

                        '* 4.Teilmaß
                        ptStart.X = ptEnd.X
                        ptEnd.X = ptStart.X + ((systemLaenge - M_H) / 4S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "d")
                    ElseIf MitKreuzmuffe = True Then
                        '* 1.Teilmaß
                        ptStart = New PointF(Margin + GabelAchseOffset * s, dblY)
                        ' Four quarter segments of 2594 / 4 = 648.5 mm, meeting at the two Muffen
                        ' and at the Kreuzmuffe's centre.
                        ptEnd = New PointF(Margin + GabelAchseOffset * s + ((systemLaenge) / 4S) * s, dblY)
                        DrawDetanDimLine(g, c, ptStart, ptEnd, -1, "a")

                        '* 2.Teilmaß
                        ptStart = ptEnd
                        ptEnd.X = ptStart.X + ((systemLaenge) / 4S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "b")

                        '* 3.Teilmaß
                        ptStart = ptEnd
                        ptEnd.X = ptStart.X + ((systemLaenge) / 4S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "c")

                        '* 4.Teilmaß
                        ptStart = ptEnd
                        ptEnd.X = ptStart.X + ((systemLaenge) / 4S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "d")
                    Else
                        '* 1.Teilmaß
                        ptStart = New PointF(Margin + GabelAchseOffset * s, dblY)
                        ' Three segments of 2594 / 3 = 864.67 mm, meeting at the two Muffen.
                        ptEnd = New PointF(Margin + GabelAchseOffset * s + ((systemLaenge) / 3S) * s, dblY)
                        DrawDetanDimLine(g, c, ptStart, ptEnd, -1, "a")

                        '* 2.Teilmaß
                        ptStart = ptEnd
                        ptEnd.X = ptStart.X + ((systemLaenge) / 3S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "b")

                        '* 3.Teilmaß
                        ptStart = ptEnd
                        ptEnd.X = ptStart.X + ((systemLaenge) / 3S) * s
                        DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "c")
                    End If
                Case 3 '3 Muffen
                    '* 1.Teilmaß
                    ptStart = New PointF(Margin + GabelAchseOffset * s, dblY)
                    ptEnd = New PointF(Margin + GabelAchseOffset * s + ((systemLaenge) / 4S) * s, dblY)
                    DrawDetanDimLine(g, c, ptStart, ptEnd, -1, "a")

                    '* 2.Teilmaß
                    ptStart = ptEnd
                    ptEnd.X = ptStart.X + ((systemLaenge) / 4S) * s
                    DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "b")

                    '* 3.Teilmaß
                    ptStart = ptEnd
                    ptEnd.X = ptStart.X + ((systemLaenge) / 4S) * s
                    DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "c")

                    '* 4.Teilmaß
                    ptStart = ptEnd
                    ptEnd.X = ptStart.X + ((systemLaenge) / 4S) * s
                    DrawDetanDimLine(g, c, ptStart, ptEnd, 0, "d")
            End Select




            'Detan System Gesamtlänge
            ptStart = New PointF(Margin + GabelAchseOffset * s, DetanAchse_Y + DimLineOffset * s)
            ' Overall length from pivot to pivot, drawn DimLineOffset below the axis with
            ' extension lines at both ends (mode 2). A GabelMode outside 0 to 4 skips this
            ' dimension entirely.
            ptEnd = New PointF(Margin + GabelAchseOffset * s + systemLaenge * s, DetanAchse_Y + DimLineOffset * s)

            Select Case GabelMode
                Case 0
                    DrawDetanDimLine(g, c, ptStart, ptEnd, 2, Me.arrClassStrings(4))
                Case 1, 2, 3, 4 'Gabel-Gabel, Gabel-Spaten, Spaten-Gabel, Spaten-Spaten
                    DrawDetanDimLine(g, c, ptStart, ptEnd, 2, Me.arrClassStrings(0))
                Case Else
            End Select


            'Zentralachse
            DrawDetanAchse(g, c)

        Catch ex As Exception 'OnError

        Finally
            '======================
            'OutSourced Globals  - USED FOR DYNAMIC OFFSETS!?!?!
            '======================
            Margin = TempMargin
            DimLineOffset = TempDimLineOffset
            DimLinesGap = TempDimLinesGap
            DimHelpLinesOffset = TempDimHelpLinesOffset
            ' The arrow cap and the font are rebuilt from the copies and reassigned, so pDimLines
            ' no longer carries the 8 x 8 print cap after a print pass.
            myArrowCap = New AdjustableArrowCap(TempMyArrowCap.Width, TempMyArrowCap.Height, TempMyArrowCap.Filled)
            pDimLines.CustomStartCap = myArrowCap
            pDimLines.CustomEndCap = myArrowCap
            fontMText = New Font(TempFontMText.FontFamily.Name, TempFontMText.Size, TempFontMText.Style)
            bDickeLinie = TempbDickeLinie
        End Try

    End Sub
    ''' <summary>
    ''' Width spans the length plus both 43 mm overhangs. Height keeps half the Kreisscheibe (173
    ''' mm) above the axis and 330 mm below it, plus the unscaled help-line offset. The axis then
    ''' sits 173 mm below the top of this box, which is centred vertically in c. With c.Height 400,
    ''' s 0.5 and offset 4, height is 255.5 and axis Y = 200 - 127.75 + 86.5 = 158.75.
    ''' </summary>
    Protected Sub UpdateBoundingBox(ByVal g As Graphics, ByVal c As Object)
        sizBoundBox.Width = ((systemLaenge + GabelAchseOffset * 2) * s)
        Dim KdnDistance As Single = 330S
        sizBoundBox.Height = ((sizKreischeibe.Height / 2S) + KdnDistance) * s + DimHelpLinesOffset

        DetanAchse_Y = (c.Height / 2) - (sizBoundBox.Height / 2S) + (sizKreischeibe.Height / 2S) * s
    End Sub

    ''' <summary>
    ''' Draws a Gabel with its pivot at ptAnchor: the body outline, a bolt circle at the pivot and a
    ''' lever around it. After TranslateTransform all coordinates are relative to the pivot, so
    ''' ScaleTransform(-1, 1) flips the piece about the pivot.
    ''' </summary>
    Protected Sub DrawDetanGabel(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal mirror As Boolean)
        gs = g.Save()
        path.Reset()

        Dim arcRadius As Single = 15S

        Dim ArcRect As RectangleF = New RectangleF(0, 0, 1, 1)

        g.TranslateTransform(ptAnchor.X, ptAnchor.Y)

        If mirror = True Then
            g.ScaleTransform(-1, 1)     'mirror
        End If

        'Reset Anchor to 0,0
        ptAnchor = New PointF(0, 0)

        'Move anchor to left upper edge of handle
        ptAnchor.X = ptAnchor.X - (GabelAchseOffset * s)
        ' The local origin is now the pivot; the outline's top-left corner lies 43 mm behind it
        ' and half the 75 mm height above it.
        ptAnchor.Y = ptAnchor.Y - (sizGabel.Height / 2S) * s

        If bDickeLinie = True Then
            p.Width = 2
        End If
        'Draw Gabel Body
        path.Reset()
        'Arc
        ArcRect.X = ptAnchor.X
        ArcRect.Y = ptAnchor.Y
        ArcRect.Width = (sizGabel.Height * s)
        ArcRect.Height = ArcRect.Width
        ' Rounds the back end with a 75 mm circle that starts at 90 degrees (the bottom) and
        ' sweeps 180 degrees through the far side to the top.
        path.AddArc(ArcRect, 90, 180)
        '1
        ptStart.X = ptAnchor.X + (GabelAchseOffset * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptAnchor.X + (GabelAchseOffset * s) + (20S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        '2
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (64S * s)
        ptEnd.Y += (((sizGabel.Height - sizKontMutter.Height) / 2S) * s)
        path.AddLine(ptStart, ptEnd)
        '3
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (33S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        '4
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (sizKontMutter.Height * s)
        path.AddLine(ptStart, ptEnd)
        '5
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (33S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        '6
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (64S * s)
        ptEnd.Y += ((sizGabel.Height - sizKontMutter.Height) / 2S) * s
        path.AddLine(ptStart, ptEnd)

        ' CloseFigure joins the last bottom point back to the start of the arc, which closes the
        ' lower edge.
        path.CloseFigure()

        'Draw Gabelshadow & path
        If bShadowed = True Then
            ' Disposes the previous gradient brush before replacing it. The new box covers the
            ' whole 160 x 75 mm piece, so the gradient runs from its top to its bottom.
            LinGradBrush.Dispose()
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizGabel.Width * s, sizGabel.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            Using brFill As New SolidBrush(FillColor_Brighter)
                g.FillPath(brFill, path)
            End Using
        End If
        g.DrawPath(p, path)
        ' Resetting the width here means the bolt and the lever are always drawn with the thin
        ' pen, even when bDickeLinie is on.
        p.Width = 0

        'MuffenLock
        ArcRect.X = ptAnchor.X + (GabelAchseOffset * s) - (arcRadius * s)
        ArcRect.Y = ptAnchor.Y + ((sizGabel.Height / 2S) * s) - (arcRadius * s)
        ArcRect.Width = 2 * arcRadius * s
        ArcRect.Height = ArcRect.Width

        g.FillEllipse(New SolidBrush(BolzenColor), ArcRect)
        g.DrawEllipse(p, ArcRect)

        'DrawExtLeve
        path.Reset()
        ' Lever: an arc of 20 mm radius around the pivot, starting at 45 degrees and sweeping 270,
        ' so it ends at 315 degrees, above and in front of the pivot.
        ArcRect.X = -(arcRadius + 5S) * s
        ArcRect.Y = -(arcRadius + 5S) * s
        ArcRect.Width = ((2 * arcRadius) + 10S) * s
        ArcRect.Height = ArcRect.Width

        path.AddArc(ArcRect, 45, 270)
        Dim pt As PointF = New PointF
        pt.X = path.GetLastPoint.X
        pt.Y = path.GetLastPoint.Y

        '1
        ptStart.X = pt.X
        ptStart.Y = pt.Y
        ' From the end of the arc, 20 mm forward and 8 mm down, then 50 mm straight forward.
        ptEnd.X = ptStart.X + (20S * s)
        ptEnd.Y = ptStart.Y + (8S * s)
        path.AddLine(ptStart, ptEnd)

        '2
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (50S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)


        'DRAW
        g.DrawPath(p, path)
        ' Flipping y about the pivot and drawing the same two segments again gives their mirror
        ' image below the axis, which meets the arc's start at 45 degrees.
        g.ScaleTransform(1, -1) 'vertikal gespiegelt
        path.Reset()
        '1
        ptStart.X = pt.X
        ptStart.Y = pt.Y
        ptEnd.X = ptStart.X + (20S * s)
        ptEnd.Y = ptStart.Y + (8S * s)
        path.AddLine(ptStart, ptEnd)

        '2
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (50S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        'DRAW
        g.DrawPath(p, path)

        'Return to Restore graph state (because we translated ...)
        g.Restore(gs)
        gs = g.Save()
    End Sub
    'Spaten
    Protected Sub DrawDetanSpaten(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal mirror As Boolean)
        ' Draws a Spaten with the same pivot anchoring, back arc and front taper as the Gabel. Its
        ' body instead ends straight 84 mm in front of the pivot, and a 33 mm flange is drawn as a
        ' separate figure. It adds a slot line and an empty white bolt circle, and no lever.
        gs = g.Save()
        path.Reset()

        Dim arcRadius As Single = 15S

        Dim ArcRect As RectangleF = New RectangleF(0, 0, 1, 1)

        g.TranslateTransform(ptAnchor.X, ptAnchor.Y)

        If mirror = True Then
            g.ScaleTransform(-1, 1)     'mirror
        End If

        'Reset Anchor to 0,0
        ptAnchor = New PointF(0, 0)

        'Move anchor to left upper edge of handle
        ptAnchor.X = ptAnchor.X - (GabelAchseOffset * s)
        ptAnchor.Y = ptAnchor.Y - (sizGabel.Height / 2S) * s

        If bDickeLinie = True Then
            p.Width = 2
        End If
        'Draw Gabel Body
        path.Reset()
        'Arc
        ArcRect.X = ptAnchor.X
        ArcRect.Y = ptAnchor.Y
        ArcRect.Width = (sizGabel.Height * s)
        ArcRect.Height = ArcRect.Width
        path.AddArc(ArcRect, 90, 180)
        '1
        ptStart.X = ptAnchor.X + (GabelAchseOffset * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptAnchor.X + (GabelAchseOffset * s) + (20S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        '2  Gabel-Flansch-oben 
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (64S * s)
        ptEnd.Y += (((sizGabel.Height - sizKontMutter.Height) / 2S) * s)
        path.AddLine(ptStart, ptEnd)
        'Gabel-Flansch oben
        Dim o_S As New PointF(ptEnd.X, ptEnd.Y)
        '3
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ' o_S and x_S keep the top and bottom ends of this 46.5 mm edge, because the flange and
        ' the slot line are built from them after path is reset.
        ptEnd.Y += (sizKontMutter.Height * s)
        path.AddLine(ptStart, ptEnd)
        'Gabel-Flansch unten
        Dim x_S As New PointF(ptEnd.X, ptEnd.Y)
        '4
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (64S * s)
        ptEnd.Y += ((sizGabel.Height - sizKontMutter.Height) / 2S) * s
        path.AddLine(ptStart, ptEnd)

        path.CloseFigure()

        'Draw Gabel path
        g.FillPath(New SolidBrush(FillColor_Brighter), path)
        g.DrawPath(p, path)
        'Spatenflansch
        path.Reset()
        '5
        ptStart.X = o_S.X
        ptStart.Y = o_S.Y
        ptEnd.X = ptStart.X + (33S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        '6
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (sizKontMutter.Height * s)
        path.AddLine(ptStart, ptEnd)
        '7
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (33S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        path.CloseFigure()
        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizGabel.Width * s, sizGabel.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)


        'Draw Schlitz
        ptStart.X = o_S.X - 5 * s
        ptStart.Y = o_S.Y + 2 * s
        ptEnd.X = x_S.X - 5 * s
        ptEnd.Y = x_S.Y - 2 * s
        g.DrawLine(p, ptStart, ptEnd)
        p.Width = 0

        'MuffenLock
        ArcRect.X = ptAnchor.X + (GabelAchseOffset * s) - (arcRadius * s)
        ArcRect.Y = ptAnchor.Y + ((sizGabel.Height / 2S) * s) - (arcRadius * s)
        ArcRect.Width = 2 * arcRadius * s
        ArcRect.Height = ArcRect.Width
        'fehlender Bolzenkopf
        g.FillEllipse(New SolidBrush(Color.White), ArcRect)
        g.DrawEllipse(p, ArcRect)


        'Return to Restore graph state (because we translated ...)
        g.Restore(gs)
        gs = g.Save()
    End Sub
    ''' <summary>
    ''' Lock nut for a Vorspannmuffe: a 21 mm full-height block, then a 64 mm part whose top and
    ''' bottom step 4 mm inward, 85 mm in all. It extends from ptAnchor in +x, or in -x when
    ''' mirrored. Unlike the standard version, it leaves gs as restored without saving again.
    ''' </summary>
    Protected Sub DrawDetanKontMutter_Vorspannmuffe(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal mirror As Boolean)
        gs = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        'TranslateTransform
        g.TranslateTransform(ptAnchor.X, ptAnchor.Y)

        If mirror = True Then
            g.ScaleTransform(-1, 1)     'mirror
        End If

        'Reset Anchor to 0,0
        ptAnchor = New PointF(0, 0)

        'Move anchor to left upper edge of mutter
        ptAnchor.Y = ptAnchor.Y - (sizKontMutter.Height / 2S) * s
        path.Reset()
        '
        ptStart.X = ptAnchor.X + (21S * s)
        ptStart.Y = ptAnchor.Y + (sizKontMutter.Height * s)
        ptEnd.X = ptStart.X - (21S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (21S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (64S * s) 'mm
        ptEnd.Y = ptStart.Y + (4S * s) 'mm
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + (sizKontMutter.Height * s) - (4S * s) 'mm
        path.AddLine(ptStart, ptEnd)


        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizKontMutter.Width * s, sizKontMutter.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)
        p.Width = 0
        'Return to Restore graph state (because we translated ...)
        g.Restore(gs)

    End Sub
    ''' <summary>
    ''' Same shape with a 43 mm tapered part: 21 + 43 = 64 mm = sizKontMutter.Width. ptAnchor is the
    ''' nut's face on the axis; callers pass the end of the neighbouring part and set mirror so the
    ''' nut extends away from it.
    ''' </summary>
    Protected Sub DrawDetanKontMutter_Standardmuffe(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal mirror As Boolean)
        gs = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        'TranslateTransform
        g.TranslateTransform(ptAnchor.X, ptAnchor.Y)

        If mirror = True Then
            g.ScaleTransform(-1, 1)     'mirror
        End If

        'Reset Anchor to 0,0
        ptAnchor = New PointF(0, 0)

        'Move anchor to left upper edge of mutter
        ptAnchor.Y = ptAnchor.Y - (sizKontMutter.Height / 2S) * s
        path.Reset()
        '
        ptStart.X = ptAnchor.X + (21S * s)
        ptStart.Y = ptAnchor.Y + (sizKontMutter.Height * s)
        ptEnd.X = ptStart.X - (21S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (21S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (43S * s) 'mm
        ptEnd.Y = ptStart.Y + (4S * s) 'mm
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + (sizKontMutter.Height * s) - (4S * s) 'mm
        path.AddLine(ptStart, ptEnd)


        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizKontMutter.Width * s, sizKontMutter.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)
        p.Width = 0
        'Return to Restore graph state (because we translated ...)
        g.Restore(gs)
        'Reset savestate
        gs = g.Save()
    End Sub

    ''' <summary>
    ''' Draws the bar with its break symbols. It first computes up to four symbol positions for the
    ''' current layout and cuts each symbol's shape (and any Kreisscheibe square) out of the clip,
    ''' so the bar fill shows breaks there. It then draws thread marks, the symbols again and their
    ''' numbers. The final Restore brings back the clip saved at the start.
    ''' </summary>
    Protected Sub DrawDetanStab(ByVal g As Graphics, ByVal c As Object)

        Dim ptAnchor As New PointF(0, 0)
        Dim ptSymbolAnchor() As PointF = {New PointF(0, 0), New PointF(0, 0), New PointF(0, 0), New PointF(0, 0)}
        gs = g.Save()

        'Draw Stab
        Dim x As Single
        ' An X of 0 marks an unused slot, which the loop at the end skips. A count other than 0 to
        ' 3 leaves all four slots at 0.
        Select Case MuffenAnzahl
            Case Is = 0
                If MitKreisscheibe = True Then
                    Dim sngKreisscheibeD, sngStabbereich As Single
                    sngKreisscheibeD = 346S
                    sngStabbereich = 260S
                    'ExclusionRectangel Kreisscheibe
                    Dim recKreischeibe As RectangleF = New RectangleF((Margin + (sizBoundBox.Width / 2S)) - ((sngKreisscheibeD / 2S) * s), DetanAchse_Y - ((sngKreisscheibeD / 2S) * s), sngKreisscheibeD * s, sngKreisscheibeD * s)
                    g.ExcludeClip(New Region(recKreischeibe))

                    ' Middle of the bar part between a pivot and the 260 mm centre part: (1297 -
                    ' 130) / 2 = 583.5 mm, used from both ends.
                    x = ((systemLaenge / 2S) - (sngStabbereich / 2S)) / 2S 'Schnittsymbolfeld

                    ptSymbolAnchor(0).X = Margin + GabelAchseOffset * s + x * s
                    ptSymbolAnchor(0).Y = DetanAchse_Y
                    ' DrawDetanSchnittSymbol draws the symbol at once and returns the shared path;
                    ' the Region is built from that path before the next call resets it.
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(0))))

                    ptSymbolAnchor(1).X = Margin + GabelAchseOffset * s + (systemLaenge * s) - x * s
                    ptSymbolAnchor(1).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(1))))

                    ptSymbolAnchor(2).X = 0
                    ptSymbolAnchor(3).X = 0
                ElseIf MitKreuzmuffe = True Then
                    'Stababstand links/rechts!!
                    x = (systemLaenge / 4)

                    ptSymbolAnchor(0).X = Margin + GabelAchseOffset * s + (x * s)
                    ptSymbolAnchor(0).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(0))))

                    ptSymbolAnchor(1).X = Margin + GabelAchseOffset * s + (systemLaenge * s) - (x * s)
                    ptSymbolAnchor(1).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(1))))

                    ptSymbolAnchor(2).X = 0
                    ptSymbolAnchor(3).X = 0
                Else
                    ptSymbolAnchor(0).X = Margin + GabelAchseOffset * s + (systemLaenge / 2S * s)
                    ptSymbolAnchor(0).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(0))))

                    ptSymbolAnchor(1).X = 0
                    ptSymbolAnchor(2).X = 0
                    ptSymbolAnchor(3).X = 0
                End If

            Case Is = 1

                'REMOVE MUFFEN
                x = (systemLaenge / 2S) - (2S * sizKontMutter.Width) - (sizMuffeOhneSegel.Width / 2S) - sizGabel.Width + GabelAchseOffset
                ptSymbolAnchor(0).X = Margin + sizGabel.Width * s + sizKontMutter.Width * s + (x / 2S * s)
                ptSymbolAnchor(0).Y = DetanAchse_Y
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(0))))

                ' The right-hand symbol is the same distance in from the right edge of the box.
                ptSymbolAnchor(1).X = Margin + sizBoundBox.Width - (sizGabel.Width * s) - (sizKontMutter.Width * s) - (x / 2S * s)
                ptSymbolAnchor(1).Y = DetanAchse_Y
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(1))))

                ptSymbolAnchor(2).X = 0
                ptSymbolAnchor(3).X = 0
            Case Is = 2
                If MitKreisscheibe = True Then
                    Dim sngKreisscheibeD, sngStabbereich As Single
                    sngKreisscheibeD = 346S
                    sngStabbereich = 260S
                    'ExclusionRectangel Kreisscheibe
                    Dim recKreischeibe As RectangleF = New RectangleF((Margin + (sizBoundBox.Width / 2S)) - ((sngKreisscheibeD / 2S) * s), DetanAchse_Y - ((sngKreisscheibeD / 2S) * s), sngKreisscheibeD * s, sngKreisscheibeD * s)
                    g.ExcludeClip(New Region(recKreischeibe))

                    'REMOVE MUFFEN
                    x = (systemLaenge - sngStabbereich) / 4S - (2S * sizKontMutter.Width) - (sizMuffeOhneSegel.Width / 2S) - sizGabel.Width + GabelAchseOffset
                    ptSymbolAnchor(0).X = Margin + sizGabel.Width * s + sizKontMutter.Width * s + (x / 2S * s)
                    ptSymbolAnchor(0).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(0))))

                    Dim y As Single
                    y = x
                    ' Works back from the centre: 130 mm to the Kreisscheibe pivot, 117 mm of end
                    ' piece (160 - 43), 64 mm of lock nut, then half the gap. With the defaults,
                    ' 1340 - 130 - 117 - 64 - 139.25 = 889.75 mm from the box edge; slot 2 mirrors
                    ' it.
                    ptSymbolAnchor(1).X = Margin + (sizBoundBox.Width / 2S) - ((sngStabbereich / 2S) * s) - (sizGabel.Width * s) + (GabelAchseOffset * s) - (sizKontMutter.Width * s) - ((y / 2S) * s)
                    ptSymbolAnchor(1).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(1))))

                    'TRICK UEBER MITTE :)
                    ptSymbolAnchor(2).X = Margin + (sizBoundBox.Width / 2S) + ((sngStabbereich / 2S) * s) + (sizGabel.Width * s) - (GabelAchseOffset * s) + (sizKontMutter.Width * s) + ((y / 2S) * s)
                    ptSymbolAnchor(2).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(2))))

                    ptSymbolAnchor(3).X = Margin + sizBoundBox.Width - (sizGabel.Width * s) - (sizKontMutter.Width * s) - (x / 2S * s)
                    ptSymbolAnchor(3).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(3))))
                ElseIf MitKreuzmuffe = True Then
                    'REMOVE MUFFEN
                    x = (systemLaenge / 4S) - (2S * sizKontMutter.Width) - (sizMuffeOhneSegel.Width / 2S) - sizGabel.Width + GabelAchseOffset
                    ptSymbolAnchor(0).X = Margin + (sizGabel.Width * s) + (sizKontMutter.Width * s) + ((x / 2S) * s)
                    ptSymbolAnchor(0).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(0))))

                    Dim y As Single
                    y = x
                    ptSymbolAnchor(1).X = Margin + (sizBoundBox.Width / 2S) - ((sizGabel.Width) * s) + (GabelAchseOffset * s) - (sizKontMutter.Width * s) - ((y / 2S) * s)
                    ptSymbolAnchor(1).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(1))))

                    'TRICK UEBER MITTE :)
                    ptSymbolAnchor(2).X = Margin + (sizBoundBox.Width / 2S) + ((sizGabel.Width) * s) - (GabelAchseOffset * s) + (sizKontMutter.Width * s) + ((y / 2S) * s)
                    ptSymbolAnchor(2).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(2))))

                    ptSymbolAnchor(3).X = Margin + sizBoundBox.Width - (sizGabel.Width * s) - (sizKontMutter.Width * s) - (x / 2S * s)
                    ptSymbolAnchor(3).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(3))))
                Else
                    'REMOVE MUFFEN
                    x = systemLaenge / 3S - (2S * sizKontMutter.Width) - (sizMuffeOhneSegel.Width / 2S) - sizGabel.Width + GabelAchseOffset

                    ptSymbolAnchor(0).X = Margin + (sizGabel.Width * s) + (sizKontMutter.Width * s) + ((x / 2S) * s)
                    ptSymbolAnchor(0).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(0))))

                    ptSymbolAnchor(1).X = Margin + GabelAchseOffset * s + (systemLaenge * 0.5F * s)  'Über Symmetrie
                    ptSymbolAnchor(1).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(1))))


                    ptSymbolAnchor(2).X = Margin + sizBoundBox.Width - (sizGabel.Width * s) - (sizKontMutter.Width * s) - (x / 2S * s)
                    ptSymbolAnchor(2).Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(2))))

                    ptSymbolAnchor(3).X = 0
                End If
            Case Is = 3

                'REMOVE MUFFEN
                x = (systemLaenge / 4S) - (2S * sizKontMutter.Width) - (sizMuffeOhneSegel.Width / 2S) - sizGabel.Width + GabelAchseOffset
                ptSymbolAnchor(0).X = Margin + sizGabel.Width * s + sizKontMutter.Width * s + ((x / 2S) * s)
                ptSymbolAnchor(0).Y = DetanAchse_Y
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(0))))

                ptSymbolAnchor(1).X = Margin + GabelAchseOffset * s + (systemLaenge * 0.375F * s)
                ptSymbolAnchor(1).Y = DetanAchse_Y
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(1))))

                ptSymbolAnchor(2).X = Margin + GabelAchseOffset * s + (systemLaenge * 0.625F * s)
                ptSymbolAnchor(2).Y = DetanAchse_Y
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(2))))

                ptSymbolAnchor(3).X = Margin + sizBoundBox.Width - (sizGabel.Width * s) - (sizKontMutter.Width * s) - (x / 2S * s)
                ptSymbolAnchor(3).Y = DetanAchse_Y
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(3))))
        End Select

        'DRAW Stab
        ptAnchor = New PointF(0, 0)
        path.Reset()
        ptAnchor.X = Margin + GabelAchseOffset * s
        ptAnchor.Y = DetanAchse_Y - (sizStab.Height / 2S) * s
        ' The bar spans the full systemLaenge from pivot to pivot and is 30 mm thick around the
        ' axis; the clip set above breaks it at the symbols.
        path.AddRectangle(New RectangleF(ptAnchor.X, ptAnchor.Y, systemLaenge * s, sizStab.Height * s))

        If bDickeLinie = True Then
            p.Width = 2
        End If
        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, systemLaenge * s, sizStab.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If
        g.DrawPath(p, path)

        'DRAW Stab - Schraubenseite drehmarkieren
        Dim pt1 As New PointF(0, 0)
        pt1.X = ptAnchor.X
        pt1.Y = ptAnchor.Y

        Dim pt2 As New PointF(0, 0)
        pt2.X = pt1.X
        pt2.Y = pt1.Y + (sizStab.Height * s)

        ' Eleven lines (0 to 10), 6 mm apart, mark the first 60 mm at each bar end whose thread
        ' type is not ohne.
        Dim cc As Integer = 10
        If Gewindetyp_Links <> enGewindetyp.ohne Then
            For i As Integer = 0 To cc
                g.DrawLine(p, pt1, pt2)
                pt1.X = pt1.X + (6S * s)
                pt2.X = pt1.X
            Next
        End If

        'RIGHT
        pt1.X = ptAnchor.X
        pt1.Y = ptAnchor.Y
        pt2.X = pt1.X
        pt2.Y = pt1.Y + (pt2.Y - pt1.Y)
        ' Mirrors about x = c.Width / 2, so the same loop from the left end draws at the right
        ' end: x maps to c.Width - x, which is the bar's right end because the margins on both
        ' sides are equal.
        g.TranslateTransform(c.Width, 0)
        g.ScaleTransform(-1, 1)
        If Gewindetyp_Rechts <> enGewindetyp.ohne Then
            For i As Integer = 0 To cc
                g.DrawLine(p, pt1, pt2)
                pt1.X = pt1.X + (6S * s)
                pt2.X = pt1.X
            Next
        End If
        ' ResetTransform also drops any transform g had on entry; only the Restore at the end
        ' brings it back.
        g.ResetTransform()

        'DRAW Markieranker - posSTabbezeichnung anchor
        For y As Integer = 0 To ptSymbolAnchor.GetLength(0) - 1
            If ptSymbolAnchor(y).X <> 0 Then
                'Draw Schnittsymbol
                DrawDetanSchnittSymbol(g, c, ptSymbolAnchor(y))
                'Draw Stabnummer
                DrawDetanStabNummer(g, c, ptSymbolAnchor(y), (y + 1))
            End If
        Next
        p.Width = 0
        'DrawBeam & Return to Restore graph state (because we translated ...)
        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' The size of text in millimetres, the unit of a print: measured in pixels on a bitmap, as
    ''' Mono's MeasureString gives pixels whatever the page unit, and turned into millimetres.
    ''' </summary>
    Friend Shared Function PrintTextSize(ByVal text As String, ByVal font As Font) As SizeF
        Using g As Graphics = Graphics.FromImage(New Bitmap(1, 1))
            Dim size As SizeF = g.MeasureString(text, font)
            ' Converts pixels to millimetres; for example, 48 pixels at 96 dpi give 48 / 96 * 25.4
            ' = 12.7 mm.
            Return New SizeF(size.Width / g.DpiX * 25.4F, size.Height / g.DpiY * 25.4F)
        End Using
    End Function
    ''' <summary>
    ''' Draws a bar number in a circle above a symbol anchor. In print mode the transform is cleared
    ''' and replaced by a translation to c.X and c.Y, so c must provide X and Y there. The state
    ''' saved in AR is restored at the end in both modes.
    ''' </summary>
    Protected Sub DrawDetanStabNummer(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal stabNummer As Integer)
        Dim AR As System.Drawing.Drawing2D.GraphicsState 'aR = AUXILLARY REGISTER
        AR = g.Save()

        Dim mr As Size 'Marker Rect
        Dim OfSset As Integer
        Dim pt As PointF 'new point
        Dim fSchnittsymbolMaßkette As Font
        Dim strnumber As String = ""
        'Ermitteln ob KdPrägung mitgegeben wurde
        If KdnPraegung = "" Then
            strnumber = stabNummer.ToString
        Else
            strnumber = KdnPraegung.Trim & "-" & stabNummer.ToString
        End If
        Dim stringSize As SizeF
        If Me.prevMode = enPrevGraphicsMode.print Then
            g.ResetTransform()
            g.TranslateTransform(c.X, c.Y)

            'print
            fSchnittsymbolMaßkette = New Font("Arial", 8, FontStyle.Bold)
            stringSize = PrintTextSize(strnumber, fSchnittsymbolMaßkette)

            'Create Stringrect
            mr = New Size(1.3 * stringSize.Width, 1.3 * stringSize.Height)
            If mr.Width < mr.Height Then
                mr.Width = mr.Height
            End If
            'OffSet
            OfSset = 6  'for print
            pt = New PointF(ptAnchor.X, ptAnchor.Y - OfSset)
        Else
            'Screen
            fSchnittsymbolMaßkette = New Font("Arial", 10, FontStyle.Bold)
            stringSize = g.MeasureString(strnumber, fSchnittsymbolMaßkette)

            'Create Stringrect
            mr = New Size(1.3 * stringSize.Width, 1.3 * stringSize.Height)
            If mr.Width < mr.Height Then
                mr.Width = mr.Height
            End If
            'OffSet
            OfSset = 1.2 * mr.Height  'for Screen
            pt = New PointF(ptAnchor.X, ptAnchor.Y - OfSset)
        End If
        'Marker-Kreis
        Using pMarker As New Pen(Color.Black, p.Width)
            ' The marker pen takes the current width of p, which is 2 when DrawDetanStab runs with
            ' bDickeLinie on.
            g.DrawEllipse(pMarker, New RectangleF(pt.X - (mr.Width / 2.0), pt.Y - (mr.Height / 2.0), mr.Width, mr.Height))
        End Using

        'Stringtext einfügen
        If Me.prevMode = enPrevGraphicsMode.print Then
            ' The text is centred in the circle by moving half its measured size left and up;
            ' print draws through SellaVia.FString and screen through DrawString.
            Call New SellaVia.FString().Draw(strnumber, g, fSchnittsymbolMaßkette, Brushes.Black, pt.X - CSng((stringSize.Width / 2S)), pt.Y - CSng(stringSize.Height / 2S))
        Else
            Using brMarker As New SolidBrush(Color.Black)
                g.DrawString(strnumber, fSchnittsymbolMaßkette, brMarker, pt.X - CSng((stringSize.Width / 2S)), pt.Y - CSng(stringSize.Height / 2S))
            End Using
        End If
        fSchnittsymbolMaßkette.Dispose()

        g.ResetTransform()

        g.Restore(AR)
    End Sub
    ''' <summary>
    ''' Draws one labelled dimension: text at the middle of the segment, arrowheads at both ends,
    ''' the line with a gap around the text, and the extension lines chosen by BegrLinieModus.
    ''' ptStart and ptEnd are ByVal PointF parameters that hide the fields of the same name, so the
    ''' caller's points are not changed.
    ''' </summary>
    Protected Sub DrawDetanDimLine(ByVal g As Graphics, ByVal c As Object, ByVal ptStart As PointF, ByVal ptEnd As PointF, ByVal BegrLinieModus As Integer, ByVal text As String)
        gs = g.Save()
        p.Width = 0

        'DrawMLine
        strMText = text
        ' On screen the text is centred on the middle point by f. Print measures in millimetres
        ' and passes an explicit top-left corner instead.
        Dim mr As SizeF = g.MeasureString(strMText, fontMText)
        If prevMode = enPrevGraphicsMode.print Then
            mr = PrintTextSize(strMText, fontMText)
            Call New SellaVia.FString().Draw(strMText, g, fontMText, Brushes.Black, ptStart.X + ((ptEnd.X - ptStart.X) / 2S) - mr.Width / 2S, ptStart.Y - mr.Height / 2S)
        Else
            g.DrawString(strMText, fontMText, New SolidBrush(Color.Black), ptStart.X + ((ptEnd.X - ptStart.X) / 2S), ptStart.Y, f)
        End If

        'Calc Points for offsetted diml (ptDiml)
        Dim ptDimlStart As New PointF(ptStart.X + DimHelpLinesOffset, ptStart.Y)
        Dim ptDimlEnd As New PointF(ptEnd.X - DimHelpLinesOffset, ptEnd.Y)
        'Clear DimlineRect => Important for realistic dimension line
        ' Cuts the text box out of the clip so the line stops at the label. The Single values
        ' are rounded to whole pixels for Rectangle.
        g.ExcludeClip(New Rectangle(ptStart.X + (((ptEnd.X - ptStart.X) / 2S) - (mr.Width / 2S)), ptStart.Y - (mr.Height / 2S), mr.Width, mr.Height))

        'PrintOffSetMode
        Dim offSet As Integer = printRes / 25.4 'ptmm

        'Draw text and dimensionline and arrows
        If prevMode = enPrevGraphicsMode.screen Then
            DrawArrowCap(g, c, ptStart, 7, 7, False)
            DrawArrowCap(g, c, ptEnd, 7, 7, True)
        Else
            If printContr = enPrintControllerType.PagePreview Then
                DrawArrowCap(g, c, ptStart, 2, 2, False)
                DrawArrowCap(g, c, ptEnd, 2, 2, True)
            Else
                DrawArrowCap(g, c, ptStart, 2, 2, False)
                DrawArrowCap(g, c, ptEnd, 2, 2, True)
            End If
        End If
        ' Setting plain caps removes any custom caps from pDimLines, so the arrowheads come
        ' only from DrawArrowCap (each cap on its own: Mono's SetLineCap keeps custom caps).
        pDimLines.StartCap = Drawing2D.LineCap.Flat : pDimLines.EndCap = Drawing2D.LineCap.Flat
        g.DrawLine(pDimLines, ptStart, ptEnd)
        pDimLines.SetLineCap(Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.DashCap.Flat)

        ' ResetClip removes the text gap, and any clip set earlier, before the extension lines are
        ' drawn; the Restore at the end returns the clip g had when this method was called.
        g.ResetClip()

        'DRAW Schnittsymbolmaßkette
        Dim ptHelp As New PointF(0, 0)
        Dim ptArrow As New PointF(0, 0)

        '0=links; 1=rechts; 2=links&rechts
        Select Case BegrLinieModus
            ' Extension lines start 10 mm above the axis and end DimHelpLinesOffset units past the
            ' dimension line. Mode 0 draws the left one, 1 the right one and 2 both; any other
            ' value, such as the -1 that DrawPreview passes for a chain's first segment, draws
            ' none.
            Case 0
                ptHelp.X = ptStart.X
                ptHelp.Y = (DetanAchse_Y - (10S * s))
                ptArrow.X = ptStart.X
                ptArrow.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptHelp, ptArrow)

            Case 1

                ptHelp.X = ptEnd.X
                ptHelp.Y = (DetanAchse_Y - (10S * s))
                ptArrow.X = ptEnd.X
                ptArrow.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptHelp, ptArrow)

            Case 2
                ptHelp.X = ptStart.X
                ptHelp.Y = (DetanAchse_Y - (10S * s))
                ptArrow.X = ptStart.X
                ptArrow.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptHelp, ptArrow)
                ptHelp.X = ptEnd.X
                ptHelp.Y = (DetanAchse_Y - (10S * s))
                ptArrow.X = ptEnd.X
                ptArrow.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptHelp, ptArrow)

        End Select

        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Fills a triangular arrowhead with its tip at ptAnchor. mode is fixed at 0, so the filled
    ''' branch is taken; the local pen p hides the field and is used only by the open-arrow branch.
    ''' Unmirrored, the base lies arrowHeight to the right, so the tip points left as at a line's
    ''' start; mirrored, it points right.
    ''' </summary>
    Protected Sub DrawArrowCap(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal arrowWidth As Single, ByVal arrowHeight As Single, ByVal mirror As Boolean)
        'MODUS 0=solid, 1=open
        Dim mode As Integer = 0

        Dim p As New Pen(Color.Black, 0S)
        Dim AR As Drawing2D.GraphicsState 'aR = AUXILLARY REGISTER
        AR = g.Save()

        Dim ptArrow1 As New PointF(0, 0)
        Dim ptArrow2 As New PointF(0, 0)
        Dim arrowPath As New Drawing2D.GraphicsPath
        If mode = 0 Then

            If mirror = False Then
                'Place End Arrow
                ptArrow1.X = ptAnchor.X
                ptArrow1.Y = ptAnchor.Y

                ' Goes from the tip to the upper base corner, then straight down to the lower
                ' corner; FillPath closes the triangle.
                ptArrow2.X = ptArrow1.X + arrowHeight
                ptArrow2.Y = ptArrow1.Y - (arrowWidth / 2S)
                arrowPath.AddLine(ptArrow1, ptArrow2)


                ptArrow1.X = ptArrow2.X
                ptArrow1.Y = ptArrow2.Y
                ptArrow2.X = ptArrow1.X
                ptArrow2.Y = ptArrow1.Y + arrowWidth
                arrowPath.AddLine(ptArrow1, ptArrow2)

                path.CloseFigure()
                g.FillPath(New SolidBrush(Color.Black), arrowPath)
            Else

                'Place End Arrow - MIRRORED VERSION
                ptArrow1.X = ptAnchor.X
                ptArrow1.Y = ptAnchor.Y

                ptArrow2.X = ptArrow1.X - arrowHeight
                ptArrow2.Y = ptArrow1.Y + (arrowWidth / 2S)
                arrowPath.AddLine(ptArrow1, ptArrow2)

                ptArrow1.X = ptArrow2.X
                ptArrow1.Y = ptArrow2.Y
                ptArrow2.X = ptArrow1.X
                ptArrow2.Y = ptArrow1.Y - arrowWidth
                arrowPath.AddLine(ptArrow1, ptArrow2)

                path.CloseFigure()
                g.FillPath(New SolidBrush(Color.Black), arrowPath)
            End If
        ElseIf mode = 1 Then

            If mirror = False Then
                'Place End Arrow
                ptArrow1.X = ptAnchor.X
                ptArrow1.Y = ptAnchor.Y

                ptArrow2.X = ptArrow1.X + arrowHeight
                ptArrow2.Y = ptArrow1.Y - (arrowWidth / 2S)
                g.DrawLine(p, ptArrow1, ptArrow2)

                ptArrow1.X = ptAnchor.X
                ptArrow1.Y = ptAnchor.Y

                ptArrow2.X = ptArrow1.X + arrowHeight
                ptArrow2.Y = ptArrow1.Y + (arrowWidth / 2S)
                g.DrawLine(p, ptArrow1, ptArrow2)
            Else

                'Place End Arrow - MIRRORED VERSION
                ptArrow1.X = ptAnchor.X
                ptArrow1.Y = ptAnchor.Y

                ptArrow2.X = ptArrow1.X - arrowHeight
                ptArrow2.Y = ptArrow1.Y - (arrowWidth / 2S)
                g.DrawLine(p, ptArrow1, ptArrow2)

                ptArrow1.X = ptAnchor.X
                ptArrow1.Y = ptAnchor.Y

                ptArrow2.X = ptArrow1.X - arrowHeight
                ptArrow2.Y = ptArrow1.Y + (arrowWidth / 2S)
                g.DrawLine(p, ptArrow1, ptArrow2)
            End If
        End If

        g.Restore(AR)
    End Sub
    ''' <summary>
    ''' Draws the dash-dot centre line at DetanAchse_Y from 2 * Margin to c.Width - 2 * Margin. The
    ''' pattern is fixed for screen and for page preview. For other print targets it is multiplied
    ''' by the units per millimetre (12 at 300 dpi), so the 8 dash becomes 96.
    ''' </summary>
    Protected Sub DrawDetanAchse(ByVal g As Graphics, ByVal c As Object)
        p.Width = 0
        'Draw print_Achse

        Dim offSet As Integer = printRes / 25.4 'ptmm
        If prevMode = enPrevGraphicsMode.screen Then
            'dash
            arrDashPattern(0) = 24S
            arrDashPattern(1) = 2S
            arrDashPattern(2) = 1S
            arrDashPattern(3) = 2S
        Else
            If printContr = enPrintControllerType.PagePreview Then
                'dash
                arrDashPattern(0) = 8S
                arrDashPattern(1) = 1S
                arrDashPattern(2) = 0.5F
                arrDashPattern(3) = 1S
            Else
                'dash
                arrDashPattern(0) = 8S * offSet
                arrDashPattern(1) = 1S * offSet
                arrDashPattern(2) = 0.5 * offSet
                arrDashPattern(3) = 1S * offSet
            End If
        End If

        p.DashPattern = arrDashPattern

        'draw
        g.DrawLine(p, Margin * 2, DetanAchse_Y, CSng(c.Width - (Margin * 2)), DetanAchse_Y)
        ' Returns the shared pen to solid so that later parts are not dashed.
        p.DashStyle = Drawing2D.DashStyle.Solid
    End Sub

    ''' <summary>
    ''' Draws the break symbol at ptAnchor.X on the axis and returns its outline in the shared path
    ''' for clipping; only X of ptAnchor is read, Y comes from DetanAchse_Y. It is 20 mm wide and as
    ''' high as the bar. Two grey lens shapes, one at the upper right edge and one at the lower
    ''' left, are each made of two three-point curves bulging 3 mm to either side.
    ''' </summary>
    Protected Function DrawDetanSchnittSymbol(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF) As Drawing2D.GraphicsPath
        p.Width = 0
        path.Reset()

        Dim arcRadius As Single
        Dim schnittSymbolSize As New SizeF(1.0, 1.0)

        schnittSymbolSize.Width = 20
        schnittSymbolSize.Height = sizStab.Height
        arcRadius = 3S

        Dim pt(2) As PointF
        path.Reset()
        'Draw S y m b o l
        '1. Kreis
        pt(0) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s, DetanAchse_Y - ((schnittSymbolSize.Height / 2) * s))
        pt(1) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s + (arcRadius * s), DetanAchse_Y - ((schnittSymbolSize.Height / 4) * s))
        pt(2) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s, DetanAchse_Y)
        path.AddCurve(pt)
        pt(0) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s, DetanAchse_Y)
        pt(1) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s - (arcRadius * s), DetanAchse_Y - ((schnittSymbolSize.Height / 4) * s))
        pt(2) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s, DetanAchse_Y - ((schnittSymbolSize.Height / 2) * s))
        path.AddCurve(pt)
        g.FillPath(New SolidBrush(Color.FromArgb(150, 150, 150)), path)
        g.DrawPath(p, path)

        '2. Kreis
        path.Reset()
        pt(0) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s, DetanAchse_Y)
        pt(1) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s + (arcRadius * s), DetanAchse_Y + ((schnittSymbolSize.Height / 4) * s))
        pt(2) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s, DetanAchse_Y + ((schnittSymbolSize.Height / 2) * s))
        path.AddCurve(pt)
        pt(0) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s, DetanAchse_Y + ((schnittSymbolSize.Height / 2) * s))
        pt(1) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s - (arcRadius * s), DetanAchse_Y + ((schnittSymbolSize.Height / 4) * s))
        pt(2) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s, DetanAchse_Y)
        path.AddCurve(pt)
        g.FillPath(New SolidBrush(Color.FromArgb(150, 150, 150)), path)
        g.DrawPath(p, path)

        '3.  Edge
        Dim edgePointDist As Integer = 1
        path.Reset()
        ptStart.X = ptAnchor.X - (schnittSymbolSize.Width / 2) * s
        ptStart.Y = DetanAchse_Y - ((schnittSymbolSize.Height / 2) * s) - (edgePointDist)
        ptEnd.X = ptStart.X + (schnittSymbolSize.Width * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = DetanAchse_Y - ((schnittSymbolSize.Height / 2) * s)
        path.AddLine(ptStart, ptEnd)

        '4. CURVE
        Dim arcPoints2(4) As PointF

        arcPoints2(0) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s, DetanAchse_Y - ((schnittSymbolSize.Height / 2) * s))
        arcPoints2(1) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s + (arcRadius * s), DetanAchse_Y - ((schnittSymbolSize.Height / 4) * s))
        arcPoints2(2) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s, DetanAchse_Y)
        arcPoints2(3) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s - (arcRadius * s), DetanAchse_Y + ((schnittSymbolSize.Height / 4) * s))
        arcPoints2(4) = New PointF(ptAnchor.X + (schnittSymbolSize.Width / 2) * s, DetanAchse_Y + ((schnittSymbolSize.Height / 2) * s))
        ' The same five points go into the path and are drawn as a curve, so the visible S-curve
        ' matches the clip edge.
        path.AddCurve(arcPoints2)
        g.DrawCurve(p, arcPoints2)

        '5.  EDGE 2
        ptStart.X = ptAnchor.X + (schnittSymbolSize.Width / 2) * s
        ptStart.Y = DetanAchse_Y + ((schnittSymbolSize.Height / 2) * s)
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + edgePointDist
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (schnittSymbolSize.Width * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = DetanAchse_Y + ((schnittSymbolSize.Height / 2) * s)
        path.AddLine(ptStart, ptEnd)

        '6. CURVE 2
        arcPoints2(0) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s, DetanAchse_Y + ((schnittSymbolSize.Height / 2) * s))
        arcPoints2(1) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s - (arcRadius * s), DetanAchse_Y + ((schnittSymbolSize.Height / 4) * s))
        arcPoints2(2) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s, DetanAchse_Y)
        arcPoints2(3) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s + (arcRadius * s), DetanAchse_Y - ((schnittSymbolSize.Height / 4) * s))
        arcPoints2(4) = New PointF(ptAnchor.X - (schnittSymbolSize.Width / 2) * s, DetanAchse_Y - ((schnittSymbolSize.Height / 2) * s))
        path.AddCurve(arcPoints2)
        g.DrawCurve(p, arcPoints2)
        path.CloseFigure()

        Return path
    End Function
    Protected Function DrawDetanSchnittSymbol_Basic(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF) As Drawing2D.GraphicsPath
        p.Width = 0
        path.Reset()
        Dim schnittSymbolSize As New SizeF(1.0, 1.0)

        schnittSymbolSize.Width = 10
        schnittSymbolSize.Height = sizStab.Height + 20

        Dim p_A_e_S As PointF = New PointF(0, 0)
        Dim p_A_S As PointF = New PointF(0, 0)

        p_A_e_S.X = ptAnchor.X - (schnittSymbolSize.Width / 2) * s
        p_A_e_S.Y = ptAnchor.Y - ((schnittSymbolSize.Height / 2) * s)
        p_A_S.X = p_A_e_S.X
        p_A_S.Y = ptAnchor.Y + ((schnittSymbolSize.Height / 2) * s)
        g.DrawLine(p, p_A_e_S, p_A_S)

        p_A_e_S.X = ptAnchor.X + (schnittSymbolSize.Width / 2) * s
        p_A_e_S.Y = ptAnchor.Y - ((schnittSymbolSize.Height / 2) * s)
        p_A_S.X = p_A_e_S.X
        p_A_S.Y = ptAnchor.Y + ((schnittSymbolSize.Height / 2) * s)
        g.DrawLine(p, p_A_e_S, p_A_S)

        p_A_e_S.X = ptAnchor.X - ((schnittSymbolSize.Width / 2) * s)
        p_A_e_S.Y = ptAnchor.Y + ((schnittSymbolSize.Height / 2) * s)
        p_A_S.X = p_A_e_S.X
        p_A_S.Y = ptAnchor.Y - ((schnittSymbolSize.Height / 2) * s)
        path.AddLine(p_A_e_S, p_A_S)

        p_A_e_S.X = p_A_S.X
        p_A_e_S.Y = p_A_S.Y
        p_A_S.X = p_A_e_S.X + (schnittSymbolSize.Width * s)
        p_A_S.Y = p_A_e_S.Y
        path.AddLine(p_A_e_S, p_A_S)

        p_A_e_S.X = p_A_S.X
        p_A_e_S.Y = p_A_S.Y
        p_A_S.X = p_A_e_S.X
        p_A_S.Y = ptAnchor.Y + ((schnittSymbolSize.Height / 2) * s)
        path.AddLine(p_A_e_S, p_A_S)

        path.CloseFigure()


        Return path
    End Function
    ''' <summary>
    ''' Draws a 242 x 54 mm Kreuzmuffe centred on ptAnchor, with lock nuts on both faces. It keeps
    ''' the graphics state in the local AR because the lock-nut calls overwrite gs.
    ''' </summary>
    Protected Sub DrawDetanKreuzMuffe(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        ' Vorsprung oben/unten
        Dim m_VSOU As New SizeF(15S, 4S)
        Dim m_H As Single = sizKontMutter.Height
        Dim m_Diff_M As Single = sizKreuzMuffe.Width - (m_VSOU.Width * 2S)
        Dim AR As Drawing2D.GraphicsState 'aR = AUXILLARY REGISTER
        AR = g.Save()
        gs = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        'Größenlegung Kreuzmuffe in mm
        Dim sngKreuzMuffe As Single = 242S
        Dim sngStabbereich As Single = 48S

        ' Middle span: 242 - 30 - 96 = 116 mm. Less the two 16 mm steps it leaves an 84 mm
        ' recessed centre, so the top edge reads 15 + 48 + 16 + 84 + 16 + 48 + 15 = 242 mm.
        Dim sngStabbereichHalfDiffHalf As Single = sngKreuzMuffe - (m_VSOU.Width * 2S) - (2S * sngStabbereich)
        Dim sizVsoMuf As New SizeF(16S, 4S)

        g.TranslateTransform(ptAnchor.X, ptAnchor.Y)
        ptAnchor = New PointF(0, 0)

        'Move anchor to left upper edge of mutter

        ptAnchor.X = ptAnchor.X - (121S * s)
        ' Moves the anchor to the top-left corner, half of 242 mm and half of 54 mm from the
        ' centre.
        ptAnchor.Y = ptAnchor.Y - (27S * s)
        path.Reset()
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X + (sngStabbereich * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (sizVsoMuf.Width * s)
        ptEnd.Y = ptStart.Y + (sizVsoMuf.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + ((sngStabbereichHalfDiffHalf - (2S * sizVsoMuf.Width)) * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (sizVsoMuf.Width * s)
        ptEnd.Y = ptStart.Y - (sizVsoMuf.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (sngStabbereich * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (m_VSOU.Width * s)
        ptEnd.Y = ptStart.Y + (m_VSOU.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (m_H * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (m_VSOU.Width * s)
        ptEnd.Y = ptStart.Y + (m_VSOU.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (sngStabbereich * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (sizVsoMuf.Width * s)
        ptEnd.Y = ptStart.Y - (sizVsoMuf.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - ((sngStabbereichHalfDiffHalf - (2S * sizVsoMuf.Width)) * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (sizVsoMuf.Width * s)
        ptEnd.Y = ptStart.Y + (sizVsoMuf.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (sngStabbereich * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (m_VSOU.Width * s)
        ptEnd.Y = ptStart.Y - (m_VSOU.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - (m_H * s)
        path.AddLine(ptStart, ptEnd)


        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizKreuzMuffe.Width * s, sizKreuzMuffe.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)

        'MaßLinien
        'left 
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (54S * s)
        g.DrawLine(p, ptStart, ptEnd)

        'right
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s) + (m_Diff_M * s)
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)

        'KontMutter
        'left
        ptAnchor.X = (sngKreuzMuffe / 2S) * s
        ptAnchor.Y = 0

        DrawDetanKontMutter_Standardmuffe(g, c, ptAnchor, False)
        'right
        ptAnchor.X = -(sngKreuzMuffe / 2S) * s
        DrawDetanKontMutter_Standardmuffe(g, c, ptAnchor, True)

        p.Width = 0
        'Return to Restore graph state (because we translated ...)
        g.Restore(AR)
        'Reset savestate
        gs = g.Save()

    End Sub
    ''' <summary>
    ''' Picks the drawing routine by type; a type outside the three cases draws nothing.
    ''' </summary>
    Protected Sub DrawDetanMuffe(ByVal muffenTyp As enMuffentyp, ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        Select Case muffenTyp
            Case Is = enMuffentyp.Standardmuffe
                DrawDetanStandardmuffe(g, c, ptAnchor)
            Case Is = enMuffentyp.StandardmuffeMitSegel
                DrawDetanStandardmuffeMitSegel(g, c, ptAnchor)
            Case Is = enMuffentyp.Vorspannmuffe
                DrawDetanVorspannmuffe(g, c, ptAnchor)
        End Select
    End Sub
    ''' <summary>
    ''' Draws a 120 x 54 mm Vorspannmuffe centred on ptAnchor without translating g, so all
    ''' positions are absolute. It draws the outline with a centred recess on top and bottom, a
    ''' shaded middle slot, and lock nuts on both faces.
    ''' </summary>
    Protected Sub DrawDetanVorspannmuffe(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)


        Dim m_VSOU As New SizeF(15S, 4S)
        Dim m_H As Single = sizKontMutter.Height
        Dim m_Diff_M As Single = sizMuffeOhneSegel.Width - (m_VSOU.Width * 2S)
        Dim sngMufMid As Single = 2S
        ' m_Diff_M = 120 - 30 = 90, so the recess is 90 / 4 - 2 * 2 = 18.5 mm wide and 4 mm deep.
        ' The flats beside it are (90 - 18.5 - 4) / 2 = 33.75 mm, and 33.75 + 2 + 18.5 + 2 + 33.75
        ' = 90.
        Dim sizVsoMuf As New SizeF((m_Diff_M / 4S) - (2S * sngMufMid), m_VSOU.Height)
        gs = g.Save()
        path.Reset()


        If bDickeLinie = True Then
            p.Width = 2
        End If

        'Move anchor to left upper edge of mutter

        ptAnchor.X = ptAnchor.X - (60S * s)
        ptAnchor.Y = ptAnchor.Y - (27S * s)
        path.Reset()


        ptStart.X = ptAnchor.X + (m_VSOU.Width * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X + (((m_Diff_M - sizVsoMuf.Width - (2S * sngMufMid)) / 2) * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (sngMufMid * s)
        ptEnd.Y = ptStart.Y + (sizVsoMuf.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (sizVsoMuf.Width * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (sngMufMid * s)
        ptEnd.Y = ptStart.Y - (sizVsoMuf.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (((m_Diff_M - sizVsoMuf.Width - (2S * sngMufMid)) / 2) * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (m_VSOU.Width * s)
        ptEnd.Y = ptStart.Y + (m_VSOU.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (m_H * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (m_VSOU.Width * s)
        ptEnd.Y = ptStart.Y + (m_VSOU.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (((m_Diff_M - sizVsoMuf.Width - (2S * sngMufMid)) / 2) * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (sngMufMid * s)
        ptEnd.Y = ptStart.Y - (sizVsoMuf.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (sizVsoMuf.Width * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (sngMufMid * s)
        ptEnd.Y = ptStart.Y + (sizVsoMuf.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (((m_Diff_M - sizVsoMuf.Width - (2S * sngMufMid)) / 2) * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (m_VSOU.Width * s)
        ptEnd.Y = ptStart.Y - (m_VSOU.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - (m_H * s)
        path.AddLine(ptStart, ptEnd)


        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizMuffeOhneSegel.Width * s, sizMuffeOhneSegel.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)

        'PATHS Massivmuffe

        'Muffenschlitz
        Dim sb_Muf_Dunk As New SolidBrush(Color.FromArgb(220, 220, 220))
        Dim sb_Muf_Midd As New SolidBrush(Color.FromArgb(170, 170, 170))
        Dim sb_Muf_Hell As New SolidBrush(Color.FromArgb(120, 120, 120))
        ' The 54 mm height less both 4 mm recesses leaves 46 mm, split into bands of 11.5, 23 and
        ' 11.5 mm. The 220 shade is on top, 170 in the middle and 120 at the bottom, each 18.5 mm
        ' wide and spanning 50.75 to 69.25 mm across the Muffe.
        Dim sngMuf_TooFix_Part As Single = (54S - (2S * sizVsoMuf.Height)) / 2S


        Dim rect_m_dunk, rect_m_mittel, rect_m_hell As RectangleF
        'mittelstück
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s) + (((m_Diff_M - sizVsoMuf.Width) / 2) * s)
        ptStart.Y = ptAnchor.Y + (sizVsoMuf.Height * s)
        ptEnd.X = ptStart.X + (sizVsoMuf.Width * s)
        ptEnd.Y = ptStart.Y
        rect_m_dunk = New RectangleF(ptStart, New SizeF(sizVsoMuf.Width * s, sngMuf_TooFix_Part / 2S * s))
        g.FillRectangle(sb_Muf_Dunk, rect_m_dunk)
        rect_m_mittel = New RectangleF(New PointF(ptStart.X, ptStart.Y + (sngMuf_TooFix_Part / 2S) * s), New SizeF(sizVsoMuf.Width * s, (sngMuf_TooFix_Part * s)))
        g.FillRectangle(sb_Muf_Midd, rect_m_mittel)
        rect_m_hell = New RectangleF(New PointF(ptStart.X, ptStart.Y + ((3S * sngMuf_TooFix_Part) / 2S) * s), New SizeF(sizVsoMuf.Width * s, (sngMuf_TooFix_Part / 2S) * s))
        g.FillRectangle(sb_Muf_Hell, rect_m_hell)
        g.DrawLine(p, ptStart, ptEnd)
        'mittelstück Down
        ptStart.Y = ptAnchor.Y + ((sizVsoMuf.Height) * s) + ((sngMuf_TooFix_Part / 2S) * s)
        ptEnd.Y = ptStart.Y
        g.DrawLine(p, ptStart, ptEnd)
        'mittelstück UP
        ptStart.Y = (ptAnchor.Y + ((54S) * s)) - (sizVsoMuf.Height * s) - ((sngMuf_TooFix_Part / 2S) * s)
        ptEnd.Y = ptStart.Y
        g.DrawLine(p, ptStart, ptEnd)
        'mittelstück unterer Abschluss
        ptStart.Y = (ptAnchor.Y + ((54S) * s)) - (sizVsoMuf.Height * s)
        ptEnd.Y = ptStart.Y
        g.DrawLine(p, ptStart, ptEnd)

        'Linke Seite
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (54S * s)
        g.DrawLine(p, ptStart, ptEnd)
        'Rechte Seite
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s) + (m_Diff_M * s)
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)

        'Mittelteil
        'left
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s) + (((m_Diff_M - sizVsoMuf.Width) / 2) * s)
        ptStart.Y = ptAnchor.Y + (sizVsoMuf.Height * s)
        ptEnd.X = ptStart.X
        ptEnd.Y = (ptAnchor.Y + ((54S) * s)) - (sizVsoMuf.Height * s)
        g.DrawLine(p, ptStart, ptEnd)
        'rechts
        ptStart.X = (ptAnchor.X + (m_VSOU.Width * s) + (m_Diff_M) * s) - (((m_Diff_M - sizVsoMuf.Width) / 2) * s)
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)

        p.Width = 0
        'Return to Restore graph state (because we translated ...)
        g.Restore(gs)

        'Kontermuttern
        'left
        ptAnchor.X = ptAnchor.X + (sizMuffeOhneSegel.Width * s)
        ptAnchor.Y = DetanAchse_Y
        DrawDetanKontMutter_Vorspannmuffe(g, c, ptAnchor, False)
        'right
        ptAnchor.X = ptAnchor.X - (sizMuffeOhneSegel.Width * s)
        DrawDetanKontMutter_Vorspannmuffe(g, c, ptAnchor, True)


    End Sub
    ''' <summary>
    ''' Draws a 120 x 54 mm Muffe centred on ptAnchor in absolute coordinates: a 90 mm flat top and
    ''' bottom between 15 x 4 mm chamfers, 46.5 mm straight ends, and two vertical lines where
    ''' chamfers and flats meet. Standard lock nuts go on both faces, placed as for the
    ''' Vorspannmuffe.
    ''' </summary>
    Protected Sub DrawDetanStandardmuffe(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        ' Vorsprung oben/unten
        Dim m_VSOU As New SizeF(15S, 4S)
        Dim m_H As Single = sizKontMutter.Height
        Dim m_Diff_M As Single = sizMuffeOhneSegel.Width - (m_VSOU.Width * 2S)
        gs = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        'Move anchor to left upper edge of mutter

        ptAnchor.X = ptAnchor.X - (60S * s)
        ptAnchor.Y = ptAnchor.Y - (27S * s)
        path.Reset()
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X + (m_Diff_M * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (m_VSOU.Width * s)
        ptEnd.Y = ptStart.Y + (m_VSOU.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (m_H * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (m_VSOU.Width * s)
        ptEnd.Y = ptStart.Y + (m_VSOU.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (m_Diff_M * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (m_VSOU.Width * s)
        ptEnd.Y = ptStart.Y - (m_VSOU.Height * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - (m_H * s)
        path.AddLine(ptStart, ptEnd)


        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizMuffeOhneSegel.Width * s, sizMuffeOhneSegel.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)

        'MaßLinien
        'left 
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (54S * s)
        g.DrawLine(p, ptStart, ptEnd)

        'right
        ptStart.X = ptAnchor.X + (m_VSOU.Width * s) + (m_Diff_M * s)
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)
        p.Width = 0
        'Return to Restore graph state (because we translated ...)
        g.Restore(gs)

        'DrawKontermuttern 
        'left
        ptAnchor.X = ptAnchor.X + (sizMuffeOhneSegel.Width * s)
        ptAnchor.Y = DetanAchse_Y
        DrawDetanKontMutter_Standardmuffe(g, c, ptAnchor, False)
        'right
        ptAnchor.X = ptAnchor.X - (sizMuffeOhneSegel.Width * s)
        DrawDetanKontMutter_Standardmuffe(g, c, ptAnchor, True)
    End Sub
    Protected Sub DrawDetanStandardmuffeMitSegel(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        DrawDetanStandardmuffe(g, c, ptAnchor)
        ' Moves the anchor up by half the 54 mm Muffe height to its top edge, where the Segel's
        ' base is drawn.
        ptAnchor.Y = ptAnchor.Y - sizMuffeOhneSegel.Height / 2S * s
        DrawDetanSegel(g, c, ptAnchor)
    End Sub
    ''' <summary>
    ''' Draws the Segel standing on ptAnchor: an 80 mm base, sides rising to 20 mm either side at 35
    ''' mm up, and a top arc of 20 mm radius centred 30 mm up, from 210 to 330 degrees. A 14 mm hole
    ''' centred 35 mm up is cut from the clip during the fill, then outlined after ResetClip.
    ''' </summary>
    Protected Sub DrawDetanSegel(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)

        gs = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        path.Reset()


        ptStart.X = ptAnchor.X + (40S * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X - (80S * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptAnchor.X - (20S * s)
        ptEnd.Y = ptAnchor.Y - (35S * s)
        path.AddLine(ptStart, ptEnd)


        path.AddArc(ptAnchor.X - (20S * s), ptAnchor.Y - (50S * s), 40S * s, 40S * s, 210S, 120S)

        path.CloseFigure()
        'Ausschnitt für Bolzenloch=14mm
        Dim path_In As New Drawing2D.GraphicsPath
        path_In.AddEllipse(ptAnchor.X - (7S * s), ptAnchor.Y - (42S * s), 14 * s, 14 * s)
        Dim reg_In As New Region(path_In)
        'Add Inner Ellipse to Clip for Whole
        g.ExcludeClip(reg_In)

        If bShadowed = True Then
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)

        g.ResetClip()

        'Draw Outer Ellipse
        g.DrawPath(p, path_In)

        p.Width = 0
        'Return to Restore graph state (because we translated ...)
        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Draws a 346 mm disc centred on ptAnchor, with a 132 mm centre hole and two 30 mm holes at
    ''' plus and minus 130 mm cut out of its fill. It adds a dashed 260 mm circle through those
    ''' holes, their outlines, and an outward-facing Gabel with lock nut pivoting in each hole. The
    ''' final Restore uses the local aR because the Gabel and lock-nut calls overwrite gs.
    ''' </summary>
    Protected Sub DrawDetanKreisscheibe_Basic(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        Dim aR As System.Drawing.Drawing2D.GraphicsState 'aR = AUXILLARY REGISTER
        aR = g.Save()
        gs = g.Save()
        path.Reset()


        If bDickeLinie = True Then
            p.Width = 2
        End If

        g.TranslateTransform(ptAnchor.X, ptAnchor.Y)

        'Reset Anchor to 0,0
        ptAnchor = New PointF(0, 0)

        'Outer Circle
        Dim KS_D As Single = 346S
        'Inner Circle
        Dim KS_D_inner As Single = 132S
        'Drehpunktachse
        Dim DR_D As Single = 260S
        'Schraube
        Dim SCH_D As Single = 30S

        Dim gpath_In As New Drawing2D.GraphicsPath
        gpath_In.AddEllipse(ptAnchor.X - (KS_D_inner / 2S) * s, ptAnchor.Y - (KS_D_inner / 2S) * s, KS_D_inner * s, KS_D_inner * s)
        Dim gpath_In_reg As New Region(gpath_In)
        g.ExcludeClip(gpath_In_reg)


        'Draw Drehpunktachse
        gpath_In.Reset()
        gpath_In.AddEllipse(ptAnchor.X - (DR_D / 2S) * s - (SCH_D / 2S) * s, ptAnchor.Y - (SCH_D / 2S) * s, SCH_D * s, SCH_D * s)
        gpath_In_reg = New Region(gpath_In)

        g.ExcludeClip(gpath_In_reg)

        gpath_In.Reset()
        gpath_In.AddEllipse(ptAnchor.X + (DR_D / 2S) * s - (SCH_D / 2S) * s, ptAnchor.Y - (SCH_D / 2S) * s, SCH_D * s, SCH_D * s)
        gpath_In_reg = New Region(gpath_In)


        g.ExcludeClip(gpath_In_reg)

        path.Reset()

        path.AddEllipse(ptAnchor.X - (KS_D / 2S) * s, ptAnchor.Y - (KS_D / 2S) * s, KS_D * s, KS_D * s)
        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X - (KS_D / 2S) * s, ptAnchor.Y - (KS_D / 2S) * s, KS_D * s, KS_D * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(New SolidBrush(FillColor_Darker), path)

        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If
        g.DrawPath(p, path)

        ' ResetClip lets the dashed circle and the hole outlines be drawn across the holes.
        g.ResetClip()

        ' Same scheme as the centre line with shorter dashes: 12, 4, 1, 4 on screen and 3, 1, 0.5,
        ' 1 in page preview; other print targets multiply those by 12 at 300 dpi.
        Dim offSet As Integer = printRes / 25.4 'ptmm
        If prevMode = enPrevGraphicsMode.screen Then
            'dash
            arrDashPattern(0) = 12S
            arrDashPattern(1) = 4S
            arrDashPattern(2) = 1S
            arrDashPattern(3) = 4S
        Else
            If printContr = enPrintControllerType.PagePreview Then
                'dash
                arrDashPattern(0) = 3S
                arrDashPattern(1) = 1S
                arrDashPattern(2) = 0.5F
                arrDashPattern(3) = 1S
            Else
                'dash
                arrDashPattern(0) = 3S * offSet
                arrDashPattern(1) = 1S * offSet
                arrDashPattern(2) = 0.5 * offSet
                arrDashPattern(3) = 1S * offSet
            End If
        End If

        p.DashPattern = arrDashPattern

        g.DrawEllipse(p, ptAnchor.X - (DR_D / 2S) * s, ptAnchor.Y - (DR_D / 2S) * s, DR_D * s, DR_D * s)

        p.DashStyle = Drawing2D.DashStyle.Solid

        g.ResetClip()

        g.DrawEllipse(p, ptAnchor.X - (KS_D_inner / 2S) * s, ptAnchor.Y - (KS_D_inner / 2S) * s, KS_D_inner * s, KS_D_inner * s)

        g.DrawEllipse(p, ptAnchor.X - (DR_D / 2S) * s - (SCH_D / 2S) * s, ptAnchor.Y - (SCH_D / 2S) * s, SCH_D * s, SCH_D * s)
        g.DrawEllipse(p, ptAnchor.X + (DR_D / 2S) * s - (SCH_D / 2S) * s, ptAnchor.Y - (SCH_D / 2S) * s, SCH_D * s, SCH_D * s)

        'DrawGabellinks
        Dim ptGabelLi, ptGabelMuHGli As New PointF(0, 0)
        ' The Gabel at +130 mm is not mirrored, so its body points outward; its lock nut starts
        ' 160 - 43 = 117 mm further out, at 247 mm. The -130 mm side is its mirror image.
        ptGabelLi.X = ptAnchor.X + (DR_D / 2S) * s
        ptGabelLi.Y = ptAnchor.Y
        DrawDetanGabel(g, c, ptGabelLi, False)

        'DrawKontermutter links
        ptGabelMuHGli.X = ptGabelLi.X - (GabelAchseOffset * s) + (sizGabel.Width * s)
        ptGabelMuHGli.Y = ptAnchor.Y
        DrawDetanKontMutter_Standardmuffe(g, c, ptGabelMuHGli, False)

        'DrawGabelrechts
        ptGabelLi.X = ptAnchor.X - (DR_D / 2S) * s
        DrawDetanGabel(g, c, ptGabelLi, True)

        'DrawKontermutter rechts
        ptGabelMuHGli.X = ptGabelLi.X + (GabelAchseOffset * s) - (sizGabel.Width * s)
        DrawDetanKontMutter_Standardmuffe(g, c, ptGabelMuHGli, True)

        p.Width = 0
        'Return to Restore graph state (because we translated ...)
        g.Restore(aR)
        'Reset savestate
        gs = g.Save()


    End Sub
#End Region

    ''' <summary>
    ''' Fills only the X values of arrSchnittSymbolAnchor, for 0 or 1 Muffe; counts 2 and 3 leave
    ''' the array unchanged. It reads s and sizBoundBox, so it depends on UpdateScale and
    ''' UpdateBoundingBox having run first.
    ''' </summary>
    Protected Sub UpdateSchnittSymbolAnchor(ByVal c As Object)

        Dim M_H As Single = 260S 'height, m2 height, delegated from screenmodepage

        Select Case MuffenAnzahl
            Case 0
                If MitKreisscheibe = True Then
                    ' For a Kreisscheibe: half the box width, less 130 mm and the 43 mm overhang,
                    ' halved: (1340 - 130 - 43) / 2 = 583.5 mm past the left pivot, as in
                    ' DrawDetanStab. The second value mirrors it across c.Width.
                    arrSchnittSymbolAnchor(0).X = Margin + (GabelAchseOffset * s) + (((sizBoundBox.Width / 2S) - (M_H / 2S) - (GabelAchseOffset)) / 2S) * s
                    arrSchnittSymbolAnchor(1).X = c.Width - arrSchnittSymbolAnchor(0).X
                Else
                    arrSchnittSymbolAnchor(0).X = Margin + (GabelAchseOffset * s) + (systemLaenge / 2S) * s
                End If
            Case 1
                arrSchnittSymbolAnchor(0).X = Margin + sizGabel.Width * s + sizKontMutter.Width * s + ((sizBoundBox.Width / 2S * s) - (sizMuffeOhneSegel.Width / 2S * s) - (sizKontMutter.Width * s) - (sizGabel.Width * s) + (sizKontMutter.Width * s)) / 2S
                arrSchnittSymbolAnchor(1).X = c.Width - arrSchnittSymbolAnchor(0).X
            Case 2
            Case 3
        End Select
    End Sub

End Class
