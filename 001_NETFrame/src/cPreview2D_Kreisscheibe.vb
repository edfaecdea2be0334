' Draws a scaled 2D preview of a 346 mm circular disc. The disc has a 132 mm centre opening, one
' 30 mm hole per sector on a 260 mm pitch circle, optional yellow sector highlights and sector
' labels, and, when GabelZeigen is set, a fork, nut and short rod at each division. DrawPreview
' applies print-only overrides, then UpdateScale derives the pixel-per-millimetre factor s,
' UpdateBoundingBox sizes the square extent from s, and DrawDetanKreisscheibe_Full calls the part
' helpers. Part sizes are millimetres multiplied by s. The helpers keep working data in the shared
' fields p, path, gs, ptStart and ptEnd, so a path one of them returns must be used before the
' next helper resets it. Margin, GabelZeigen and KreisscheibeDrehen are Shared, so changing them
' affects every instance.
#Region " Imports "


#End Region ' Imports

Public Class cPreview2D_Kreisscheibe

    Public arrClassStrings(3) As String
    ''' <summary>
    ''' Chooses between screen and print behaviour: the minimum-scale clamp in UpdateScale, the
    ''' temporary overrides in DrawPreview, the dash pattern lengths and the yellow sector
    ''' highlights, which are drawn only on screen.
    ''' </summary>
    Public prevMode As enPrevGraphicsMode = enPrevGraphicsMode.screen
    ''' <summary>
    ''' Divided by 25.4 in DrawDetanKreisscheibe_Full to get a whole number of print units per
    ''' millimetre for the dash pattern: 300 gives CInt(11.81) = 12.
    ''' </summary>
    Public printRes As Integer = 300
    ''' <summary>
    ''' Only matters when printing: PagePreview keeps the small dash pattern, while any other value
    ''' multiplies it by the print resolution factor.
    ''' </summary>
    Public printContr As enPrintControllerType = enPrintControllerType.PagePreview
    ''' <summary>
    ''' Pixel gap kept on each side when fitting the drawing into the canvas. It is Shared, the
    ''' GabelZeigen setter switches it between 5 and 20, and DrawPreview sets it to 0 for the length
    ''' of a print pass.
    ''' </summary>
    Public Shared Margin As Integer = 20

    ''' <summary>
    ''' Shared outline pen for all parts. Helpers set its width to 2 when bDickeLinie is on and back
    ''' to 0 afterwards; a width of 0 keeps lines one device pixel wide whatever the scale
    ''' transform. Any dash pattern put on it must be set back to Solid.
    ''' </summary>
    Private p As New Pen(Color.Black)
    Private pHelp As New Pen(Color.LightGray)
    ''' <summary>
    ''' Pen for dimension lines; the constructor attaches myArrowCap as both its start and end cap.
    ''' </summary>
    Private pDimLines As New Pen(Color.FromArgb(0, 0, 0))
    ''' <summary>
    ''' Pixels per millimetre, set by UpdateScale. Every part dimension below is multiplied by it
    ''' before drawing.
    ''' </summary>
    Private s As Single
    ''' <summary>
    ''' The width 160 is the sum of the outline segments in DrawDetanGabel (43 + 20 + 64 + 33), and
    ''' 75 is the diameter of the jaw arc.
    ''' </summary>
    Private sizGabel As New SizeF(160, 75) ' 160x75mm
    ''' <summary>
    ''' Distance from the fork's left edge to its bolt axis. DrawDetanGabel subtracts it from its
    ''' anchor, so callers pass the bolt axis position, and the constructor subtracts it twice from
    ''' the long rod.
    ''' </summary>
    Private GabelAchseOffset As Integer = 43
    ''' <summary>
    ''' The width 64 is the 21 mm straight part plus the 43 mm taper drawn by DrawDetanKontMutter.
    ''' The height 46.5 is also the height of the fork's right end and of the straight sides in
    ''' DrawDetanMuffe.
    ''' </summary>
    Private sizKontMutter As New SizeF(64, 46.5)   ' 64x46.5mm
    ''' <summary>
    ''' UpdateScale uses this width of 60 in the fitted extent; DrawDetanKurzStab draws from its own
    ''' local 60 x 30 size.
    ''' </summary>
    Private sizKurzStab As New SizeF(60, 30)       ' 60x30mm
    ''' <summary>
    ''' The width is replaced in the constructor. The height of 30 also sets the height of the
    ''' curved break symbol and, plus 20, of the straight break symbol.
    ''' </summary>
    Private sizStab As New SizeF(900, 30)          ' 900x30mm
    Private sizRohr As New SizeF(620, 100)         ' 620x100mm
    ''' <summary>
    ''' Only the width is read: it is the extent that UpdateScale and UpdateBoundingBox fit when the
    ''' fork is hidden.
    ''' </summary>
    Private sizKreischeibe As New SizeF(346, 346)  ' 346x346mm
    Private sizMuffeOhneSegel As New SizeF(120, 54)    '120x54mm
    Private sizMuffeMitSegel As New SizeF(120, 98)     '120x98mm
    Private sizSegel As New SizeF(70, 45)          ' 70x45mm
    Public GabelMode As Integer = 0
    ''' <summary>
    ''' Selects the case in DrawDetanStab and UpdateSchnittSymbolAnchor. Values outside 0 to 3 match
    ''' no case, so nothing is excluded or positioned.
    ''' </summary>
    Public MuffenAnzahl As Integer = 0
    Public arrMuffenSegel() As Boolean = New Boolean(2) {}
    ''' <summary>
    ''' Read only in the 0 and 2 cases of MuffenAnzahl; cases 1 and 3 ignore it.
    ''' </summary>
    Public MitKreisscheibe As Boolean = False
    ''' <summary>
    ''' Successive sector angles in degrees. Each drawing loop rotates by them cumulatively, so four
    ''' entries of 90 put holes at 90, 180, 270 and 360. WinkelAnzahl must not exceed 8, the array
    ''' length, or the loops throw; DrawPreview catches the exception and the drawing stops partway.
    ''' </summary>
    Public arrWinkel() As Single = New Single(7) {}
    Public WinkelAnzahl As Integer
    ''' <summary>
    ''' Parallel to arrWinkel: a True entry fills that sector yellow, on screen only.
    ''' </summary>
    Public arrTeilWinkelHasFocus() As Boolean = New Boolean(7) {}

    Private Shared _bKreisscheibeDrehen As Boolean
    ''' <summary>
    ''' When True, DrawDetanKreisscheibe_Full turns the disc back by half the first sector so that
    ''' sector's middle lies on the horizontal axis, and it moves the labels to match.
    ''' </summary>
    Public Shared Property KreisscheibeDrehen() As Boolean
        Get
            Return _bKreisscheibeDrehen
        End Get
        Set(ByVal Value As Boolean)
            _bKreisscheibeDrehen = Value
        End Set
    End Property
    Private Shared _bShowGabel As Boolean
    ''' <summary>
    ''' The setter also switches Margin, to 5 with the fork shown and to 20 without, leaving more
    ''' room for the 742 mm fork extent.
    ''' </summary>
    Public Shared Property GabelZeigen() As Boolean
        Get
            Return _bShowGabel
        End Get
        Set(ByVal Value As Boolean)
            _bShowGabel = Value

            If Value = True Then
                Margin = 5
            Else
                Margin = 20
            End If

        End Set
    End Property

    ''' <summary>
    ''' Base length from which DrawDetanStab places its break symbols as fractions; the constructor
    ''' assigns the same value again.
    ''' </summary>
    Private systemLaenge As Single = 2594 ' 2594mm
    ''' <summary>
    ''' Square extent in pixels, written by UpdateBoundingBox. The axis lines, the rod clip
    ''' rectangle, the break-symbol anchors and the fork division lines all read it, so UpdateScale
    ''' and UpdateBoundingBox must run first.
    ''' </summary>
    Public sizBoundBox As SizeF
    ''' <summary>
    ''' Vertical centre of the canvas, set by UpdateBoundingBox; it is 0 until that runs.
    ''' </summary>
    Private DetanAchse_Y As Single
    ''' <summary>
    ''' Initialised while DetanAchse_Y is still 0, so every Y here is 0; UpdateSchnittSymbolAnchor
    ''' writes only the X values.
    ''' </summary>
    Private arrSchnittSymbolAnchor() As PointF = {New PointF(0, DetanAchse_Y), New PointF(0, DetanAchse_Y), New PointF(0, DetanAchse_Y), New PointF(0, DetanAchse_Y)}
    ''' <summary>
    ''' Shared four-entry dash buffer; DrawDetanAchse and DrawDetanKreisscheibe_Full overwrite it
    ''' before assigning it to p.DashPattern.
    ''' </summary>
    Private arrDashPattern() As Single = New Single(3) {}
    ''' <summary>
    ''' A single saved graphics state reused by the part helpers. Each one overwrites it with
    ''' g.Save(), so a helper must restore it before calling another helper that saves again.
    ''' </summary>
    Private gs As Drawing2D.GraphicsState
    Private ptStart As New PointF(0, 0)
    Private ptEnd As New PointF(0, 0)
    ''' <summary>
    ''' Shared path rebuilt by each helper. DrawDetanSchnittSymbol and DrawDetanSchnittSymbol_Basic
    ''' return this same object, so callers wrap it in a Region at once.
    ''' </summary>
    Private path As New Drawing2D.GraphicsPath()
    Private FillColor_Brighter As Color = Color.FromArgb(215, 215, 215)
    Private FillColor_Darker As Color = Color.FromArgb(200, 200, 200)
    Private ShadowedDarkColor As Color = Color.FromArgb(115, 115, 115)
    Private BolzenColor As Color = Color.FromArgb(165, 165, 165)
    ''' <summary>
    ''' Placeholder only: with bShadowed, each helper replaces it with a gradient sized to its part,
    ''' running from white at the top to ShadowedDarkColor at the bottom (angle 90).
    ''' </summary>
    Private LinGradBrush As New Drawing2D.LinearGradientBrush(New RectangleF(0, 0, 1, 1), Color.White, ShadowedDarkColor, 90)
    ''' <summary>
    ''' In the code shown, DimLineOffset and DimLinesGap are only swapped to print values and
    ''' restored by DrawPreview.
    ''' </summary>
    Private DimLineOffset As Integer = 120
    ''' <summary>
    ''' Unscaled pixel extension of the witness lines beyond the dimension line: 4 on screen and 1
    ''' while printing.
    ''' </summary>
    Private DimHelpLinesOffset As Integer = 4
    Private f As New StringFormat()
    Private strMText As String = ""
    Private fontMText As New Font("Arial", 10, FontStyle.Regular)
    ''' <summary>
    ''' A filled 4 x 4 cap. The same instance serves as both ends of pDimLines, so changing it
    ''' changes both.
    ''' </summary>
    Private myArrowCap As New Drawing2D.AdjustableArrowCap(4, 4, True)
    Private DimLinesGap As Integer = 50
    ''' <summary>
    ''' When True, the part helpers draw outlines 2 pixels wide instead of the thinnest line.
    ''' </summary>
    Public bDickeLinie As Boolean = False
    Public bShadowed As Boolean = False
    Public bAntiAliasing As Boolean = False

    ''' <summary>
    ''' The rod width becomes 2594 - 2 x 43 = 2508. Centring the StringFormat both ways makes every
    ''' DrawString point the middle of the text.
    ''' </summary>
    Public Sub New()

        systemLaenge = 2594 ' 2594mm
        sizStab.Width = systemLaenge - (GabelAchseOffset * 2)
        f.Alignment = StringAlignment.Center
        f.LineAlignment = StringAlignment.Center

        pDimLines.CustomStartCap = myArrowCap
        pDimLines.CustomEndCap = myArrowCap

    End Sub
    ''' <summary>
    ''' Computes s as the available pixels divided by the millimetre extent, using the smaller
    ''' canvas side so the square drawing fits. Returns False, leaving s unchanged, when either side
    ''' is not larger than twice Margin. c is late-bound and only needs Width and Height members.
    ''' </summary>
    Protected Function UpdateScale(ByVal c As Object) As Boolean
        Dim xScaleMin As Single
        If GabelZeigen = True Then
            xScaleMin = 0.3
        Else
            xScaleMin = 0.5   'zuerst 2.0;  dann 1.0, dann 0.5
        End If

        ' Example: a 50 x 30 canvas with Margin 20 gives 30 - 40 = -10, so the function returns
        ' False and DrawPreview draws nothing.
        If ((c.Height - (Margin * 2)) > 0) And ((c.Width - (Margin * 2)) > 0) Then
            If GabelZeigen = True Then
                Dim dblX As Single = 260
                ' 260 + 2 x ((160 - 43) + 64 + 60) = 742, which is twice the 371 mm reach from the
                ' disc centre to the end of the short rod drawn by DrawDetanKreisscheibe_Full.
                Dim dblY As Single = dblX + (2 * ((sizGabel.Width - GabelAchseOffset) + sizKontMutter.Width + sizKurzStab.Width))
                ' Uses the smaller side; equal sides take the height branch. An 800 x 600 canvas
                ' with the fork (Margin 5) gives (600 - 10) / 742 ≈ 0.795.
                If c.Width < c.Height Then
                    s = (c.Width - (Margin * 2)) / dblY
                Else
                    s = (c.Height - (Margin * 2)) / dblY
                End If
            Else
                ' Without the fork only the 346 mm disc has to fit: 800 x 600 with Margin 20 gives
                ' (600 - 40) / 346 ≈ 1.618.
                If c.Width < c.Height Then
                    s = (c.Width - (Margin * 2)) / sizKreischeibe.Width
                Else
                    s = (c.Height - (Margin * 2)) / sizKreischeibe.Width
                End If
            End If
            ' The clamp applies only on screen. A 200 x 150 canvas with the fork would give (150 -
            ' 10) / 742 ≈ 0.19, which is raised to 0.3, so the 222.6 px drawing is wider than the
            ' 140 px available. Printing keeps the computed value so the drawing fits the page.
            If prevMode = enPrevGraphicsMode.screen Then
                ' s muss min. xScaleMin sein
                If s < xScaleMin Then
                    s = xScaleMin
                End If
            End If
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Entry point. It saves the settings that printing overrides, computes scale and extent, draws
    ''' the whole disc about the canvas centre, and restores the settings in Finally, even when
    ''' scaling fails or drawing throws.
    ''' </summary>
    Public Sub DrawPreview(ByVal g As Graphics, ByVal c As Object)
        Dim saveMargin As Integer = Margin
        Dim saveDimLineOffset As Integer = DimLineOffset
        Dim saveDimLinesGap As Integer = DimLinesGap
        Dim saveDimHelpLinesOffset As Integer = DimHelpLinesOffset
        ' Copies the cap's values rather than the object, because the print branch changes the
        ' shared myArrowCap in place.
        Dim saveMyArrowCap As New Drawing2D.AdjustableArrowCap(myArrowCap.Width, myArrowCap.Height, True)
        Dim saveMyFont As New Font(fontMText.FontFamily.Name, fontMText.Size, fontMText.Style)
        Dim bSaveDickeLinie As Boolean = bDickeLinie

        ' Print pass: zero margin, larger dimension spacing, 8 x 8 arrow caps, a 10 pt font and
        ' thin lines. Margin is Shared, so other instances also see 0 until Finally runs.
        If prevMode = enPrevGraphicsMode.print Then
            ' Drucken... 
            ' Offset temporär auf Null stellen...
            Margin = 0
            DimLineOffset = 500
            DimLinesGap = 100
            DimHelpLinesOffset = 1
            myArrowCap.Width = 8
            myArrowCap.Height = 8
            myArrowCap.Filled = True
            pDimLines.CustomStartCap = myArrowCap
            pDimLines.CustomEndCap = myArrowCap
            fontMText = New Font(fontMText.FontFamily.Name, 10, FontStyle.Regular)
            bDickeLinie = False
        End If


        Dim ptRotPoint As New PointF(0, 0)

        ' Any exception raised while drawing is caught and discarded; the Finally block still
        ' restores the print overrides.
        Try

            ' Returning here still runs Finally, so the print overrides are undone even when the
            ' canvas is too small.
            If UpdateScale(c) = False Then
                Return
            End If

            ' Bounding Box berechnen und global speichern...
            UpdateBoundingBox(g, c)

            ' Canvas centre passed on to DrawDetanKreisscheibe_Full, which itself translates the
            ' origin to c.Width / 2, c.Height / 2.
            ptRotPoint.X = c.Width / 2
            ptRotPoint.Y = c.Height / 2

            'Draw DETAN Kreisscheibe...
            DrawDetanKreisscheibe_Full(g, c, ptRotPoint)

        Catch ex As Exception

        Finally
            ' Puts back every value the print branch changed. The arrow cap is rebuilt as a new
            ' instance from the saved width, height and fill state and attached to pDimLines
            ' again.
            If prevMode = enPrevGraphicsMode.print Then
                ' Offset etc. wieder herstellen auf vorigen Wert...
                Margin = saveMargin
                DimLineOffset = saveDimLineOffset
                DimLinesGap = saveDimLinesGap
                DimHelpLinesOffset = saveDimHelpLinesOffset
                myArrowCap = New Drawing2D.AdjustableArrowCap(saveMyArrowCap.Width, saveMyArrowCap.Height, saveMyArrowCap.Filled)
                pDimLines.CustomStartCap = myArrowCap
                pDimLines.CustomEndCap = myArrowCap
                fontMText = New Font(saveMyFont.FontFamily.Name, saveMyFont.Size, saveMyFont.Style)
                bDickeLinie = bSaveDickeLinie
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Turns the millimetre extent into pixels with the current s and makes the box square.
    ''' Example: with the fork and s = 0.795 the width and height are 742 x 0.795 ≈ 590 px. Also
    ''' fixes the horizontal axis at half the canvas height.
    ''' </summary>
    Protected Sub UpdateBoundingBox(ByVal g As Graphics, ByVal c As Object)

        If GabelZeigen = True Then
            Dim dblX As Single = 260
            Dim dblY As Single = dblX + (2 * ((sizGabel.Width - GabelAchseOffset) + sizKontMutter.Width + sizKurzStab.Width))
            sizBoundBox.Width = dblY * s
        Else
            sizBoundBox.Width = sizKreischeibe.Width * s
        End If
        sizBoundBox.Height = sizBoundBox.Width
        DetanAchse_Y = c.Height / 2

    End Sub
    '.......................................................................
    Protected Sub DrawDetanGabel(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal mirror As Boolean)
        ' Draws one fork whose bolt axis is ptAnchor. It assumes that point lies on y = 0 of the
        ' current transform, because several y values are absolute offsets from 0. With mirror it
        ' flips x to c.Width - x. The outline is a half-round jaw and a body tapering to the nut
        ' height; then come the bolt and the bore outline.
        gs = g.Save()
        path.Reset()
        Dim dRadius As Single = 15
        Dim rect As New RectangleF(0, 0, 1, 1)

        If mirror = True Then
            g.TranslateTransform(c.Width, 0)
            g.ScaleTransform(-1, 1)
        End If
        ' Moves the anchor from the bolt axis to the fork's top-left corner: 43 mm left and half
        ' of 75 mm up.
        ptAnchor.X -= GabelAchseOffset * s
        ptAnchor.Y -= (sizGabel.Height / 2) * s

        If bDickeLinie = True Then
            p.Width = 2
        End If

        '1. Gabelmaul zeichnen...
        path.Reset()
        ' The 75 mm square holds the jaw circle. Starting at 90 degrees and sweeping 180 draws its
        ' left half, from the bottom through the left to the top, because y points down here.
        rect.X = ptAnchor.X
        rect.Y = ptAnchor.Y
        rect.Width = sizGabel.Height * s
        rect.Height = rect.Width
        path.AddArc(rect, 90, 180)

        ' The top edge runs 20 mm from the bolt axis, then tapers over 64 mm to the nut's half
        ' height of 23.25 mm, then runs flat for 33 mm, reaching the fork's full 160 mm width
        ' measured from the corner.
        ptStart.X = ptAnchor.X + (GabelAchseOffset * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptAnchor.X + (GabelAchseOffset * s) + (20 * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (64 * s)
        ptEnd.Y = -(sizKontMutter.Height / 2) * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (33 * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + ((sizKontMutter.Height * s))
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (33 * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (64 * s)
        ' Returns to the bottom of the jaw. CloseFigure then joins to the arc's start point at the
        ' bottom of the circle.
        ptEnd.Y = ptAnchor.Y + (sizGabel.Height * s)
        path.AddLine(ptStart, ptEnd)
        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizGabel.Width * s, sizGabel.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)
        ' The bolt and bore are always drawn with the thinnest pen, even when bDickeLinie widened
        ' the outline.
        p.Width = 0

        'Bolzen zeichnen...
        rect.X = ptAnchor.X + (GabelAchseOffset * s) - (dRadius * s)
        rect.Y = -(dRadius * s)
        rect.Width = (2 * dRadius * s)
        rect.Height = rect.Width
        g.FillEllipse(New SolidBrush(BolzenColor), rect)
        g.DrawEllipse(p, rect)

        '2. Bolzenbohrung...
        path.Reset()
        ' Moves the origin to the bolt axis. The bore arc of radius 20 mm starts at 45 degrees and
        ' sweeps 270, leaving a gap on the right; its last point, at 315 degrees, is about (14.14,
        ' -14.14) mm and becomes DrehPunkt.
        g.TranslateTransform(ptAnchor.X + (GabelAchseOffset * s), 0)
        rect.X = -(dRadius + 5) * s
        rect.Y = -(dRadius + 5) * s
        rect.Width = ((2 * dRadius) + 10) * s
        rect.Height = rect.Width
        path.AddArc(rect, 45, 270)
        Dim DrehPunkt As PointF
        DrehPunkt = New PointF
        DrehPunkt.X = path.GetLastPoint.X
        DrehPunkt.Y = path.GetLastPoint.Y
        ptStart.X = DrehPunkt.X
        ptStart.Y = DrehPunkt.Y
        ptEnd.X = ptStart.X + (20 * s)
        ptEnd.Y = ptStart.Y + (8 * s)
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (50 * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        g.DrawPath(p, path)
        ' Flipping y draws the same two lines again as a mirror image below the axis, so the bore
        ' outline is symmetric without a second set of coordinates.
        g.ScaleTransform(1, -1)
        path.Reset()

        '!! Bolzenbohrung anfügen...
        ptStart.X = DrehPunkt.X
        ptStart.Y = DrehPunkt.Y
        ptEnd.X = ptStart.X + (20 * s)
        ptEnd.Y = ptStart.Y + (8 * s)
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (50 * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        g.DrawPath(p, path)
        ' Restoring gs afterwards replaces the transform anyway; clip and transform return to
        ' their state before this call.
        g.ResetTransform()
        g.Restore(gs)

    End Sub
    '------------------------------------------------------------------------
    Protected Sub DrawDetanKontMutter(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal mirror As Boolean)
        ' Draws one nut whose left end is at ptAnchor.X and is centred vertically on ptAnchor.Y;
        ' with mirror it flips x to c.Width - x. The outline is a 21 mm straight block followed by
        ' a 43 mm section that narrows by 4 mm at both top and bottom, so the right end is 46.5 -
        ' 8 = 38.5 mm tall.
        gs = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If
        If mirror = True Then
            g.TranslateTransform(c.Width, 0)
            g.ScaleTransform(-1, 1)
        End If

        ' Moves the anchor from the centre line to the top edge: 23.25 mm up.
        ptAnchor.Y = ptAnchor.Y - ((sizKontMutter.Height / 2) * s)

        path.Reset()
        ptStart.X = ptAnchor.X + (21 * s)
        ptStart.Y = ptAnchor.Y + (sizKontMutter.Height * s)
        ptEnd.X = ptStart.X - (21 * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (21 * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (43 * s)
        ptEnd.Y = ptStart.Y + (4 * s)
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + (sizKontMutter.Height * s) - (4 * s)
        path.AddLine(ptStart, ptEnd)
        ' CloseFigure adds the right end's lower edge back to the bottom-left start point.
        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizKontMutter.Width * s, sizKontMutter.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)

        ' Resets the pen width that bDickeLinie may have raised, so the next helper starts from
        ' the thinnest line.
        p.Width = 0
        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Draws the long rod along the horizontal axis. It first cuts holes in the clip for the disc
    ''' (when MitKreisscheibe applies) and for the straight break symbols, so the rod fill stops at
    ''' them. Positions are fractions of systemLaenge measured from Margin plus the 43 mm bolt
    ''' offset. Needs s, sizBoundBox and DetanAchse_Y from UpdateScale and UpdateBoundingBox.
    ''' </summary>
    Protected Sub DrawDetanStab(ByVal g As Graphics, ByVal c As Object)
        Dim ptTemp As New PointF(0, 0)
        gs = g.Save()

        'Zuerst mal den Clip-Bereich so einschränken, dass sich die Segmente nicht mit den Schnittsymbolen überschneiden...
        Select Case MuffenAnzahl
            Case 0
                ' MuffenMode #0, usw....
                If MitKreisscheibe = True Then
                    ' MuffenMode #0 mit Kreisscheibe...
                    Dim dblKreisscheibeDurchmesser As Single = 346
                    ' Disc rectangle centred horizontally at Margin plus half the bounding box and
                    ' vertically on the axis, so the rod is not drawn across the 346 mm disc.
                    Dim rectKreisscheibe As New RectangleF(Margin + (sizBoundBox.Width / 2) - ((dblKreisscheibeDurchmesser / 2) * s), DetanAchse_Y - ((dblKreisscheibeDurchmesser / 2) * s), (dblKreisscheibeDurchmesser * s), (dblKreisscheibeDurchmesser * s))
                    g.ExcludeClip(New Region(rectKreisscheibe))
                    'Schnitt 1, 2
                    ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.25 * s)
                    ptTemp.Y = DetanAchse_Y
                    ' Example with s = 0.2 and Margin 20: 20 + 43 x 0.2 + 2594 x 0.25 x 0.2 =
                    ' 158.3 px. The symbol is drawn and its rectangle removed from the clip in the
                    ' same step.
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                    ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.75 * s)
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                Else
                    ' MuffenMode #0 ohne Kreisscheibe...
                    'Schnitt 1
                    ptTemp.X = Margin + (GabelAchseOffset * s) + ((systemLaenge / 2) * s)
                    ptTemp.Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                End If

            ' Same two break positions as case 0 with the disc, but without excluding the disc.
            Case 1
                ' MuffenMode #1 (immer ohne Kreisscheibe)...
                'Schnitt 1, 2
                ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.25 * s)
                ptTemp.Y = DetanAchse_Y
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.75 * s)
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))

            ' With the disc: four breaks at 1/8, 1/3, 2/3 and 7/8 of the length. Without it: three
            ' breaks at 1/6, 1/2 and 5/6.
            Case 2
                ' MuffenMode #2...
                If MitKreisscheibe = True Then
                    ' MuffenMode #2 mit Kreisscheibe...
                    Dim dblKreisscheibeDurchmesser As Single = 346
                    Dim rectKreisscheibe As New RectangleF(Margin + (sizBoundBox.Width / 2) - ((dblKreisscheibeDurchmesser / 2) * s), DetanAchse_Y - ((dblKreisscheibeDurchmesser / 2) * s), (dblKreisscheibeDurchmesser * s), (dblKreisscheibeDurchmesser * s))
                    g.ExcludeClip(New Region(rectKreisscheibe))
                    'Schnitt 1, 2, 3, 4
                    ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.125 * s)
                    ptTemp.Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                    ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.3333333333333333 * s)
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                    ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.6666666666666666 * s)
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                    ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.875 * s)
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                Else
                    ' MuffenMode #2 ohne Kreisscheibe...
                    ptTemp.X = Margin + (GabelAchseOffset * s) + ((systemLaenge / 6) * s)
                    ptTemp.Y = DetanAchse_Y
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                    ptTemp.X = Margin + (GabelAchseOffset * s) + ((systemLaenge * 0.5) * s)
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                    ptTemp.X = Margin + (GabelAchseOffset * s) + ((systemLaenge * 0.8333333333333334) * s)
                    g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                End If

            ' Four evenly spaced breaks at 1/8, 3/8, 5/8 and 7/8, whatever MitKreisscheibe says.
            Case 3
                ' MuffenMode #3 (immer ohne Kreisscheibe)...
                'Schnitt 1, 2, 3, 4
                ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.125 * s)
                ptTemp.Y = DetanAchse_Y
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.375 * s)
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.625 * s)
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
                ptTemp.X = Margin + (GabelAchseOffset * s) + (systemLaenge * 0.875 * s)
                g.ExcludeClip(New Region(DrawDetanSchnittSymbol_Basic(g, c, ptTemp)))
        End Select

        Dim ptAnchor As New PointF(0, 0)
        path.Reset()
        ' The rod starts two bolt offsets (86 mm) right of Margin, is 2508 mm long and 30 mm tall,
        ' and is centred on the axis.
        ptAnchor.X = Margin + ((GabelAchseOffset * 2) * s)
        ptAnchor.Y = DetanAchse_Y - ((sizStab.Height / 2) * s)
        path.AddRectangle(New RectangleF(ptAnchor.X, ptAnchor.Y, (sizStab.Width * s), (sizStab.Height * s)))

        If bDickeLinie = True Then
            p.Width = 2
        End If
        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizStab.Width * s, sizStab.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If
        g.DrawPath(p, path)

        '!!! Schraffur zeichnen...
        Dim ptAnchor_ToolLine As New PointF(0, 0)
        ptAnchor_ToolLine.X = ptAnchor.X
        ptAnchor_ToolLine.Y = ptAnchor.Y
        Dim ptEnd_ToolLine As New PointF(0, 0)
        ptEnd_ToolLine.X = ptAnchor_ToolLine.X
        ptEnd_ToolLine.Y = ptAnchor_ToolLine.Y + (sizStab.Height * s)

        For i As Integer = 0 To 10
            g.DrawLine(p, ptAnchor_ToolLine, ptEnd_ToolLine)
            ptAnchor_ToolLine.X = ptAnchor_ToolLine.X + (6 * s)
            ptEnd_ToolLine.X = ptAnchor_ToolLine.X
        Next

        '--> Spiegelung um Achse 2..
        ptAnchor_ToolLine.X = ptAnchor.X
        ptAnchor_ToolLine.Y = ptAnchor.Y
        ptEnd_ToolLine.X = ptAnchor_ToolLine.X
        ptEnd_ToolLine.Y = ptAnchor_ToolLine.Y + (ptEnd_ToolLine.Y - ptAnchor_ToolLine.Y)
        ' The translate and flip map x to c.Width - x, so the same coordinates land at the
        ' mirrored right-hand end.
        g.TranslateTransform(c.Width, 0)
        g.ScaleTransform(-1, 1)
        For i As Integer = 0 To 10
            g.DrawLine(p, ptAnchor_ToolLine, ptEnd_ToolLine)
            ptAnchor_ToolLine.X = ptAnchor_ToolLine.X + (6 * s)
            ptEnd_ToolLine.X = ptAnchor_ToolLine.X
        Next
        '<-- Spiegelung um Achse 2..

        p.Width = 0

        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Draws the 60 x 30 mm short rod starting at ptAnchor.X and centred on y = 0, with a curved
    ''' break symbol at its right end. The symbol region is cut from the clip before the rod is
    ''' filled, so the fill stops there, and the symbol is drawn again after the rod.
    ''' </summary>
    Protected Sub DrawDetanKurzStab(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        gs = g.Save()
        Dim ptTemp As New PointF(0, 0)
        Dim sizKurzStabTemp As New SizeF(1, 1)
        sizKurzStabTemp.Width = 60
        sizKurzStabTemp.Height = 30

        'Zuerst mal den Clip-Bereich so einschränken, dass sich die Segmente nicht mit den Schnittsymbolen überschneiden...
        'Schnitt 1
        ptTemp.X = ptAnchor.X + (sizKurzStabTemp.Width * s)
        ptTemp.Y = 0
        ' DrawDetanSchnittSymbol draws the symbol and returns the shared path, which is turned
        ' into a Region before any other call resets it.
        g.ExcludeClip(New Region(DrawDetanSchnittSymbol(g, c, ptTemp)))

        path.Reset()
        ' Vertical position is absolute: the rod is centred on y = 0 of the current transform,
        ' whatever ptAnchor.Y was.
        ptAnchor.Y = -(sizKurzStabTemp.Height / 2) * s
        path.AddRectangle(New RectangleF(ptAnchor.X, ptAnchor.Y, (sizKurzStabTemp.Width * s), (sizKurzStabTemp.Height * s)))

        If bDickeLinie = True Then
            p.Width = 2
        End If
        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizStab.Width * s, sizStab.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If
        g.DrawPath(p, path)

        ' Draws the symbol again after the rod.
        DrawDetanSchnittSymbol(g, c, ptTemp)
        p.Width = 0
        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Draws a dimension: text centred between the two points at ptStart.Y, an arrowed line between
    ''' them that breaks around the text, and witness lines chosen by BegrLinieModus (0 start, 1
    ''' end, 2 both, anything else none). The witness lines run from 10 mm above the axis to
    ''' DimHelpLinesOffset pixels past the dimension line.
    ''' </summary>
    Protected Sub DrawDetanDimLine(ByVal g As Graphics, ByVal c As Object, ByVal ptStart As PointF, ByVal ptEnd As PointF, ByVal BegrLinieModus As Integer, ByVal text As String)
        gs = g.Save()
        p.Width = 0

        'Text-Angaben zeichnen...
        strMText = text
        g.DrawString(strMText, fontMText, New SolidBrush(Color.Black), ptStart.X + ((ptEnd.X - ptStart.X) / 2), ptStart.Y, f)

        'Endkoordinaten anpassen..zum Strichanfang
        Dim ptStartHilf As New PointF(ptStart.X + DimHelpLinesOffset, ptStart.Y)
        Dim ptEndHilf As New PointF(ptEnd.X - DimHelpLinesOffset, ptEnd.Y)

        'End-Linienzug zeichnen...
        Dim StringSize As SizeF = g.MeasureString(strMText, fontMText)
        ' Removing the measured text box from the clip makes the arrowed line skip behind the
        ' label instead of crossing it.
        g.ExcludeClip(New Rectangle(ptStart.X + ((ptEnd.X - ptStart.X) / 2) - (StringSize.Width / 2), ptStart.Y - (StringSize.Height / 2), StringSize.Width, StringSize.Height))
        ' The custom caps are switched on only for this one line and then set back to flat, so the
        ' pen draws plain lines in other uses.
        pDimLines.SetLineCap(Drawing2D.LineCap.Custom, Drawing2D.LineCap.Custom, Drawing2D.DashCap.Flat)
        g.DrawLine(pDimLines, ptStart, ptEnd)
        pDimLines.SetLineCap(Drawing2D.LineCap.Flat, Drawing2D.LineCap.Flat, Drawing2D.DashCap.Flat)
        ' Clears the text hole before the witness lines are drawn; Restore(gs) at the end brings
        ' back whatever clip the caller had.
        g.ResetClip()

        'Anfangs-Begrenzungslinie/n zeichnen...
        Dim ptHilfAnfang As New PointF(0, 0)
        Dim ptHilfEnd As New PointF(0, 0)

        ' Example for mode 2 with the axis at 300, s = 0.5 and the dimension at y = 360: both
        ' witness lines run from y = 295 to 364.
        Select Case BegrLinieModus
            Case 0   ' nur Anfang
                ptHilfAnfang.X = ptStart.X
                ptHilfAnfang.Y = DetanAchse_Y - (10 * s)
                ptHilfEnd.X = ptStart.X
                ptHilfEnd.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptHilfAnfang, ptHilfEnd)

            Case 1  ' nur Ende
                ptHilfAnfang.X = ptEnd.X
                ptHilfAnfang.Y = DetanAchse_Y - (10 * s)
                ptHilfEnd.X = ptEnd.X
                ptHilfEnd.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptHilfAnfang, ptHilfEnd)

            Case 2  ' Anfang + Ende
                ptHilfAnfang.X = ptStart.X
                ptHilfAnfang.Y = DetanAchse_Y - (10 * s)
                ptHilfEnd.X = ptStart.X
                ptHilfEnd.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptHilfAnfang, ptHilfEnd)
                ptHilfAnfang.X = ptEnd.X
                ptHilfAnfang.Y = DetanAchse_Y - (10 * s)
                ptHilfEnd.X = ptEnd.X
                ptHilfEnd.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptHilfAnfang, ptHilfEnd)

        End Select

        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Draws an arrow head whose tip is at ptAnchor, arrowHeight long and arrowWidth across, in
    ''' pixels with no scaling by s. Without mirror it points left; with mirror it points right. It
    ''' works on its own local state, pen and path.
    ''' </summary>
    Protected Sub DrawArrowCap(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal arrowWidth As Single, ByVal arrowHeight As Single, ByVal mirror As Boolean)
        Dim synthMode As Integer = 0
        Dim pn As Pen = New Pen(Color.Black, 0)
        Dim gs As Drawing2D.GraphicsState = g.Save()
        Dim ptStart As New PointF(0, 0)
        Dim ptEnd As New PointF(0, 0)
        Dim arrowPath As New Drawing2D.GraphicsPath
        ' Case 0 builds a filled triangle. For a tip at (100, 50) with width and height 8, the
        ' other corners are (108, 46) and (108, 54).
        Select Case synthMode
            Case 0
                If mirror = False Then
                    '1. Pfeilspitze zeichnen...
                    ptStart.X = ptAnchor.X
                    ptStart.Y = ptAnchor.Y
                    ptEnd.X = ptStart.X + arrowHeight
                    ptEnd.Y = ptStart.Y - (arrowWidth / 2)
                    arrowPath.AddLine(ptStart, ptEnd)
                    ptStart.X = ptEnd.X
                    ptStart.Y = ptEnd.Y
                    ptEnd.X = ptStart.X
                    ptEnd.Y = ptStart.Y + arrowWidth
                    arrowPath.AddLine(ptStart, ptEnd)
                    path.CloseFigure()
                    ' FillPath closes the open two-line figure itself, so the triangle is filled
                    ' along its third side.
                    g.FillPath(New SolidBrush(Color.Black), arrowPath)
                Else
                    '1. Pfeilspitze zeichnen...
                    ptStart.X = ptAnchor.X
                    ptStart.Y = ptAnchor.Y
                    ptEnd.X = ptStart.X - arrowHeight
                    ptEnd.Y = ptStart.Y + (arrowWidth / 2)
                    arrowPath.AddLine(ptStart, ptEnd)
                    ptStart.X = ptEnd.X
                    ptStart.Y = ptEnd.Y
                    ptEnd.X = ptStart.X
                    ptEnd.Y = ptStart.Y - arrowWidth
                    arrowPath.AddLine(ptStart, ptEnd)
                    path.CloseFigure()
                    g.FillPath(New SolidBrush(Color.Black), arrowPath)
                End If
            ' Case 1 draws an open head: two separate lines from the tip instead of a filled
            ' triangle.
            Case 1
                If mirror = False Then
                    '1. Pfeilspitze zeichnen...
                    ptStart.X = ptAnchor.X
                    ptStart.Y = ptAnchor.Y
                    ptEnd.X = ptStart.X + arrowHeight
                    ptEnd.Y = ptStart.Y - (arrowWidth / 2)
                    g.DrawLine(pn, ptStart, ptEnd)
                    ptStart.X = ptAnchor.X
                    ptStart.Y = ptAnchor.Y
                    ptEnd.X = ptStart.X + arrowHeight
                    ptEnd.Y = ptStart.Y + (arrowWidth / 2)
                    g.DrawLine(pn, ptStart, ptEnd)
                Else
                    '1. Pfeilspitze zeichnen...
                    ptStart.X = ptAnchor.X
                    ptStart.Y = ptAnchor.Y
                    ptEnd.X = ptStart.X - arrowHeight
                    ptEnd.Y = ptStart.Y - (arrowWidth / 2)
                    g.DrawLine(pn, ptStart, ptEnd)
                    ptStart.X = ptAnchor.X
                    ptStart.Y = ptAnchor.Y
                    ptEnd.X = ptStart.X - arrowHeight
                    ptEnd.Y = ptStart.Y + (arrowWidth / 2)
                    g.DrawLine(pn, ptStart, ptEnd)
                End If
        End Select

        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Draws the two centre lines of the drawing as gray dash-dot lines through the canvas centre.
    ''' Each reaches half the bounding box plus half of Margin beyond the centre in each direction.
    ''' Pen colour and dash style go back to black and solid at the end.
    ''' </summary>
    Protected Sub DrawDetanAchse(ByVal g As Graphics, ByVal c As Object)

        p.Width = 0
        ' The dash lengths are multiples of the pen width: a long dash, a gap, a dot and a gap.
        arrDashPattern(0) = 36
        arrDashPattern(1) = 2
        arrDashPattern(2) = 1
        arrDashPattern(3) = 2
        p.DashPattern = arrDashPattern
        p.Color = Color.FromArgb(160, 160, 160)
        Dim ptStart As New PointF(0, 0)
        Dim ptEnd As New PointF(0, 0)

        '1. Achse zeichnen...
        ptStart.X = (c.Width / 2) - (sizBoundBox.Width / 2) - (Margin / 2)
        ' The horizontal line spans the bounding box plus Margin / 2 on each side; with a 590 px
        ' box and Margin 5 it reaches 297.5 px left and right of the centre.
        ptStart.Y = DetanAchse_Y
        ptEnd.X = (c.Width / 2) + (sizBoundBox.Width / 2) + (Margin / 2)
        ptEnd.Y = DetanAchse_Y
        g.DrawLine(p, ptStart, ptEnd)

        '2. Achse zeichnen...
        ptStart.X = c.Width / 2
        ' The vertical line uses the box width for its length too; since the box is square, both
        ' lines are equally long.
        ptStart.Y = (c.Height / 2) - (sizBoundBox.Width / 2) - (Margin / 2)
        ptEnd.X = c.Width / 2
        ptEnd.Y = (c.Height / 2) + (sizBoundBox.Width / 2) + (Margin / 2)
        g.DrawLine(p, ptStart, ptEnd)

        'Linieneinstellungen wieder restaurieren...
        p.DashStyle = Drawing2D.DashStyle.Solid
        ' Only the dash style and colour are put back; the width stays at 0, set at the start.
        p.Color = Color.Black
    End Sub
    ''' <summary>
    ''' Draws a curved break symbol 20 mm wide and 30 mm tall centred at ptAnchor.X, and returns the
    ''' shared path outlining it for use as a clip exclusion. The y values are absolute around 0, so
    ''' the symbol sits on y = 0 of the current transform. The 4 px steps at top and bottom are not
    ''' scaled by s.
    ''' </summary>
    Protected Function DrawDetanSchnittSymbol(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF) As Drawing2D.GraphicsPath
        'sizStab As SizeF = 900x30)
        p.Width = 0
        path.Reset()
        Dim sizSchntSymb As New SizeF(1, 1)
        sizSchntSymb.Width = 20
        sizSchntSymb.Height = sizStab.Height
        Dim cWidth As Single = 3
        Dim ptSchnittSymbolE(2) As PointF
        Dim ptSchnittSymbolO(4) As PointF
        path.Reset()

        'Schnittlinie, hier untere Hälfte zeichnen...
        ptSchnittSymbolE(0) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s), 0)
        ' AddCurve runs a smooth curve through the three points; pairing it with a mirrored curve
        ' makes a lens 3 mm wide on the left edge, which is filled gray.
        ptSchnittSymbolE(1) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s) + (cWidth * s), 0 + ((sizSchntSymb.Height / 4) * s))
        ptSchnittSymbolE(2) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s), 0 + ((sizSchntSymb.Height / 2) * s))
        path.AddCurve(ptSchnittSymbolE)
        ptSchnittSymbolE(0) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s), 0 + ((sizSchntSymb.Height / 2) * s))
        ptSchnittSymbolE(1) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s) - (cWidth * s), 0 + ((sizSchntSymb.Height / 4) * s))
        ptSchnittSymbolE(2) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s), 0)
        path.AddCurve(ptSchnittSymbolE)
        g.FillPath(New SolidBrush(Color.FromArgb(150, 150, 150)), path)
        g.DrawPath(p, path)

        ' From here the path is the clip outline: a top step 4 px above the symbol, across 20 mm
        ' and down to its top edge.
        path.Reset()
        ptStart.X = ptAnchor.X - ((sizSchntSymb.Width / 2) * s)
        ptStart.Y = -((sizSchntSymb.Height / 2) * s) - 4
        ptEnd.X = ptStart.X + (sizSchntSymb.Width * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = -((sizSchntSymb.Height / 2) * s)
        path.AddLine(ptStart, ptEnd)

        'Schnittlinie, hier rechte Seite zeichnen...
        ptSchnittSymbolO(0) = New PointF(ptAnchor.X + ((sizSchntSymb.Width / 2) * s), -((sizSchntSymb.Height / 2) * s))
        ' The right edge is a wave through five points that bulge 3 mm out and in around the
        ' centre, from the top edge to the bottom edge.
        ptSchnittSymbolO(1) = New PointF(ptAnchor.X + ((sizSchntSymb.Width / 2) * s) + (cWidth * s), -((sizSchntSymb.Height / 4) * s))
        ptSchnittSymbolO(2) = New PointF(ptAnchor.X + ((sizSchntSymb.Width / 2) * s), 0)
        ptSchnittSymbolO(3) = New PointF(ptAnchor.X + ((sizSchntSymb.Width / 2) * s) - (cWidth * s), 0 + ((sizSchntSymb.Height / 4) * s))
        ptSchnittSymbolO(4) = New PointF(ptAnchor.X + ((sizSchntSymb.Width / 2) * s), 0 + ((sizSchntSymb.Height / 2) * s))
        path.AddCurve(ptSchnittSymbolO)
        ptStart.X = ptAnchor.X + ((sizSchntSymb.Width / 2) * s)
        ptStart.Y = 0 + ((sizSchntSymb.Height / 2) * s)
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + 4
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (sizSchntSymb.Width * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = 0 + ((sizSchntSymb.Height / 2) * s)
        path.AddLine(ptStart, ptEnd)
        ' The left edge goes back up as a wave shifted the opposite way. It is added to the path
        ' and also stroked on its own.
        ptSchnittSymbolO(0) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s), 0 + ((sizSchntSymb.Height / 2) * s))
        ptSchnittSymbolO(1) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s) - (cWidth * s), 0 + ((sizSchntSymb.Height / 4) * s))
        ptSchnittSymbolO(2) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s), 0)
        ptSchnittSymbolO(3) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s) + (cWidth * s), 0 - ((sizSchntSymb.Height / 4) * s))
        ptSchnittSymbolO(4) = New PointF(ptAnchor.X - ((sizSchntSymb.Width / 2) * s), 0 - ((sizSchntSymb.Height / 2) * s))
        path.AddCurve(ptSchnittSymbolO)
        g.DrawCurve(p, ptSchnittSymbolO)
        path.CloseFigure()
        ' The caller must use the returned object before the next helper calls path.Reset().
        Return path
    End Function
    Protected Function DrawDetanSchnittSymbol_Basic(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF) As Drawing2D.GraphicsPath
        'sizStab As SizeF = 900x30)
        p.Width = 0
        path.Reset()
        Dim sizSchntSymb As New SizeF(1, 1)
        sizSchntSymb.Width = 10
        sizSchntSymb.Height = sizStab.Height + 20
        Dim ptStart As New PointF(0, 0)
        Dim ptEnd As New PointF(0, 0)

        '1. Ausschneide-Linie zeichnen...
        ptStart.X = ptAnchor.X - ((sizSchntSymb.Width / 2) * s)
        ptStart.Y = ptAnchor.Y - ((sizSchntSymb.Height / 2) * s)
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + ((sizSchntSymb.Height / 2) * s)
        g.DrawLine(p, ptStart, ptEnd)

        '2. Ausschneide-Linie zeichnen...
        ptStart.X = ptAnchor.X + ((sizSchntSymb.Width / 2) * s)
        ptStart.Y = ptAnchor.Y - ((sizSchntSymb.Height / 2) * s)
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + ((sizSchntSymb.Height / 2) * s)
        g.DrawLine(p, ptStart, ptEnd)

        'GraphicsPath für ClippingRegion nötig....
        ptStart.X = ptAnchor.X - ((sizSchntSymb.Width / 2) * s)
        ' The path traces the left side up, across the top and down the right side; CloseFigure
        ' adds the bottom edge.
        ptStart.Y = ptAnchor.Y + ((sizSchntSymb.Height / 2) * s)
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y - ((sizSchntSymb.Height / 2) * s)
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (sizSchntSymb.Width * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + ((sizSchntSymb.Height / 2) * s)
        path.AddLine(ptStart, ptEnd)
        path.CloseFigure()
        Return path
    End Function
    ''' <summary>
    ''' Draws a sleeve centred on ptAnchor, with nuts at both ends, and pairs it with a mirrored
    ''' copy. The outline is a 90 mm middle section with 15 x 4 mm chamfers at each end and 46.5 mm
    ''' straight sides. Two vertical lines mark the ends of the middle section.
    ''' </summary>
    Protected Sub DrawDetanMuffe(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        Dim ZaunWidthAddon As New SizeF(15, 4)
        Dim ZaunRightAddon As Single = sizKontMutter.Height
        ' 120 - 2 x 15 = 90 mm between the chamfers.
        Dim ZaunBaseWidth As Single = sizMuffeOhneSegel.Width - (ZaunWidthAddon.Width * 2)
        gs = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        ' Moves the anchor from the centre to the top-left corner, using half of the 120 x 54
        ' sleeve size.
        ptAnchor.X -= (60 * s)
        ptAnchor.Y -= (27 * s)

        'Muffe-Zaunprofil anlegen...
        path.Reset()
        ' Trace: along the top, down-right over a 15 x 4 chamfer, down 46.5, back over the lower
        ' chamfer, along the bottom and up the left side. The total height is 4 + 46.5 + 4 = 54.5
        ' mm.
        ptStart.X = ptAnchor.X + (ZaunWidthAddon.Width * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X + (ZaunBaseWidth * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (ZaunWidthAddon.Width * s)
        ptEnd.Y = ptStart.Y + (ZaunWidthAddon.Height * s)
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (ZaunRightAddon * s)
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (ZaunWidthAddon.Width * s)
        ptEnd.Y = ptStart.Y + (ZaunWidthAddon.Height * s)
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (ZaunBaseWidth * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (ZaunWidthAddon.Width * s)
        ptEnd.Y = ptStart.Y - (ZaunWidthAddon.Height * s)
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - (ZaunRightAddon * s)
        path.AddLine(ptStart, ptEnd)
        path.CloseFigure()
        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizMuffeOhneSegel.Width * s, sizMuffeOhneSegel.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)

        ptStart.X = ptAnchor.X + (ZaunWidthAddon.Width * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + (54 * s)
        g.DrawLine(p, ptStart, ptEnd)
        '1a. Spaltlinie zeichnen...
        ptStart.X = ptAnchor.X + (ZaunWidthAddon.Width * s) + (ZaunBaseWidth * s)
        ' The second line sits at 15 + 90 = 105 mm, the other end of the middle section.
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)

        p.Width = 0

        ' The state is restored before the nuts are drawn, because DrawDetanKontMutter overwrites
        ' the shared gs with its own save.
        g.Restore(gs)

        '!!! Kontermuttern zeichnen...
        ptAnchor.X += (sizMuffeOhneSegel.Width * s)
        ' The anchor is now the sleeve's right edge (corner plus 120 mm) on the axis. The mirrored
        ' call flips the nut to c.Width - x.
        ptAnchor.Y = DetanAchse_Y
        DrawDetanKontMutter(g, c, ptAnchor, False)
        DrawDetanKontMutter(g, c, ptAnchor, True)

    End Sub
    ''' <summary>
    ''' Draws the sleeve and then a plate on top of it. PointF is a structure passed by value, so
    ''' DrawDetanMuffe's shift to the corner does not change the ptAnchor used here.
    ''' </summary>
    Protected Sub DrawDetanMuffeMitSegel(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        'muffe zeichnen
        DrawDetanMuffe(g, c, ptAnchor)
        '1. Segel zeichnen...
        ptAnchor.Y -= (sizMuffeOhneSegel.Height / 2) * s

        ' The anchor has moved 27 mm up, to the sleeve's top edge, where the plate's base line
        ' lies.
        DrawDetanSegel(g, c, ptAnchor)

    End Sub
    ''' <summary>
    ''' Draws a plate: an 80 mm base centred on ptAnchor and a rounded top with a 14 mm hole. The
    ''' hole is cut from the clip during the fill and then outlined.
    ''' </summary>
    Protected Sub DrawDetanSegel(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        gs = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        path.Reset()
        ' The base runs from +40 to -40 mm, then rises to (-20, -35) mm.
        ptStart.X = ptAnchor.X + (40 * s)
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X - (80 * s)
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptAnchor.X - (20 * s)
        ptEnd.Y = ptAnchor.Y - (35 * s)
        path.AddLine(ptStart, ptEnd)
        'Bogen zeichnen...
        path.AddArc(ptAnchor.X - (20 * s), ptAnchor.Y - (50 * s), (40 * s), (40 * s), 210, 120)
        ' The arc of radius 20 mm is centred 30 mm above the anchor; from 210 to 330 degrees it
        ' runs over the top. CloseFigure then drops back to the base's right end.
        path.CloseFigure()

        'HolePath zeichnen...
        Dim HolePath As New Drawing2D.GraphicsPath()
        ' Hole centre is 35 mm above the anchor, radius 7 mm.
        HolePath.AddEllipse(ptAnchor.X - (7 * s), ptAnchor.Y - (42 * s), 14 * s, 14 * s)
        Dim Hole As Region = New Region(HolePath)
        g.ExcludeClip(Hole)

        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizMuffeOhneSegel.Width * s, sizMuffeOhneSegel.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)
        ' The clip is reset so the hole outline itself is not clipped away; Restore(gs) later
        ' brings back the caller's clip.
        g.ResetClip()

        g.DrawPath(p, HolePath)
        p.Width = 0
        g.Restore(gs)
    End Sub
    '------------------------------------------------------------
    Protected Sub DrawDetanKreisscheibe_Basic(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        ' Draws a disc with its centre opening, two 30 mm holes at ±130 mm on the horizontal line,
        ' and two fork-and-nut pairs, one normal and one mirrored. It uses canvas coordinates
        ' around ptAnchor, without the rotated frame of DrawDetanKreisscheibe_Full.
        gs = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        'Kreisdurchmesser 346 mm, 
        Dim dKreis As Single = 346
        Dim dGrundKreis As Single = 132
        Dim shiftGrundKreis As Single = 260
        Dim dZaehneKreis As Single = 30
        ' 20130120 geändert auf 30mm  (vorher: 28.75mm)

        '!!! SEGMENT 1 ZEICHNEN !!!

        ' GrundKreisöffnung zeichnen...

        'Zuerst mal den Clip-Bereich so einschränken, dass sich die Segmente nicht mit den Segment-Trennmarkierungen überschneiden...
        Dim KreisPath As New Drawing2D.GraphicsPath()
        ' The openings are removed from the clip first, so the disc fill leaves them empty; they
        ' are outlined after ResetClip.
        KreisPath.AddEllipse(ptAnchor.X - ((dGrundKreis / 2) * s), ptAnchor.Y - ((dGrundKreis / 2) * s), (dGrundKreis * s), (dGrundKreis * s))
        Dim Kreis As Region = New Region(KreisPath)
        g.ExcludeClip(Kreis)

        KreisPath.Reset()
        ' Hole centre at ptAnchor.X - 130 mm, the radius of the 260 mm pitch circle.
        KreisPath.AddEllipse(ptAnchor.X - ((shiftGrundKreis / 2) * s) - ((dZaehneKreis / 2) * s), ptAnchor.Y - ((dZaehneKreis / 2) * s), (dZaehneKreis * s), (dZaehneKreis * s))
        Kreis = New Region(KreisPath)
        g.ExcludeClip(Kreis)

        KreisPath.Reset()
        KreisPath.AddEllipse(ptAnchor.X + ((shiftGrundKreis / 2) * s) - ((dZaehneKreis / 2) * s), ptAnchor.Y - ((dZaehneKreis / 2) * s), (dZaehneKreis * s), (dZaehneKreis * s))
        Kreis = New Region(KreisPath)
        g.ExcludeClip(Kreis)

        path.Reset()
        path.AddEllipse(ptAnchor.X - ((dKreis / 2) * s), ptAnchor.Y - ((dKreis / 2) * s), dKreis * s, dKreis * s)
        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X - ((dKreis / 2) * s), ptAnchor.Y - ((dKreis / 2) * s), dKreis * s, dKreis * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If
        g.DrawPath(p, path)

        ' The clip is cleared so the opening outlines draw in full.
        g.ResetClip()
        'GrundKreisöffnung zeichnen...
        g.DrawEllipse(p, ptAnchor.X - ((dGrundKreis / 2) * s), ptAnchor.Y - ((dGrundKreis / 2) * s), dGrundKreis * s, dGrundKreis * s)

        g.DrawEllipse(p, ptAnchor.X - ((shiftGrundKreis / 2) * s) - ((dZaehneKreis / 2) * s), ptAnchor.Y - ((dZaehneKreis / 2) * s), (dZaehneKreis * s), (dZaehneKreis * s))
        g.DrawEllipse(p, ptAnchor.X + ((shiftGrundKreis / 2) * s) - ((dZaehneKreis / 2) * s), ptAnchor.Y - ((dZaehneKreis / 2) * s), (dZaehneKreis * s), (dZaehneKreis * s))

        Dim ptAnchBasic As New PointF(0, 0)
        Dim ptAnchBasic2 As New PointF(0, 0)
        '!!! GABEL SOWIE KONTERMUTTER ZEICHNEN...
        '1. Gabel+Kontermutter...
        ptAnchBasic.X = ptAnchor.X + ((shiftGrundKreis / 2) * s)
        ' The fork's bolt axis is on the right-hand hole. The nut starts at the fork's right end:
        ' 130 - 43 + 160 = 247 mm from the centre.
        ptAnchBasic.Y = ptAnchor.Y
        DrawDetanGabel(g, c, ptAnchBasic, False)
        ptAnchBasic2.X = ptAnchBasic.X - (GabelAchseOffset * s) + (sizGabel.Width * s)
        ptAnchBasic2.Y = ptAnchor.Y
        DrawDetanKontMutter(g, c, ptAnchBasic2, False)

        ' The mirrored calls flip about c.Width / 2, which lands on the left-hand hole only when
        ' ptAnchor is the canvas centre.
        DrawDetanGabel(g, c, ptAnchBasic, True)
        DrawDetanKontMutter(g, c, ptAnchBasic2, True)

        p.Width = 0

        g.Restore(gs)
    End Sub
    '-------------------------------------------------------

    Protected Sub DrawDetanKreisscheibe_Full(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        ' Draws the complete preview about the canvas centre. It flips y, optionally turns the
        ' disc, cuts the centre opening and sector holes from the clip, then fills the disc and
        ' draws highlights, circles, hole outlines and division lines or fork sets. Finally it
        ' labels each sector in an unflipped frame. Its own states are kept in locals (gsFull,
        ' gs1, gs2), so the helpers' use of the shared gs cannot disturb them.
        Dim gsFull As Drawing2D.GraphicsState = g.Save()
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        '!!! Koordinatensystem so ausrichten wie in NC...
        g.TranslateTransform(c.Width / 2, c.Height / 2)

        ' gs1 holds the centred frame before the flip; the labels go back to it so their text is
        ' not drawn upside down.
        Dim gs1 As Drawing2D.GraphicsState = g.Save()

        ' With y pointing up, positive rotations turn counterclockwise on screen.
        g.ScaleTransform(1, -1)

        ' Example: with a first sector of 90, the disc is turned 45 degrees clockwise so the
        ' middle of sector 1 lies on the +x axis.
        If KreisscheibeDrehen = True Then
            g.RotateTransform(-arrWinkel(0) / 2)
        End If

        ' gs2 and mGs2 hold the disc's zero angle; each loop below returns to it before rotating
        ' again.
        Dim gs2 As Drawing2D.GraphicsState = g.Save()
        Dim mGs2 As Drawing2D.Matrix = g.Transform

        'Kreisdurchmesser 346 mm, 
        Dim dKreis As Single = 346
        Dim dGrundKreis As Single = 132
        Dim shiftGrundKreis As Single = 260
        Dim dZaehneKreis As Single = 30
        ' 20130120 geändert auf 30mm  (vorher: 28.75mm)

        Dim PrintToolResFac As Integer = CInt(printRes / 25.4)
        ' Dash lengths per mode: 12-4-1-4 on screen, 3-1-0.5-1 in page preview, and for real
        ' printing the preview values times the resolution factor (12 at 300), giving 36-12-6-12.
        If prevMode = enPrevGraphicsMode.screen Then
            arrDashPattern(0) = 12
            arrDashPattern(1) = 4
            arrDashPattern(2) = 1
            arrDashPattern(3) = 4
        Else
            If printContr = enPrintControllerType.PagePreview Then
                arrDashPattern(0) = 3
                arrDashPattern(1) = 1
                arrDashPattern(2) = 0.5
                arrDashPattern(3) = 1
            Else
                arrDashPattern(0) = 3 * PrintToolResFac
                arrDashPattern(1) = 1 * PrintToolResFac
                arrDashPattern(2) = 0.5 * PrintToolResFac
                arrDashPattern(3) = 1 * PrintToolResFac
            End If
        End If

        '!!! GRUNDKREIS ÖFFNUNG ZEICHNEN...
        Dim dblBogenUmGrundkreis As Single

        'Beginn des Clip-Bereichs so einschränken, dass sich die Scheibe-Segmente nicht mit den GrundkreisÖffnungen überschneiden...
        Dim KreisPath As New Drawing2D.GraphicsPath()
        ' The 132 mm opening is excluded from the clip so the disc fill leaves it empty.
        KreisPath.AddEllipse(-((dGrundKreis / 2) * s), -((dGrundKreis / 2) * s), (dGrundKreis * s), (dGrundKreis * s))
        Dim Kreis As Region = New Region(KreisPath)
        g.ExcludeClip(Kreis)

        ' Kreis is rebuilt from the opening and grows by union below, so each ExcludeClip removes
        ' the opening plus every hole added so far.
        Kreis = New Region(KreisPath)
        '!!! DIE SEGMENTE ZEICHNEN !!!
        'Zuerst mal den Clip-Bereich so einschränken, dass sich die Segmente nicht mit den Segment-Trennmarkierungen, NC bzw. Guide-Linien überschneiden...

        Dim i As Integer
        ' Rotates before adding each hole, so the holes sit at the cumulative angles S1 to Sn.
        ' With 90, 90, 90, 90 they land at 90, 180, 270 and 360 degrees, on the 130 mm radius.
        For i = 0 To WinkelAnzahl - 1
            g.RotateTransform(arrWinkel(i))
            KreisPath.Reset()
            KreisPath.AddEllipse(((shiftGrundKreis / 2) * s) - ((dZaehneKreis / 2) * s), -((dZaehneKreis / 2) * s), dZaehneKreis * s, dZaehneKreis * s)
            Kreis.Union(KreisPath)
            g.ExcludeClip(Kreis)
        Next

        'Scheiben zeichnen...
        path.Reset()
        ' The shadowed disc's gradient runs from dark to white, the reverse of the part helpers,
        ' because the frame is flipped vertically.
        path.AddEllipse(-((dKreis / 2) * s), -((dKreis / 2) * s), dKreis * s, dKreis * s)
        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(-((dKreis / 2) * s), -((dKreis / 2) * s), dKreis * s, dKreis * s), ShadowedDarkColor, Color.White, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If
        g.DrawPath(p, path)

        'HIGHLIGHT der Winkel-Segmente zeichnen..
        If prevMode = enPrevGraphicsMode.screen Then
            ' Going back to the transform saved with gs2 returns to the disc's angle zero; the
            ' openings stay excluded, so the highlight pies leave the holes free.
            g.Transform = mGs2
            ' Each yellow pie spans from the current angle to arrWinkel(i), and the frame then
            ' rotates past it, so pie i covers sector i.
            For i = 0 To WinkelAnzahl - 1
                If arrTeilWinkelHasFocus(i) = True Then
                    'winkel zeichnen...
                    Dim r As New Rectangle(-(dKreis / 2) * s + 1, -(dKreis / 2) * s + 1, (dKreis * s) - 2, (dKreis * s) - 2)
                    path.Reset()
                    ' The rectangle is 1 px smaller on every side so the pie does not cover the
                    ' disc outline.
                    path.AddPie(r, 0, arrWinkel(i))
                    path.CloseFigure()
                    g.FillPath(New SolidBrush(Color.Yellow), path)
                End If
                g.RotateTransform(arrWinkel(i))
            Next
        End If

        'Grundkreis von Verzahnung zeichnen...
        p.DashPattern = arrDashPattern
        ' Dashed 260 mm pitch circle through the hole centres; the dash is switched off again
        ' right after it.
        g.DrawEllipse(p, -((shiftGrundKreis / 2) * s), -((shiftGrundKreis / 2) * s), shiftGrundKreis * s, shiftGrundKreis * s)
        p.DashStyle = Drawing2D.DashStyle.Solid
        ' The clip exclusions end here, and restoring gs2 returns to zero angle; saving again lets
        ' the fork loop return to this angle later.
        g.ResetClip()
        g.Restore(gs2)
        gs2 = g.Save()

        'Grundkreis von Scheibe zeichnen...
        g.DrawEllipse(p, -((dGrundKreis / 2) * s), -((dGrundKreis / 2) * s), dGrundKreis * s, dGrundKreis * s)
        ' A second circle 10 mm larger is drawn around the opening.
        dblBogenUmGrundkreis = dGrundKreis + 10
        g.DrawEllipse(p, -((dblBogenUmGrundkreis / 2) * s), -((dblBogenUmGrundkreis / 2) * s), dblBogenUmGrundkreis * s, dblBogenUmGrundkreis * s)

        'Verzahnungen zeichnen...
        For i = 0 To WinkelAnzahl - 1
            ' Same cumulative rotation as the clip loop, so each outline matches its hole.
            ' Division lines are drawn here only when the fork is hidden; they reach the disc edge
            ' plus Margin / 2 on screen or plus 5 px in print.
            g.RotateTransform(arrWinkel(i))
            g.DrawEllipse(p, ((shiftGrundKreis / 2) * s) - ((dZaehneKreis / 2) * s), -((dZaehneKreis / 2) * s), dZaehneKreis * s, dZaehneKreis * s)
            '--Teilung zeichnen auf Kreisscheibe...
            If GabelZeigen = False Then
                p.DashPattern = arrDashPattern
                If prevMode = enPrevGraphicsMode.screen Then
                    g.DrawLine(p, 0, 0, ((dKreis / 2) * s) + CSng(Margin / 2), 0)
                Else
                    g.DrawLine(p, 0, 0, ((dKreis / 2) * s) + 5, 0)
                End If
                p.DashStyle = Drawing2D.DashStyle.Solid
            End If
            '--Teilung zeichnen auf Kreisscheibe..
        Next

        '!!! GABEL SOWIE KONTERMUTTER + KURZSTAB ZEICHNEN...
        If GabelZeigen = True Then
            ' Draws first and rotates afterwards, so the fork sets sit at 0 and S1 to S(n-1). When
            ' the angles add up to 360, this is the same set of positions as the holes.
            g.Restore(gs2)
            Dim ptAnchBasic As New PointF(0, 0)
            Dim ptAnchBasic2 As New PointF(0, 0)
            Dim ptAnchBasic3 As New PointF(0, 0)
            For i = 0 To WinkelAnzahl - 1
                ptAnchBasic.X = 0
                ptAnchBasic.Y = 0
                ' Each set sits on the +x axis of the rotated frame: fork bolt at 130 mm, nut at
                ' 130 - 43 + 160 = 247 mm, short rod at 247 + 64 = 311 mm. The rod ends at 371 mm,
                ' half of the 742 mm extent fitted by UpdateScale.
                ptAnchBasic.X = ((shiftGrundKreis / 2) * s)
                ptAnchBasic.Y = 0
                DrawDetanGabel(g, c, ptAnchBasic, False)
                ptAnchBasic2.X = ptAnchBasic.X - (GabelAchseOffset * s) + (sizGabel.Width * s)
                ptAnchBasic2.Y = 0
                DrawDetanKontMutter(g, c, ptAnchBasic2, False)
                ptAnchBasic3.X = ptAnchBasic2.X + (sizKontMutter.Width * s)
                ptAnchBasic3.Y = 0
                DrawDetanKurzStab(g, c, ptAnchBasic3)

                '--Teilung zeichnen auf Kreisscheibe...
                p.DashPattern = arrDashPattern
                ' With the fork shown, the division line reaches half the bounding box plus Margin
                ' / 2, i.e. past the end of the short rod.
                If prevMode = enPrevGraphicsMode.screen Then
                    g.DrawLine(p, 0, 0, (sizBoundBox.Width / 2) + CSng(Margin / 2), 0)
                Else
                    g.DrawLine(p, 0, 0, (sizBoundBox.Width / 2) + 5, 0)
                End If
                p.DashStyle = Drawing2D.DashStyle.Solid
                '--Teilung zeichnen auf Kreisscheibe..
                g.RotateTransform(arrWinkel(i))
            Next
        End If

        ' 8 pt text centred on its point, so each label is centred where it is drawn.
        Dim Font2 As New Font("Arial", 8)
        Dim SolidBrush1 As New SolidBrush(Color.Black)
        Dim stringFormat1 As New StringFormat()
        stringFormat1.Alignment = StringAlignment.Center
        stringFormat1.LineAlignment = StringAlignment.Center


        'Winkel auf Guide-Linie beschriften.....
        Dim NamenRotation As Single = 0
        ' Back to the centred frame without the flip, so positive angles turn clockwise on screen
        ' and the label loop rotates by negative half-angles.
        g.Restore(gs1)
        If KreisscheibeDrehen = True Then
            g.RotateTransform(arrWinkel(0) / 2)
            NamenRotation -= arrWinkel(0) / 2
        End If

        Dim sizGuideLines As New PointF(0, 0)
        ' NamenRotation always equals minus the frame's accumulated rotation, so rotating by it
        ' makes the text horizontal again. Example: four sectors of 90 without turning put the
        ' labels at 45, 135, 225 and 315 degrees counterclockwise; with turning on they are at 0,
        ' 90, 180 and 270.
        For i = 0 To WinkelAnzahl - 1
            g.RotateTransform(-arrWinkel(i) / 2)
            NamenRotation += arrWinkel(i) / 2
            Dim gs4 As Drawing2D.GraphicsState = g.Save
            ' Each label sits on the middle ray of its sector, at a radius of one eighth of the
            ' 346 mm diameter: 43.25 mm.
            g.TranslateTransform(dKreis / 8 * s, 0)
            g.RotateTransform(NamenRotation)

            ' The label is the resource text followed by the sector number starting at 1.
            g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & (i + 1).ToString, Font2, SolidBrush1, sizGuideLines.X, sizGuideLines.Y, stringFormat1)
            g.Restore(gs4)
            ' The second half-angle moves the frame to the end of the sector, ready for the next
            ' label.
            g.RotateTransform(-arrWinkel(i) / 2)
            NamenRotation += arrWinkel(i) / 2
        Next

        p.Width = 0


        ' Restoring gsFull undoes the centre translation and every rotation, returning the
        ' caller's transform and clip.
        g.Restore(gsFull)

    End Sub
    '----------------------------------------------------------------------

    Protected Sub UpdateSchnittSymbolAnchor(ByVal c As Object)
        'Nun die Schnittsymbole...im PrintSpace
        Dim kSysLaenge As Single = 260
        ' Computes only the X positions of the break-symbol anchors from the current scale,
        ' bounding box and canvas width, with the second anchor mirrored as c.Width - X. Cases 2
        ' and 3 change nothing, and no Y value is written.
        Select Case MuffenAnzahl
            Case 0
                ' Example with the disc: the offset is (box / s / 2 - 130 - 43) / 2 mm. A 346 mm
                ' box gives 0, so the anchor is Margin + 43 x s; a 742 mm box gives 99, so it is
                ' Margin + 142 x s.
                If MitKreisscheibe = True Then
                    ' MuffenMode #0 mit Kreisscheibe...
                    arrSchnittSymbolAnchor(0).X = Margin + (GabelAchseOffset * s) + ((((sizBoundBox.Width / s) / 2) - (kSysLaenge / 2) - GabelAchseOffset) / 2 * s)
                    arrSchnittSymbolAnchor(1).X = c.Width - arrSchnittSymbolAnchor(0).X
                Else
                    ' MuffenMode #0 ohne Kreisscheibe...
                    arrSchnittSymbolAnchor(0).X = Margin + (GabelAchseOffset * s) + ((systemLaenge / 2) * s)
                End If
            Case 1
                ' MuffenMode #1 (immer ohne Kreisscheibe)...
                arrSchnittSymbolAnchor(0).X = Margin + (sizGabel.Width * s) + (sizKontMutter.Width * s) + (((((sizBoundBox.Width / s) / 2 * s) - (sizMuffeOhneSegel.Width / 2 * s) - (sizKontMutter.Width * s)) - (sizGabel.Width * s) + (sizKontMutter.Width * s)) / 2)
                ' Mirrors the first anchor about the canvas's vertical centre line.
                arrSchnittSymbolAnchor(1).X = c.Width - arrSchnittSymbolAnchor(0).X
            ' For two sleeves, and for three, no anchor position is computed; the array keeps its
            ' earlier values.
            Case 2
                ' MuffenMode #2...
                If MitKreisscheibe = True Then
                    ' MuffenMode #2 mit Kreisscheibe...
                Else
                    ' MuffenMode #2 ohne Kreisscheibe...
                End If
            Case 3
                ' MuffenMode #3 (immer ohne Kreisscheibe)...

        End Select

    End Sub

End Class
