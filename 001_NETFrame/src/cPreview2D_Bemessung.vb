' Draws a scaled side-view preview of a symmetric assembly into a picture box's Graphics: two
' mirrored Gabel pieces with pin and screw, two KontMutter pieces, either a solid Stab or a Rohr
' with tapered ends, a break symbol at the centre, an overall dimension line with labels from
' arrClassStrings, and a dash-dot axis. DrawPreview drives the drawing. UpdateScale first sets the
' pixel scale s from the control width, then UpdateBoundingBox places the axis height
' DetanAchse_Y. Every draw method reads both values, so they must run in that order. The right
' half comes from redrawing the left-half geometry under a transform that maps x to c.Width minus
' x. The pens, path, scratch points and saved graphics state are class fields that the methods
' share, which is why most methods reset the path and the pen width before and after use.
Imports System.Drawing.Drawing2D

Public Class cPreview2D_Bemessung
    ''' <summary>
    ''' Label texts drawn beside the dimensions on each paint: index 0 on the overall dimension
    ''' line, 1 at the bar or short end piece height, 2 at the tube outer height and 3 at the tube
    ''' wall marker.
    ''' </summary>
    Public arrClassStrings(4) As String
    ''' <summary>
    ''' Pixel gap kept free at each side; the scale is chosen so the drawing spans exactly from
    ''' Margin to the control width minus Margin.
    ''' </summary>
    Public Margin As Integer = 10

    Dim p As New Pen(Color.Black)
    Dim pHelp As New Pen(Color.LightGray)
    Dim pDimLines As New Pen(Color.FromArgb(0, 0, 0))
    ''' <summary>
    ''' Pixels per model unit, recomputed on every paint by UpdateScale; the SizeF values and most
    ''' offsets are model units multiplied by s, while the 20, 30 and 80 pixel tick and label
    ''' offsets are not scaled.
    ''' </summary>
    Dim s As Single
    Dim sizGabel As New SizeF(160, 75)
    ''' <summary>
    ''' Distance in model units from the outer edge of a Gabel piece to its pin centre; the
    ''' dimension line runs between the two pin centres.
    ''' </summary>
    Dim GabelAchseOffset As Integer = 43
    Dim sizKontMutter As New SizeF(64, 46.5)
    Dim sizKurzStab As New SizeF(20, 30)
    Dim sizStab As New SizeF(900, 30)
    Dim sizRohr As New SizeF(620, 100)

    ''' <summary>
    ''' 2 × 160 − 2 × 43 + 2 × 64 + 900 = 1262 model units between the two pin centres; adding 2 ×
    ''' 43 gives the 1348 units the whole drawing needs.
    ''' </summary>
    Dim systemLaenge As Single = sizGabel.Width * 2 - GabelAchseOffset * 2 + sizKontMutter.Width * 2 + sizStab.Width

    ''' <summary>
    ''' Pixel size of the whole drawing: width from edge to edge, height from the top of the tallest
    ''' part down to the end of the extension lines; set by UpdateBoundingBox.
    ''' </summary>
    Public sizBoundBox As SizeF
    ''' <summary>
    ''' Pixel y of the centre axis; every part is placed relative to it.
    ''' </summary>
    Dim DetanAchse_Y As Single

    ''' <summary>
    ''' Shared by DrawDetanRohr and DrawDetanAchse; each one rewrites all four entries before
    ''' assigning the pattern to the pen.
    ''' </summary>
    Dim arrDashPattern(3) As Single
    Dim gs As Drawing2D.GraphicsState
    Dim ptStart, ptEnd As New PointF(0, 0)
    ''' <summary>
    ''' Scratch state shared across methods: the graphics state saved at a method's start, the
    ''' current segment ends and the path being built, so no method can rely on path after another
    ''' method has run.
    ''' </summary>
    Dim path As New Drawing2D.GraphicsPath()

    Dim FillColor_Brighter As Color = Color.FromArgb(215, 215, 215)
    Dim FillColor_Darker As Color = Color.FromArgb(200, 200, 200)

    Dim ShadowedDarkColor As Color = Color.FromArgb(115, 115, 115)
    Dim BolzenColor As Color = Color.FromArgb(165, 165, 165)

    ''' <summary>
    ''' Gradient at 90 degrees runs from white at the top to ShadowedDarkColor at the bottom of its
    ''' rectangle; the shadowed branches replace it with a brush sized to the part being filled.
    ''' </summary>
    Dim LinGradBrush As New Drawing2D.LinearGradientBrush(New RectangleF(0, 0, 1, 1), Color.White, ShadowedDarkColor, 90)

    ''' <summary>
    ''' Distance of the dimension line below the axis in model units; UpdateScale raises it at small
    ''' scales so the line stays at least about 48 pixels below the axis.
    ''' </summary>
    Dim DimLineOffset As Integer = 120
    ''' <summary>
    ''' Pixels by which the extension lines run past the dimension line; UpdateBoundingBox adds the
    ''' same amount to the height.
    ''' </summary>
    Dim DimHelpLinesOffset As Integer = 4

    ''' <summary>
    ''' Centred both ways in the constructor, so every DrawString point below is the centre of the
    ''' text.
    ''' </summary>
    Dim f As New StringFormat
    Dim strMText As String = ""
    Dim fontMText As New Font("Arial", 10, FontStyle.Regular)

    ''' <summary>
    ''' Filled arrow cap, 4 wide and 4 high in pen-width units, set as both caps of pDimLines in the
    ''' constructor.
    ''' </summary>
    Dim myArrowCap As New Drawing2D.AdjustableArrowCap(4, 4, True)

    ''' <summary>
    ''' bDickeLinie draws part outlines with a 2-pixel pen, bShadowed fills parts with vertical
    ''' gradients instead of flat grey, and bAntiAliasing turns on anti-aliased smoothing for the
    ''' paint.
    ''' </summary>
    Public bDickeLinie As Boolean = False
    Public bShadowed As Boolean = False
    Public bAntiAliasing As Boolean = False

    Public Sub New()
        f.Alignment = StringAlignment.Center
        f.LineAlignment = StringAlignment.Center
        pDimLines.CustomStartCap = myArrowCap
        pDimLines.CustomEndCap = myArrowCap
    End Sub

    ''' <summary>
    ''' Fits the 1348-unit drawing into the control width minus both margins, and returns False when
    ''' the width or height leaves no room, in which case DrawPreview draws nothing. Example: a
    ''' width of 560 gives s = 540 / 1348 ≈ 0.40, so the offset stays 120. A width of 290 gives s ≈
    ''' 0.2003, so 0.4 / 0.2003 × 120 ≈ 239.6, stored as the Integer 240, which keeps DimLineOffset
    ''' × s near 48 pixels.
    ''' </summary>
    Protected Function UpdateScale(ByVal c As Object) As Boolean
        If (c.Height - Margin * 2 > 0 And c.Width - Margin * 2 > 0) Then
            s = (c.Width - Margin * 2) / (systemLaenge + GabelAchseOffset * 2)
            ' Below 0.4 pixels per unit the offset grows inversely with s, so the dimension line
            ' does not crowd the parts.
            If (s < 0.4) Then
                DimLineOffset = 0.4 / s * 120
            Else
                DimLineOffset = 120
            End If
            Return True
        Else
            Return False
        End If
    End Function
    ' ************************************************************************
    ' Name: DrawPreview()
    ' Parameters: g - grafik von picturenbox, c - picturinebox
    '             stabTyp - 0 stab, 1 Rohr
    ' Return values: Keine
    ' engl.: Get's called in ONPAINT event of Picturebox
    ' ************************************************************************
    Public Sub DrawPreview(ByVal g As Graphics, ByVal c As Object, ByVal stabTyp As Integer)
        ' Any exception thrown while drawing is caught and dropped, leaving the picture as far as
        ' it got.
        Try
            ' Smoothing is only ever switched on here; the setting applies to this Graphics object
            ' alone.
            If bAntiAliasing = True Then
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            End If

            ' The scale must exist before the bounding box and axis position, and these must exist
            ' before any part is drawn.
            If Not UpdateScale(c) Then Exit Sub
            UpdateBoundingBox(g, c)

            ' Parts are drawn from the outside in; the Stab or Rohr method excludes the break gap
            ' from the clip, and that exclusion stays in force for the dimension line and the axis
            ' drawn after it.
            DrawDetanGabelStuecke(g, c)
            DrawDetanKontMutterStuecke(g, c)
            ' Any stabTyp other than 0 draws the Rohr.
            If stabTyp = 0 Then
                DrawDetanStab(g, c)
            Else
                DrawDetanRohr(g, c)
            End If
            DrawDetanDimLine(g, c)
            DrawDetanAchse(g, c)

        Catch ex As Exception

        End Try
    End Sub
    ' ************************************************************************
    ' Function Name:   updateBoundingBox 
    ' Parameters: g-Grafik, c-PictureBox
    ' Return values: Keine
    ' Purpose: Berechnet die Begrenzung der Zeichnung und die Lage der Achse,
    ' abhangig von der grossten Hohe (Gabel oder Rohr)
    ' ************************************************************************
    Protected Sub UpdateBoundingBox(ByVal g As Graphics, ByVal c As Object)
        ' Equals the control width minus both margins, because UpdateScale chose s from exactly
        ' that width.
        sizBoundBox.Width = (systemLaenge + GabelAchseOffset * 2) * s
        ' With the current sizes the Rohr (100) is taller than the Gabel (75), so the Else branch
        ' runs, and the Rohr height is used even when the Stab is drawn.
        If (sizGabel.Height> sizRohr.Height ) Then
            sizBoundBox.Height = (sizGabel.Height / 2 + DimLineOffset) * s + DimHelpLinesOffset
            DetanAchse_Y = c.Height / 2 - sizBoundBox.Height / 2 + (sizGabel.Height / 2) * s
        Else
            ' The height covers half the tallest part above the axis, the dimension offset below
            ' it and the extension-line overshoot. Example: s = 0.4 gives (50 + 120) × 0.4 + 4 =
            ' 72 pixels, and in a 200-pixel-high box the axis lands at 100 − 36 + 20 = 84, which
            ' centres that span vertically.
            sizBoundBox.Height = (sizRohr.Height / 2 + DimLineOffset) * s + DimHelpLinesOffset
            DetanAchse_Y = c.Height / 2 - sizBoundBox.Height / 2 + (sizRohr.Height / 2) * s
        End If

    End Sub


    ''' <summary>
    ''' Draws each Gabel piece as a half-round end joined to a tapered neck, then adds its pin
    ''' circle and an open screw outline around the pin. Pass i = 0 draws the left piece. Pass i = 1
    ''' repeats the same coordinates under a transform that maps x to c.Width − x, which places the
    ''' mirror image at the right end. Save and Restore around the method bring the caller's
    ''' transform back afterwards.
    ''' </summary>
    Protected Sub DrawDetanGabelStuecke(ByVal g As Graphics, ByVal c As Object)
        gs = g.Save()

        Dim pStart As New PointF(0, 0)
        path.Reset()   'Alles vom path lischen

        Dim KreisWinkel As Single = 15

        Dim EllRect As New RectangleF(0, 0, 1, 1)

        Dim i As Integer
        For i = 0 To 1
            'Die linken gabel schnicke
            If i = 1 Then
                'Die rechte gabel schnicke
                g.TranslateTransform(c.Width, 0)
                ' ResetTransform at the end of each pass has cleared the pin translation, so this
                ' mirror starts from the identity.
                g.ScaleTransform(-1, 1)
            End If

            pStart.X = Margin
            ' Top edge of the piece, half its height above the axis.
            pStart.Y = DetanAchse_Y - (sizGabel.Height / 2) * s

            ' The thick width applies only to the piece outline; it is set back to 0 (a one-pixel
            ' line) before the pin and the screw are drawn.
            If bDickeLinie = True Then
                p.Width = 2
            End If

            path.Reset()
            EllRect.X = pStart.X
            EllRect.Y = pStart.Y
            EllRect.Width = sizGabel.Height * s
            EllRect.Height = EllRect.Width

            ' Left half circle of diameter 75 × s, starting at the bottom (90 degrees) and
            ' sweeping 180 degrees clockwise through the left side to the top; the next line joins
            ' its end automatically.
            path.AddArc(EllRect, 90, 180)

            ' Along the top the outline steps 43 units to the pin, 20 flat, 64 sloping in and 33
            ' flat, totalling the 160-unit width; the same steps then return along the bottom.
            ptStart.X = pStart.X + GabelAchseOffset * s
            ptStart.Y = pStart.Y
            ptEnd.X = pStart.X + GabelAchseOffset * s + 20 * s
            ptEnd.Y = ptStart.Y
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X + 64 * s
            ' Slopes in to half the KontMutter height, so the piece's end matches the KontMutter
            ' piece drawn next to it.
            ptEnd.Y = DetanAchse_Y - (sizKontMutter.Height / 2 * s)
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X + 33 * s
            ptEnd.Y = ptStart.Y
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X
            ptEnd.Y = ptStart.Y + sizKontMutter.Height * s
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X - 33 * s
            ptEnd.Y = ptStart.Y
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X - 64 * s
            ptEnd.Y = pStart.Y + (sizGabel.Height * s)
            path.AddLine(ptStart, ptEnd)

            ' Closing joins the last point back to the start of the arc at the bottom.
            path.CloseFigure()

            If bShadowed = True Then
                ' The brush is rebuilt for each piece, so the shading spans that piece's box from
                ' white at the top to dark at the bottom.
                LinGradBrush.Dispose()
                LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(pStart.X, pStart.Y, sizGabel.Width * s, sizGabel.Height * s), Color.White, ShadowedDarkColor, 90)
                g.FillPath(LinGradBrush, path)
            Else
                Using fillBrush As New SolidBrush(FillColor_Brighter)
                    g.FillPath(fillBrush, path)
                End Using
            End If
            g.DrawPath(p, path)
            p.Width = 0

            ' Pin circle of radius KreisWinkel (15 units), centred on the pin point
            ' GabelAchseOffset in from the outer edge.
            EllRect.X = pStart.X + GabelAchseOffset * s - KreisWinkel * s
            EllRect.Y = DetanAchse_Y - KreisWinkel * s
            EllRect.Width = (2 * KreisWinkel) * s
            EllRect.Height = EllRect.Width

            g.FillEllipse(New SolidBrush(BolzenColor), EllRect)
            g.DrawEllipse(p, EllRect)

            '******************** Die Schraube ********************
            path.Reset()

            ' Moves the origin to the pin centre, so the screw can be drawn around 0,0 and then
            ' mirrored by flipping y.
            g.TranslateTransform(pStart.X + GabelAchseOffset * s, DetanAchse_Y)

            EllRect.X = -(KreisWinkel + 5) * s
            EllRect.Y = -(KreisWinkel + 5) * s
            EllRect.Width = ((2 * KreisWinkel + 10) * s)
            EllRect.Height = EllRect.Width

            ' Circle of radius 20 units drawn clockwise from 45 to 315 degrees, leaving a
            ' 90-degree opening on the side facing the middle of the drawing in both passes.
            path.AddArc(EllRect, 45, 270)

            ' *********** Last point
            Dim myLastPoint As New PointF
            ' The arc ends at 315 degrees, about (14.1 × s, −14.1 × s) from the pin; the upper leg
            ' starts there.
            myLastPoint.X = path.GetLastPoint.X
            myLastPoint.Y = path.GetLastPoint.Y

            ptStart.X = myLastPoint.X
            ptStart.Y = myLastPoint.Y
            ' Upper leg: a short step of 20 right and 8 down, then 50 straight toward the middle.
            ptEnd.X = ptStart.X + 20 * s
            ptEnd.Y = ptStart.Y + 8 * s
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X + 50 * s
            ptEnd.Y = ptStart.Y
            path.AddLine(ptStart, ptEnd)

            g.DrawPath(p, path)

            ' Flipping y about the pin centre turns the same leg coordinates into the lower leg,
            ' which starts at the arc's 45-degree start point (14.1 × s, 14.1 × s).
            g.ScaleTransform(1, -1)
            path.Reset()

            ptStart.X = myLastPoint.X
            ptStart.Y = myLastPoint.Y
            ptEnd.X = ptStart.X + 20 * s
            ptEnd.Y = ptStart.Y + 8 * s
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X + 50 * s
            ptEnd.Y = ptStart.Y
            path.AddLine(ptStart, ptEnd)

            g.DrawPath(p, path)
            ' Clears both the pin translation and the flips before the next pass.
            g.ResetTransform()
        Next i
        g.Restore(gs)
    End Sub


    ''' <summary>
    ''' Draws a KontMutter piece directly inward of each Gabel piece, starting at Margin + 160 × s
    ''' and mirrored for the right side as the Gabel pieces are. The outline is a full-height block
    ''' 21 units wide followed by a 43-unit taper that narrows by 4 units at top and bottom, 64
    ''' units in all.
    ''' </summary>
    Protected Sub DrawDetanKontMutterStuecke(ByVal g As Graphics, ByVal c As Object)
        gs = g.Save()

        Dim pStart As New PointF(0, 0)
        path.Reset()   'Alles vom path lischen

        ' The width is set once for both passes and reset after the loop.
        If bDickeLinie = True Then
            p.Width = 2
        End If

        Dim i As Integer
        For i = 0 To 1
            'Die linken gabel schnicke
            If i = 1 Then
                'Die rechte gabel schnicke
                g.TranslateTransform(c.Width, 0)
                g.ScaleTransform(-1, 1)
            End If

            pStart.X = Margin + sizGabel.Width * s
            pStart.Y = DetanAchse_Y - (sizKontMutter.Height / 2 * s)

            path.Reset()
            ' Starts at the bottom of the end of the block; CloseFigure later joins the end of the
            ' taper back to this point.
            ptStart.X = pStart.X + 21 * s
            ptStart.Y = pStart.Y + sizKontMutter.Height * s
            ptEnd.X = ptStart.X - 21 * s
            ptEnd.Y = ptStart.Y
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X
            ptEnd.Y = pStart.Y
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X + 21 * s
            ptEnd.Y = ptStart.Y
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X + 43 * s
            ptEnd.Y = ptStart.Y + 4 * s
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X
            ' The taper ends 4 units inside the bottom edge, matching the 4-unit drop at the top.
            ptEnd.Y = pStart.Y + sizKontMutter.Height * s - 4 * s
            path.AddLine(ptStart, ptEnd)

            path.CloseFigure()

            If bShadowed = True Then
                LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(pStart.X, pStart.Y, sizKontMutter.Width * s, sizKontMutter.Height * s), Color.White, ShadowedDarkColor, 90)
                g.FillPath(LinGradBrush, path)
            Else
                g.FillPath(New SolidBrush(FillColor_Brighter), path)
            End If
            g.DrawPath(p, path)
        Next i

        p.Width = 0
        g.Restore(gs)
    End Sub


    ''' <summary>
    ''' Draws the solid Stab from the inner end of the left KontMutter piece (Margin + 224 × s) for
    ''' 900 units. It ends exactly where the mirrored right KontMutter piece begins, because 2 × 224
    ''' + 900 = 1348. The break symbol is drawn first and its outline is excluded from the clip, so
    ''' neither the fill nor the outline of the bar covers the gap; the symbol is drawn again on top
    ''' at the end.
    ''' </summary>
    Protected Sub DrawDetanStab(ByVal g As Graphics, ByVal c As Object)
        ' The Region is built from the returned shared path at once, before path.Reset below
        ' reuses it; the exclusion is not undone in this method.
        Using clipRegion As New Region(DrawDetanSchnittSymbol(g, c, 0))
            g.ExcludeClip(clipRegion)
        End Using

        Dim pStart As New PointF(0, 0)
        path.Reset()

        pStart.X = Margin + sizGabel.Width * s + sizKontMutter.Width * s
        pStart.Y = DetanAchse_Y - (sizStab.Height / 2 * s)

        path.AddRectangle(New RectangleF(pStart.X, pStart.Y, sizStab.Width * s, sizStab.Height * s))
        p.Width = 0
        ' The start cap becomes Custom only for the two height ticks and is set back to Flat right
        ' after, so later lines drawn with pDimLines have plain ends.
        pDimLines.SetLineCap(LineCap.Custom, LineCap.Flat, DashCap.Flat)

        ' The ticks sit half the sizKurzStab width in from the bar's left end: one runs 20 pixels
        ' up from the top edge, the other 20 pixels down from the bottom edge, since sizKurzStab
        ' and sizStab share the height 30.
        ptStart.X = pStart.X + (sizKurzStab.Width / 2 * s)
        ptStart.Y = pStart.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - 20
        g.DrawLine(pDimLines, ptStart, ptEnd)

        ptStart.Y = ptStart.Y + sizKurzStab.Height * s
        ptEnd.Y = ptStart.Y + 20
        g.DrawLine(pDimLines, ptStart, ptEnd)
        pDimLines.SetLineCap(LineCap.Flat, LineCap.Flat, DashCap.Flat)

        strMText = arrClassStrings(1)
        ptStart.X = pStart.X + sizKurzStab.Width / 2 * s
        ' Label centre 30 pixels above the bar top, just beyond the 20-pixel tick.
        ptStart.Y = pStart.Y - 30
        g.DrawString(strMText, fontMText, New SolidBrush(Color.Black), ptStart.X, ptStart.Y, f)

        If (bDickeLinie = True) Then
            p.Width = 2
        End If
        If bShadowed = True Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(pStart.X, pStart.Y, sizStab.Width * s, sizStab.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If
        g.DrawPath(p, path)
        ' Drawn after the bar, so the wavy edges appear on top of the bar's fill.
        DrawDetanSchnittSymbol(g, c, 0)
    End Sub


       ''' <summary>
       ''' Draws the Rohr variant. Each end gets a short piece at bar height, then a 120-unit cone
       ''' widening from bar height to tube height; a 620-unit tube fills the space between the
       ''' cones. Per side that is 224 + 20 + 120 = 364 units, and 2 × 364 + 620 = 1348, so the tube
       ''' meets both cones exactly. The end pieces use the Gabel mirror transform, and as in
       ''' DrawDetanStab the break symbol is drawn, excluded from the clip and drawn again last.
       ''' </summary>
       Protected Sub DrawDetanRohr(ByVal g As Graphics, ByVal c As Object)
        Using clipRegion As New Region(DrawDetanSchnittSymbol(g, c, 1))
            g.ExcludeClip(clipRegion)
        End Using

        Dim pStart As New PointF(0, 0)
        path.Reset()

        ' Slightly darker end colour used for the cone and tube gradients.
        Dim secondShadowedColor As Color = Color.FromArgb(110, 110, 110)

        ' The far end of the cone has the tube's height.
        Dim sizEnde As New SizeF(120, sizRohr.Height)
        Dim i As Integer

        For i = 0 To 1
            If i = 1 Then
                'Die rechte gabel schnicke
                g.TranslateTransform(c.Width, 0)
                g.ScaleTransform(-1, 1)
            End If

            pStart.X = Margin + sizGabel.Width * s + sizKontMutter.Width * s
            pStart.Y = DetanAchse_Y - (sizStab.Height / 2 * s)

            If (bDickeLinie = True) Then
                p.Width = 2
            End If

            path.Reset()
            ' Short piece, sizKurzStab wide and sizStab high, centred on the axis.
            path.AddRectangle(New RectangleF(pStart.X, pStart.Y, sizKurzStab.Width * s, sizStab.Height * s))

            If bShadowed = True Then
                Dim lgBrush As New Drawing2D.LinearGradientBrush(New RectangleF(pStart.X, pStart.Y, sizKurzStab.Width * s, sizKurzStab.Height * s), Color.White, ShadowedDarkColor, 90)
                g.FillPath(lgBrush, path)
            Else
                g.FillPath(New SolidBrush(FillColor_Darker), path)
            End If
            g.DrawPath(p, path)

            ' Ticks and text come only in the unmirrored pass; under the i = 1 transform the text
            ' would be drawn reversed.
            If i = 0 Then
                p.Width = 0
                pDimLines.SetLineCap(LineCap.Custom, LineCap.Flat, DashCap.Flat)

                ptStart.X = pStart.X + sizKurzStab.Width / 2 * s
                ptStart.Y = pStart.Y
                ptEnd.X = ptStart.X
                ptEnd.Y = ptStart.Y - 20
                g.DrawLine(pDimLines, ptStart, ptEnd)

                ptStart.Y = ptStart.Y + sizKurzStab.Height * s
                ptEnd.Y = ptStart.Y + 20
                g.DrawLine(pDimLines, ptStart, ptEnd)
                pDimLines.SetLineCap(LineCap.Flat, LineCap.Flat, DashCap.Flat)

                strMText = arrClassStrings(1)
                ptStart.X = pStart.X + sizKurzStab.Width / 2 * s
                ptStart.Y = pStart.Y - 30
                g.DrawString(strMText, fontMText, New SolidBrush(Color.Black), ptStart.X, ptStart.Y, f)
            End If

            If (bDickeLinie = True) Then
                p.Width = 2
            End If

            path.Reset()
            ptStart = New PointF(pStart.X + sizKurzStab.Width * s, pStart.Y)
            ' Cone: from the short piece's top corner out to the tube's top at the cone end, down
            ' the full tube height and back to the short piece's bottom corner; CloseFigure adds
            ' the edge along the short piece.
            ptEnd = New PointF(ptStart.X + sizEnde.Width * s, DetanAchse_Y - sizEnde.Height / 2 * s)
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = ptStart.X
            ptEnd.Y = ptStart.Y + sizEnde.Height * s
            path.AddLine(ptStart, ptEnd)

            ptStart.X = ptEnd.X
            ptStart.Y = ptEnd.Y
            ptEnd.X = pStart.X + sizKurzStab.Width * s
            ptEnd.Y = pStart.Y + sizKurzStab.Height * s
            path.AddLine(ptStart, ptEnd)

            path.CloseFigure()

            If bShadowed = True Then
                Dim lgBrush As New Drawing2D.LinearGradientBrush(New RectangleF(pStart.X, DetanAchse_Y - sizEnde.Height / 2 * s, sizEnde.Width * s, sizEnde.Height * s), Color.White, secondShadowedColor, 90)
                g.FillPath(lgBrush, path)
            Else
                g.FillPath(New SolidBrush(FillColor_Darker), path)
            End If

            g.DrawPath(p, path)

            If i = 0 Then
                p.Width = 0
                pDimLines.SetLineCap(LineCap.Custom, LineCap.Flat, DashCap.Flat)

                ' Tube height ticks 30 unscaled pixels beyond the cone end, marking the full
                ' 100-unit height.
                ptStart.X = pStart.X + sizKurzStab.Width * s + sizEnde.Width * s + 30
                ptStart.Y = DetanAchse_Y - sizRohr.Height / 2 * s
                ptEnd.X = ptStart.X
                ptEnd.Y = ptStart.Y - 20
                g.DrawLine(pDimLines, ptStart, ptEnd)

                ptStart.Y = ptStart.Y + sizRohr.Height * s
                ptEnd.Y = ptStart.Y + 20
                g.DrawLine(pDimLines, ptStart, ptEnd)
                pDimLines.SetLineCap(LineCap.Flat, LineCap.Flat, DashCap.Flat)

                strMText = arrClassStrings(2)
                ptStart.X = pStart.X + sizKurzStab.Width * s + sizEnde.Width * s + 30
                ptStart.Y = DetanAchse_Y - sizRohr.Height / 2 * s - 30
                g.DrawString(strMText, fontMText, New SolidBrush(Color.Black), ptStart.X, ptStart.Y, f)
            End If
        Next i

        ' After the loop the i = 1 mirror is still active, so this reset puts the tube in plain
        ' control coordinates; pStart still holds the left-side values, which the tube position
        ' below relies on.
        g.ResetTransform()

        'Rohr
        If bDickeLinie = True Then
            p.Width = 2
        End If

        path.Reset()
        ' The tube starts at the end of the left cone, Margin + 364 × s.
        path.AddRectangle(New RectangleF(pStart.X + sizKurzStab.Width * s + sizEnde.Width * s, DetanAchse_Y - (sizRohr.Height / 2) * s, sizRohr.Width * s, sizRohr.Height * s))

        If bShadowed = True Then
            Dim lgBrush As New Drawing2D.LinearGradientBrush(New RectangleF(pStart.X, DetanAchse_Y - (sizRohr.Height / 2) * s, sizRohr.Width * s, sizRohr.Height * s), Color.White, secondShadowedColor, 90)
            g.FillPath(lgBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If

        g.DrawPath(p, path)

        '*********** p width
        p.Width = 0

        '*********** Punkt Strich
        arrDashPattern(0) = 8 ' Strich 8 pkt
        arrDashPattern(1) = 2 ' Lucke 2 pkt
        arrDashPattern(2) = 8 ' Strich 8 pkt
        arrDashPattern(3) = 2 ' Lucke 2 pkt
        ' Assigning a pattern makes the pen dashed, with dashes of 8 and gaps of 2 in pen-width
        ' units; DashStyle is set back to Solid after the two lines so later users of p draw solid
        ' lines.
        p.DashPattern = arrDashPattern

        ' r is the wall gap in model units: the dashed lines run the tube's length 6 units inside
        ' its top and bottom edges.
        Dim r As Integer = 6
        ptStart.X = pStart.X + sizKurzStab.Width * s + sizEnde.Width * s
        ptStart.Y = DetanAchse_Y - (sizRohr.Height / 2) * s + r * s
        ptEnd.X = ptStart.X + sizRohr.Width * s
        ptEnd.Y = ptStart.Y
        g.DrawLine(p, ptStart, ptEnd)

        ' Moves down by the tube height less both gaps, landing 6 units above the bottom edge.
        ptStart.Y = ptStart.Y + (sizRohr.Height * s - 2 * r * s)
        ptEnd.Y = ptStart.Y
        g.DrawLine(p, ptStart, ptEnd)

        p.DashStyle = DashStyle.Solid

        pDimLines.SetLineCap(LineCap.Custom, LineCap.Flat, DashCap.Flat)

        ' Wall ticks 80 pixels beyond the cone end: one ends at the tube's top edge, the other at
        ' the upper dashed line r × s below it.
        ptStart.X = pStart.X + sizKurzStab.Width * s + sizEnde.Width * s + 80
        ptStart.Y = DetanAchse_Y - sizRohr.Height / 2 * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - 20
        g.DrawLine(pDimLines, ptStart, ptEnd)

        ptStart.Y = ptStart.Y + r * s
        ptEnd.Y = ptStart.Y + 20
        g.DrawLine(pDimLines, ptStart, ptEnd)
        pDimLines.SetLineCap(LineCap.Flat, LineCap.Flat, DashCap.Flat)

        strMText = arrClassStrings(3)
        ptStart.X = pStart.X + sizKurzStab.Width * s + sizEnde.Width * s + 80
        ptStart.Y = DetanAchse_Y - sizRohr.Height / 2 * s - 30
        g.DrawString(strMText, fontMText, New SolidBrush(Color.Black), ptStart.X, ptStart.Y, f)

        DrawDetanSchnittSymbol(g, c, 1)
    End Sub

    ''' <summary>
    ''' Draws the overall dimension between the two pin centres, DimLineOffset × s below the axis.
    ''' It adds arrClassStrings(0) centred on the line, a filled arrowhead at each end and extension
    ''' lines from the axis down past the line. The label's box is cut out of the clip while the
    ''' line is drawn, so the line breaks around the text. Save and Restore bracket the method, so
    ''' the Stab or Rohr clip exclusion is back in force afterwards.
    ''' </summary>
    Protected Sub DrawDetanDimLine(ByVal g As Graphics, ByVal c As Object)
        gs = g.Save()

        p.Width = 0
        ptStart = New PointF(Margin + GabelAchseOffset * s, DetanAchse_Y + DimLineOffset * s)
        ' The end x is Margin + (43 + 1262) × s, which equals the control width minus Margin minus
        ' 43 × s: the right pin centre under the mirror transform.
        ptEnd = New PointF(Margin + GabelAchseOffset * s + systemLaenge * s, DetanAchse_Y + DimLineOffset * s)
        strMText = arrClassStrings(0)
        g.DrawString(strMText, fontMText, New SolidBrush(Color.Black), ptStart.X + (ptEnd.X - ptStart.X) / 2, ptStart.Y, f)

        Dim ptStartSizefm As New PointF(ptStart.X + DimHelpLinesOffset, ptStart.Y)
        Dim ptEndSizefm As New PointF(ptEnd.X - DimHelpLinesOffset, ptEnd.Y)

        Dim SizeFSizeFString As SizeF = g.MeasureString(strMText, fontMText)

        ' Rectangle takes Integer values, so the measured label box is rounded to whole pixels.
        g.ExcludeClip(New Rectangle(ptStart.X + (ptEnd.X - ptStart.X) / 2 - SizeFSizeFString.Width / 2,
                                    ptStart.Y - SizeFSizeFString.Height / 2,
                                    SizeFSizeFString.Width,
                                    SizeFSizeFString.Height))

        ' The start arrow points left with its tip on the line start; the mirrored one points
        ' right at the end.
        DrawArrowCap(g, c, ptStart, 7, 7, False)
        DrawArrowCap(g, c, ptEnd, 7, 7, True)

        pDimLines.SetLineCap(LineCap.Flat, LineCap.Flat, DashCap.Flat)
        g.DrawLine(pDimLines, ptStart, ptEnd)
        pDimLines.SetLineCap(LineCap.Flat, LineCap.Flat, DashCap.Flat)

        ' ResetClip drops every exclusion, including the break gap, until Restore brings back the
        ' saved clip; the extension lines below are drawn unclipped.
        g.ResetClip()

        ptStart = New PointF(Margin + GabelAchseOffset * s, DetanAchse_Y)
        ' Each extension line runs from the axis down to DimHelpLinesOffset pixels past the
        ' dimension line.
        ptEnd = New PointF(Margin + GabelAchseOffset * s, DetanAchse_Y + DimLineOffset * s + DimHelpLinesOffset)
        g.DrawLine(p, ptStart, ptEnd)

        ptStart = New PointF(Margin + GabelAchseOffset * s + systemLaenge * s, DetanAchse_Y)
        ptEnd = New PointF(Margin + GabelAchseOffset * s + systemLaenge * s, DetanAchse_Y + DimLineOffset * s + DimHelpLinesOffset)
        g.DrawLine(p, ptStart, ptEnd)

        g.Restore(gs)
    End Sub
    ' ************************************************************************
    ' Name: DrawArrowCap()
    ' Parameters: g-Grafik, c-PictureBox, arrowWidth , arrowHeihgt-Dim1&Dim2, 
    '             ptAnchor - Actuale punkt, mirror - Spiegelung der punkt
    ' Return values: Keine
    'engl
    ' Purpose: To simulate the arrow drawing in cAD programms
    ' ************************************************************************
    Protected Sub DrawArrowCap(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal arrowWidth As Single, ByVal arrowHeight As Single, ByVal mirror As Boolean)
        ' The type is fixed at 0, so the filled branch is the one that runs.
        Dim myArrowType As Integer = 0
        ' The local pen and graphics state shadow the class fields, leaving the shared pen's width
        ' and dash settings untouched.
        Dim p As New Pen(Color.Black, 0)

        Dim gs As Drawing2D.GraphicsState = g.Save()

        Dim ptStart As New PointF(0, 0)
        Dim ptEnd As New PointF(0, 0)
        Dim arrowPath = New Drawing2D.GraphicsPath()
        If (myArrowType = 0) Then
            'Friled-Dim
            If mirror = False Then
                ' From the tip at ptAnchor out arrowHeight to the right and half arrowWidth up,
                ' then straight down arrowWidth. Example: anchor (100, 200) with 7 and 7 gives
                ' (100, 200), (107, 196.5) and (107, 203.5), a triangle pointing left; filling
                ' treats the open figure as closed back to the tip.
                ptStart.X = ptAnchor.X
                ptStart.Y = ptAnchor.Y
                ptEnd.X = ptStart.X + arrowHeight
                ptEnd.Y = ptStart.Y - arrowWidth / 2
                arrowPath.AddLine(ptStart, ptEnd)

                ptStart.X = ptEnd.X
                ptStart.Y = ptEnd.Y
                ptEnd.X = ptStart.X
                ptEnd.Y = ptStart.Y + arrowWidth
                arrowPath.AddLine(ptStart, ptEnd)

                path.CloseFigure()

                g.FillPath(New SolidBrush(Color.Black), arrowPath)
            Else
                ' The same triangle built to the left of the anchor, for example (100, 200), (93,
                ' 203.5) and (93, 196.5), pointing right.
                ptStart.X = ptAnchor.X
                ptStart.Y = ptAnchor.Y
                ptEnd.X = ptStart.X - arrowHeight
                ptEnd.Y = ptStart.Y + arrowWidth / 2
                arrowPath.AddLine(ptStart, ptEnd)

                ptStart.X = ptEnd.X
                ptStart.Y = ptEnd.Y
                ptEnd.X = ptStart.X
                ptEnd.Y = ptStart.Y - arrowWidth
                arrowPath.AddLine(ptStart, ptEnd)

                path.CloseFigure()

                g.FillPath(New SolidBrush(Color.Black), arrowPath)
            End If
        ElseIf (myArrowType = 1) Then
            'Offen
            If mirror = False Then
                ' Open variant: two lines from the tip to the same base corners, with no fill.
                ptStart.X = ptAnchor.X
                ptStart.Y = ptAnchor.Y
                ptEnd.X = ptStart.X + arrowHeight
                ptEnd.Y = ptStart.Y - arrowWidth / 2
                g.DrawLine(p, ptStart, ptEnd)

                ptStart.X = ptAnchor.X
                ptStart.Y = ptAnchor.Y
                ptEnd.X = ptStart.X + arrowHeight
                ptEnd.Y = ptStart.Y + arrowWidth / 2
                g.DrawLine(p, ptStart, ptEnd)
            Else
                ptStart.X = ptAnchor.X
                ptStart.Y = ptAnchor.Y
                ptEnd.X = ptStart.X - arrowHeight
                ptEnd.Y = ptStart.Y - arrowWidth / 2
                g.DrawLine(p, ptStart, ptEnd)

                ptStart.X = ptAnchor.X
                ptStart.Y = ptAnchor.Y
                ptEnd.X = ptStart.X - arrowHeight
                ptEnd.Y = ptStart.Y + arrowWidth / 2
                g.DrawLine(p, ptStart, ptEnd)
            End If
        End If

        g.Restore(gs)
    End Sub


    ''' <summary>
    ''' Draws the centre axis across the control, 2 × Margin in from each side. Because it runs
    ''' after the Stab or Rohr method, the break-gap exclusion still clips it at the centre.
    ''' </summary>
    Protected Sub DrawDetanAchse(ByVal g As Graphics, ByVal c As Object)
        p.Width = 0

        '*********** Punkt Strich
        arrDashPattern(0) = 24 ' Strich 24 pkt
        ' Dash 24, gap 2, dot 1, gap 2 in pen-width units gives a long-dash, dot centre line.
        arrDashPattern(1) = 2 ' Lucke 2 pkt
        arrDashPattern(2) = 1 ' Punkt 1 pkt
        arrDashPattern(3) = 2 ' Lucke 2 pkt
        p.DashPattern = arrDashPattern

        g.DrawLine(p, Margin * 2, DetanAchse_Y, c.Width - Margin * 2, DetanAchse_Y)
        ' Back to solid, so the outlines of the next paint are not dashed.
        p.DashStyle = DashStyle.Solid
    End Sub


    ''' <summary>
    ''' Draws a break symbol centred on the control: two grey lens shapes, the upper half on the
    ''' right edge and the lower half on the left edge, plus an S-shaped curve along each edge. It
    ''' returns the shared path holding a closed outline of the gap between the two edges, extended
    ''' 4 pixels above and below the part. The callers turn that outline into a clip exclusion and
    ''' must use it at once, because any later path.Reset clears it.
    ''' </summary>
    Protected Function DrawDetanSchnittSymbol(ByVal g As Graphics, ByVal c As Object, ByVal stabTyp As Integer) As Drawing2D.GraphicsPath
        p.Width = 0

        path.Reset()

        Dim aufsetzTiefe As Single
        Dim Rect As New SizeF(1, 1)

        ' Stab: 20 units wide, bar height 30, curves bulging 3 units; Rohr: 26 wide, tube height
        ' 100, bulge 4. Example for the Stab at s = 0.4: the edges sit 4 pixels either side of the
        ' centre, the part is 12 pixels high and the bulge is 1.2 pixels.
        If stabTyp = 0 Then
            Rect.Width = 20
            Rect.Height = sizStab.Height
            aufsetzTiefe = 3
        Else
            Rect.Width = 26
            Rect.Height = sizRohr.Height
            aufsetzTiefe = 4
        End If

        Dim arrPoint(2) As PointF
        Dim arr(4) As PointF

        path.Reset()

        'Linke Bogen
        arrPoint(0) = New PointF(c.Width / 2 + Rect.Width / 2 * s, DetanAchse_Y - Rect.Height / 2 * s)
        ' AddCurve passes a cardinal spline through the points; going down by way of the bulge to
        ' the right and back up by way of the bulge to the left closes a lens over the upper half
        ' of the right edge (larger x).
        arrPoint(1) = New PointF(c.Width / 2 + Rect.Width / 2 * s + aufsetzTiefe * s, DetanAchse_Y - Rect.Height / 4 * s)
        arrPoint(2) = New PointF(c.Width / 2 + Rect.Width / 2 * s, DetanAchse_Y)
        path.AddCurve(arrPoint)

        arrPoint(0) = New PointF(c.Width / 2 + Rect.Width / 2 * s, DetanAchse_Y)
        arrPoint(1) = New PointF(c.Width / 2 + Rect.Width / 2 * s - aufsetzTiefe * s, DetanAchse_Y - Rect.Height / 4 * s)
        arrPoint(2) = New PointF(c.Width / 2 + Rect.Width / 2 * s, DetanAchse_Y - Rect.Height / 2 * s)
        path.AddCurve(arrPoint)

        g.FillPath(New SolidBrush(Color.FromArgb(150, 150, 150)), path)
        g.DrawPath(p, path)

        path.Reset()

        'Rechte Bogen
        arrPoint(0) = New PointF(c.Width / 2 - Rect.Width / 2 * s, DetanAchse_Y)
        ' The same lens shape over the lower half of the left edge.
        arrPoint(1) = New PointF(c.Width / 2 - Rect.Width / 2 * s + aufsetzTiefe * s, DetanAchse_Y + Rect.Height / 4 * s)
        arrPoint(2) = New PointF(c.Width / 2 - Rect.Width / 2 * s, DetanAchse_Y + Rect.Height / 2 * s)
        path.AddCurve(arrPoint)

        arrPoint(0) = New PointF(c.Width / 2 - Rect.Width / 2 * s, DetanAchse_Y + Rect.Height / 2 * s)
        arrPoint(1) = New PointF(c.Width / 2 - Rect.Width / 2 * s - aufsetzTiefe * s, DetanAchse_Y + Rect.Height / 4 * s)
        arrPoint(2) = New PointF(c.Width / 2 - Rect.Width / 2 * s, DetanAchse_Y)
        path.AddCurve(arrPoint)

        g.FillPath(New SolidBrush(Color.FromArgb(150, 150, 150)), path)
        g.DrawPath(p, path)

        path.Reset()

        'Top lime
        ptStart.X = c.Width / 2 - Rect.Width / 2 * s
        ' The straight top and bottom segments sit 4 pixels beyond the part and only shape the
        ' returned outline; they are never stroked, because only the two S-curves are drawn with
        ' DrawCurve.
        ptStart.Y = DetanAchse_Y - Rect.Height / 2 * s - 4
        ptEnd.X = ptStart.X + Rect.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = DetanAchse_Y - Rect.Height / 2 * s

        path.AddLine(ptStart, ptEnd)

        ' S-curve down the right edge, bulging right in the upper quarter and left in the lower
        ' quarter, passing through the axis.
        arr(0) = New PointF(c.Width / 2 + Rect.Width / 2 * s, DetanAchse_Y - Rect.Height / 2 * s)
        arr(1) = New PointF(c.Width / 2 + Rect.Width / 2 * s + aufsetzTiefe * s, DetanAchse_Y - Rect.Height / 4 * s)
        arr(2) = New PointF(c.Width / 2 + Rect.Width / 2 * s, DetanAchse_Y)
        arr(3) = New PointF(c.Width / 2 + Rect.Width / 2 * s - aufsetzTiefe * s, DetanAchse_Y + Rect.Height / 4 * s)
        arr(4) = New PointF(c.Width / 2 + Rect.Width / 2 * s, DetanAchse_Y + Rect.Height / 2 * s)
        path.AddCurve(arr)

        g.DrawCurve(p, arr)

        'Unter lime
        ptStart.X = c.Width / 2 + Rect.Width / 2 * s
        ptStart.Y = DetanAchse_Y + Rect.Height / 2 * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + 4
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - Rect.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = DetanAchse_Y + Rect.Height / 2 * s

        path.AddLine(ptStart, ptEnd)

        ' The left-edge S-curve runs from bottom to top, so the outline continues without a jump
        ' and CloseFigure ends it back at the top-left corner.
        arr(0) = New PointF(c.Width / 2 - Rect.Width / 2 * s, DetanAchse_Y + Rect.Height / 2 * s)
        arr(1) = New PointF(c.Width / 2 - Rect.Width / 2 * s - aufsetzTiefe * s, DetanAchse_Y + Rect.Height / 4 * s)
        arr(2) = New PointF(c.Width / 2 - Rect.Width / 2 * s, DetanAchse_Y)
        arr(3) = New PointF(c.Width / 2 - Rect.Width / 2 * s + aufsetzTiefe * s, DetanAchse_Y - Rect.Height / 4 * s)
        arr(4) = New PointF(c.Width / 2 - Rect.Width / 2 * s, DetanAchse_Y - Rect.Height / 2 * s)
        path.AddCurve(arr)
        g.DrawCurve(p, arr)

        path.CloseFigure()

        DrawDetanSchnittSymbol = path
    End Function
End Class
