' Draws 2D preview shapes for couplings ("Muffe"), cross couplings and a break-line symbol onto a
' GDI+ Graphics, scaled by the class factor s. The methods share class-level state: the
' GraphicsPath path, the pen p, the points ptStart/ptEnd and the saved state gs. Each coupling
' routine follows the same order. It saves the graphics state, resets path and sets p.Width from
' bDickeLinie. It moves its ByVal anchor to the top-left corner and traces the outline as a chain
' of AddLine calls. It fills the outline with a gradient or solid brush depending on bShadowed,
' strokes it and adds inner lines. It then resets p.Width to 0, restores the state and draws a nut
' at each end. DrawDetanMuffe picks the coupling routine from enMuffentyp, and the two Schnitt
' symbol methods return the shared path to their caller.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Math


Partial Public Class cPreview2D_Kreuzverband
#Region "members"
    'members not initialized
#End Region

#Region "DrawDetanSchnittSymbol"
#Region "DrawDetanSchnittSymbol"
    ''' <summary>
    ''' Draws a break symbol 20 units wide across a bar of height sizStab.Height. It first draws two
    ''' grey lenses, one above the axis at the right edge and one below it at the left edge. It then
    ''' adds two S-shaped curves joined by straight caps into path. All Y values are measured from
    ''' 0, not from ptAnchor.Y, so the symbol is centred on y = 0 of the current transform. The
    ''' shared path is reset and returned holding the last, closed outline.
    ''' </summary>
    Protected Function DrawDetanSchnittSymbol(ByVal g As Graphics _
                                            , ByVal c As Object _
                                            , ByVal ptAnchor As PointF) As GraphicsPath
        ' Width 0 makes the pen draw the thinnest line GDI+ can render, whatever the scale s.
        p.Width = 0

        path.Reset()

        ' Horizontal bulge of each curve in units. It is multiplied by s like the symbol size.
        Dim wCurve As Single                        'width of little curves
        Dim SymbSize As SizeF = New SizeF(1, 1)
        SymbSize.Width = 20
        SymbSize.Height = sizStab.Height
        wCurve = 3

        Dim pts(2) As PointF
        Dim ptsThreePointCurve(4) As PointF


        path.Reset()
        ' Upper lens on the right edge. AddCurve fits a cardinal spline through all three points.
        ' With H = 40 and s = 1, the lens runs through (aX+10, -20), (aX+13, -10) and (aX+10, 0).
        pts(0) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s, -SymbSize.Height / 2 * s)
        pts(1) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s + wCurve * s, -SymbSize.Height / 4 * s)
        pts(2) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s, 0)
        path.AddCurve(pts)
        ' The way back passes through the mirrored point x - 3*s. Both curves share one figure,
        ' and FillPath closes it implicitly, so the result is a lens.
        pts(0) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s, 0)
        pts(1) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s - wCurve * s, -SymbSize.Height / 4 * s)
        pts(2) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s, -SymbSize.Height / 2 * s)
        path.AddCurve(pts)
        ' Filling before stroking keeps the outline on top of the grey. Using disposes the brush
        ' right after the fill.
        Using brSymb As New SolidBrush(Color.FromArgb(150, 150, 150))
            g.FillPath(brSymb, path)
        End Using
        g.DrawPath(p, path)



        'the left half of the "Kreuz"-symbol
        path.Reset()
        ' The lower lens on the left edge mirrors the upper one. It spans y = 0 to +H/2 and bulges
        ' right on the way down, then left on the way back.
        pts(0) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s, 0)
        pts(1) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s + wCurve * s, +SymbSize.Height / 4 * s)
        pts(2) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s, +SymbSize.Height / 2 * s)
        path.AddCurve(pts)
        pts(0) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s, +SymbSize.Height / 2 * s)
        pts(1) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s - wCurve * s, +SymbSize.Height / 4 * s)
        pts(2) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s, 0)
        path.AddCurve(pts)
        Using brSymb As New SolidBrush(Color.FromArgb(150, 150, 150))
            g.FillPath(brSymb, path)
        End Using
        g.DrawPath(p, path)


        ' Outline that is returned: a cap line from the left edge to the right edge 4 units above
        ' the symbol top, then down to -H/2*s. The 4 is not multiplied by s, so the cap gap does
        ' not change with zoom.
        path.Reset()
        ptStart.X = ptAnchor.X - SymbSize.Width / 2 * s
        ptStart.Y = -SymbSize.Height / 2 * s - 4
        ptEnd.X = ptStart.X + SymbSize.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = -SymbSize.Height / 2 * s
        path.AddLine(ptStart, ptEnd)


        ' Five-point S-curve on the right edge from -H/2 to +H/2. It bulges right on the upper
        ' half and left on the lower half. Its first three points repeat the upper lens, so it
        ' runs along that lens. It goes into path and is also stroked at once, because this method
        ' never strokes path itself.
        ptsThreePointCurve(0) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s, -SymbSize.Height / 2 * s)
        ptsThreePointCurve(1) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s + wCurve * s, -SymbSize.Height / 4 * s)
        ptsThreePointCurve(2) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s, 0)
        ptsThreePointCurve(3) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s - wCurve * s, +SymbSize.Height / 4 * s)
        ptsThreePointCurve(4) = New PointF(ptAnchor.X + SymbSize.Width / 2 * s, +SymbSize.Height / 2 * s)
        path.AddCurve(ptsThreePointCurve)
        g.DrawCurve(p, ptsThreePointCurve)

        ' Lower cap mirrors the top one: down 4, left across the full width SymbSize.Width*s, then
        ' back up to +H/2*s on the left edge.
        ptStart.X = ptAnchor.X + SymbSize.Width / 2 * s
        ptStart.Y = +SymbSize.Height / 2 * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + 4
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - SymbSize.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = +SymbSize.Height / 2 * s
        path.AddLine(ptStart, ptEnd)

        'left half of thickest curve segment
        ptsThreePointCurve(0) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s, +SymbSize.Height / 2 * s)
        ' The left S-curve runs from bottom to top, bulging left and then right to match the lower
        ' lens. CloseFigure then joins its end at -H/2*s to the top cap's start 4 units higher.
        ' The straight caps exist only in the returned path and are not drawn here.
        ptsThreePointCurve(1) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s - wCurve * s, +SymbSize.Height / 4 * s)
        ptsThreePointCurve(2) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s, 0)
        ptsThreePointCurve(3) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s + wCurve * s, -SymbSize.Height / 4 * s)
        ptsThreePointCurve(4) = New PointF(ptAnchor.X - SymbSize.Width / 2 * s, -SymbSize.Height / 2 * s)
        path.AddCurve(ptsThreePointCurve)
        g.DrawCurve(p, ptsThreePointCurve)
        path.CloseFigure()
        Return path
    End Function
#End Region
#End Region

#Region "DrawDetanSchnittSymbol_Basic"
    Protected Function DrawDetanSchnittSymbol_Basic(ByVal g As Graphics _
                                            , ByVal c As Object _
                                            , ByVal ptAnchor As PointF) As GraphicsPath
        p.Width = 0
        path.Reset()
        Dim SymbSize As New SizeF(1, 1)
        SymbSize.Width = 10
        SymbSize.Height = sizStab.Height + 20
        ' These locals hide the ptStart/ptEnd used by the other methods of this class, so this
        ' method leaves those untouched.
        Dim ptStart As New PointF(0, 0)
        Dim ptEnd As New PointF(0, 0)



        'linke senkrechte linie
        ptStart.X = ptAnchor.X - SymbSize.Width / 2 * s
        ptStart.Y = ptAnchor.Y - SymbSize.Height / 2 * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + SymbSize.Height / 2 * s

        g.DrawLine(p, ptStart, ptEnd)

        'rechte senkrechte linie
        ptStart.X = ptAnchor.X + SymbSize.Width / 2 * s
        ptStart.Y = ptAnchor.Y - SymbSize.Height / 2 * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + SymbSize.Height / 2 * s
        g.DrawLine(p, ptStart, ptEnd)



        ' Path goes up the left side, across the top and down the right side, and CloseFigure adds
        ' the bottom edge. It is returned unstroked, so only the two vertical lines are visible
        ' from this call.
        path.Reset()
        ptStart.X = ptAnchor.X - SymbSize.Width / 2 * s
        ptStart.Y = ptAnchor.Y + SymbSize.Height / 2 * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y - SymbSize.Height / 2 * s
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + SymbSize.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + SymbSize.Height / 2 * s
        path.AddLine(ptStart, ptEnd)

        path.CloseFigure()

        Return path
    End Function
#End Region

#Region "DrawDetanKreuzMuffe (french version)"
    ''' <summary>
    ''' Cross coupling with plain edges. The flat top and bottom are sizKreuzMuffe.Width - 30 wide,
    ''' the end slopes are 15 by 4 and the vertical sides are sizKontMutter.Height tall. Overall
    ''' size is sizKreuzMuffe.Width by sizKontMutter.Height + 8, times s. Apart from the size field
    ''' and the 121-unit shift, it matches DrawDetanStandardmuffe step for step.
    ''' </summary>
    Protected Sub DrawDetanKreuzMuffe_bcp(ByVal g As Graphics _
                                            , ByVal c As Object _
                                            , ByVal ptAnchor As PointF)

        Dim sizEndPart As New SizeF(15, 4)     'size of the thin parts of the Muffe above and below the Kontustmutter

        Dim h As Single                          'height of a KontMutter
        Dim wMuffeWithoutSegel As Single       'width of a Muffe without Segel
        h = sizKontMutter.Height

        ' Example: sizKreuzMuffe.Width = 242 leaves 212 units of flat edge between the two 15-unit
        ' end parts.
        wMuffeWithoutSegel = sizKreuzMuffe.Width - sizEndPart.Width * 2

        ' The saved state lives in the class field gs. It is restored once before the nut drawings
        ' and once after them.
        gs = g.Save()

        path.Reset()
        ' The 2-unit outline applies only when bDickeLinie is set. The width is put back to 0
        ' before the nuts are drawn.
        If bDickeLinie = True Then p.Width = 2

        ' ptAnchor is ByVal, so moving it to the top-left corner does not affect the caller. 121
        ' and 27 are half of the 242 width and the 54 height used in DrawDetanKreuzMuffe.
        ptAnchor.X -= 121 * s
        ptAnchor.Y -= 27 * s

        'define and draw the "Muffe"
        path.Reset()
        ' Outline is traced clockwise from the left end of the flat top. ptStart is copied from
        ' ptEnd before each AddLine, so the segments form one connected chain.
        ptStart.X = ptAnchor.X + sizEndPart.Width * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X + wMuffeWithoutSegel * s
        ptEnd.Y = ptStart.Y

        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + sizEndPart.Width * s
        ' Right end part slants down 4 units over 15 units. The side then drops by the nut height
        ' h.
        ptEnd.Y = ptStart.Y + sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X  'remains unchanged
        ptEnd.Y = ptStart.Y + h * s
        path.AddLine(ptStart, ptEnd)


        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizEndPart.Width * s
        ptEnd.Y = ptStart.Y + sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - wMuffeWithoutSegel * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizEndPart.Width * s
        ptEnd.Y = ptStart.Y - sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - h * s
        path.AddLine(ptStart, ptEnd)

        ' CloseFigure adds the last slant, from (aX, aY + 4*s) back to the starting point on the
        ' top edge.
        path.CloseFigure()

        If bShadowed = True Then
            ' With bShadowed set, the fill is a gradient over the coupling's bounding box. At
            ' angle 90 it runs from white at the top to ShadowedDarkColor at the bottom. The brush
            ' is kept in the class field LinGradBrush.
            LinGradBrush = New LinearGradientBrush(
                                                    New RectangleF(ptAnchor.X, ptAnchor.Y, sizKreuzMuffe.Width * s, sizKreuzMuffe.Height * s) _
                                                    , Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If

        g.DrawPath(p, path)

        'draw inner lines of muffe
        ptStart.X = ptAnchor.X + sizEndPart.Width * s
        ' Inner verticals mark where the end parts meet the body, at x + 15*s and x + (15 + body
        ' width)*s. Each is 54*s long from the top.
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + 54 * s
        g.DrawLine(p, ptStart, ptEnd)


        ' Only X changes for the second line; both Y values carry over from the first.
        ptStart.X = ptAnchor.X + sizEndPart.Width * s + wMuffeWithoutSegel * s
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)
        p.Width = 0

        ' After the restore, the nuts are drawn at the left and right X of the shifted anchor with
        ' Y = 0, not the anchor's Y. The boolean is True only for the nut at the anchor's X.
        g.Restore(gs)

        'draw the radial sleeve left to the muffe
        DrawDetanKontMutter(g, c, New PointF(ptAnchor.X + sizKreuzMuffe.Width * s, 0), False)

        'draw the radial sleeve right to the muffe (the left one in the sketch)
        DrawDetanKontMutter(g, c, New PointF(ptAnchor.X, 0), True)

        ' The pen width and graphics state are reset again after the nut drawings, which share p
        ' and gs with this method.
        p.Width = 0
        g.Restore(gs)
    End Sub
#End Region

#Region "DrawDetanKreuzMuffe"
    ''' <summary>
    ''' Cross coupling with a recess in the middle of the top and bottom edges. From each 15-unit
    ''' end part, a 48-unit flat runs inward. A 16-by-4 slope then leads down to a recessed flat,
    ''' and a matching slope leads back up. Walking the top: 48 + 16 + 84 + 16 + 48 = 212, plus the
    ''' two end parts gives a fixed 242. The 84 comes from w_MuffeWithoutEnds = 242 - 30 - 96 = 116,
    ''' minus the two 16-unit slopes.
    ''' </summary>
    Protected Sub DrawDetanKreuzMuffe(ByVal g As Graphics _
                                            , ByVal c As Object _
                                            , ByVal ptAnchor As PointF)

        Dim sizEndPart As New SizeF(15, 4)     'size of the thin parts of the Muffe above and below the Kontustmutter


        Dim h As Single                          'height of a KontMutter
        Dim wMuffeWithoutSegel As Single       'width of a Muffe without Segel
        h = sizKontMutter.Height

        wMuffeWithoutSegel = sizKreuzMuffe.Width - sizEndPart.Width * 2

        gs = g.Save()

        path.Reset()
        If bDickeLinie = True Then p.Width = 2
        Dim w_Kreuzmuffe As Single = 242
        Dim w_segmentMuffentorpedo As Single = 48
        '---------------------------------------------------------------------------------------------------------- horizontal center part, minus the width of the "torpedo" left and right
        Dim w_MuffeWithoutEnds As Single = w_Kreuzmuffe - 2 * sizEndPart.Width - 2 * w_segmentMuffentorpedo
        ' Each recess slope is 16 units wide and 4 units deep.
        Dim size_segmentMuffentorpedo As New SizeF(16, 4)


        ptAnchor.X -= 121 * s
        ptAnchor.Y -= 27 * s

        'define and draw the "Muffe"
        path.Reset()
        ' Top edge starts after the left end part with the 48-unit flat. The literal 48 matches
        ' w_segmentMuffentorpedo.
        ptStart.X = ptAnchor.X + sizEndPart.Width * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X + 48 * s
        ptEnd.Y = ptStart.Y

        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ' First slope drops 4 units into the recess.
        ptEnd.X = ptStart.X + size_segmentMuffentorpedo.Width * s
        ptEnd.Y = ptStart.Y + size_segmentMuffentorpedo.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ' Recessed flat: 116 - 32 = 84 units times s with the values above.
        ptEnd.X = ptStart.X + (w_MuffeWithoutEnds - 2 * size_segmentMuffentorpedo.Width) * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + size_segmentMuffentorpedo.Width * s
        ptEnd.Y = ptStart.Y - size_segmentMuffentorpedo.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + 48 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + sizEndPart.Width * s
        ptEnd.Y = ptStart.Y + sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X  'remains unchanged
        ptEnd.Y = ptStart.Y + h * s
        path.AddLine(ptStart, ptEnd)


        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizEndPart.Width * s
        ptEnd.Y = ptStart.Y + sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ' Bottom is traced right to left, mirroring the top. Here the slopes rise by 4 units, so
        ' the recess points into the body on both edges.
        ptEnd.X = ptStart.X - 48 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)


        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - size_segmentMuffentorpedo.Width * s
        ptEnd.Y = ptStart.Y - size_segmentMuffentorpedo.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (w_MuffeWithoutEnds - 2 * size_segmentMuffentorpedo.Width) * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - size_segmentMuffentorpedo.Width * s
        ptEnd.Y = ptStart.Y + size_segmentMuffentorpedo.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - 48 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)


        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizEndPart.Width * s
        ptEnd.Y = ptStart.Y - sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - h * s
        path.AddLine(ptStart, ptEnd)

        ' CloseFigure closes the left side from (aX, aY + 4*s) back to the start of the top edge.
        path.CloseFigure()

        ' The gradient box, the right inner line and the right nut position take their width from
        ' sizKreuzMuffe.Width. The outline's width comes from the literals above.
        If bShadowed = True Then
            LinGradBrush = New LinearGradientBrush(
                                                    New RectangleF(ptAnchor.X, ptAnchor.Y, sizKreuzMuffe.Width * s, sizKreuzMuffe.Height * s) _
                                                    , Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If

        g.DrawPath(p, path)

        'draw inner lines of muffe
        ptStart.X = ptAnchor.X + sizEndPart.Width * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + 54 * s
        g.DrawLine(p, ptStart, ptEnd)


        ptStart.X = ptAnchor.X + sizEndPart.Width * s + wMuffeWithoutSegel * s
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)
        p.Width = 0

        g.Restore(gs)

        'draw the radial sleeve left to the muffe
        DrawDetanKontMutter(g, c, New PointF(ptAnchor.X + sizKreuzMuffe.Width * s, 0), False)

        'draw the radial sleeve right to the muffe (the left one in the sketch)
        DrawDetanKontMutter(g, c, New PointF(ptAnchor.X, 0), True)

        p.Width = 0
        g.Restore(gs)
    End Sub
#End Region

#Region "DrawDetanMuffe"
    ''' <summary>
    ''' Chooses the drawing routine from the coupling type. Any other enMuffentyp value falls
    ''' through the Select Case and draws nothing. Each target applies its own anchor shift to its
    ''' ByVal copy of ptAnchor.
    ''' </summary>
    Protected Sub DrawDetanMuffe(ByVal muffenTyp As enMuffentyp _
                                , ByVal g As Graphics _
                                , ByVal c As Object _
                                , ByVal ptAnchor As PointF)

        Select Case muffenTyp
            Case enMuffentyp.Standardmuffe
                DrawDetanStandardmuffe(g, c, ptAnchor)
            Case enMuffentyp.StandardmuffeMitSegel
                DrawDetanStandardmuffeMitSegel(g, c, ptAnchor)
            Case enMuffentyp.Vorspannmuffe
                DrawDetanVorspannmuffe(g, c, ptAnchor)
        End Select
    End Sub
#End Region

#Region "DrawDetanVorspannmuffe"
    ''' <summary>
    ''' Pretension coupling. It is built like DrawDetanStandardmuffe, but the top and bottom edges
    ''' each have a 4-unit recess at their centre. A three-band shaded block fills the recess width
    ''' between the two recesses, and DrawDetanKontMutter_Vorspannmuffe draws the end nuts.
    ''' </summary>
    Protected Sub DrawDetanVorspannmuffe(ByVal g As Graphics _
                                            , ByVal c As Object _
                                            , ByVal ptAnchor As PointF)

        Dim sizEndPart As New SizeF(15, 4)     'size of the thin parts of the Muffe above and below the Kontustmutter

        Dim h As Single                          'height of a KontMutter
        Dim wMuffeWithoutSegel As Single       'width of a Muffe without Segel
        h = sizKontMutter.Height

        wMuffeWithoutSegel = sizMuffeOhneSegel.Width - sizEndPart.Width * 2

        Dim segmentseparation As Single = 2

        ' Recess floor is a quarter of the body width minus the two 2-unit slopes. Example:
        ' sizMuffeOhneSegel.Width = 120 gives a body of 90, a floor of 90/4 - 4 = 18.5 and flats
        ' of (90 - 18.5 - 4)/2 = 33.75. Then 33.75 + 2 + 18.5 + 2 + 33.75 = 90, so the top edge
        ' still spans the body exactly.
        Dim sizGewindeStahl2 As New SizeF(wMuffeWithoutSegel / 4 - 2 * segmentseparation, sizEndPart.Height)


        gs = g.Save()

        path.Reset()
        If bDickeLinie = True Then p.Width = 2

        ' Moves the anchor to the top-left corner. 27 is half of the 54-unit height used for the
        ' inner lines.
        ptAnchor.X -= 60 * s
        ptAnchor.Y -= 27 * s

        path.Reset()
        ptStart.X = ptAnchor.X + sizEndPart.Width * s
        ptStart.Y = ptAnchor.Y

        ' Flat before the recess: half of what is left of the body after the floor and both
        ' slopes.
        ptEnd.X = ptStart.X + (wMuffeWithoutSegel - sizGewindeStahl2.Width - 2 * segmentseparation) / 2 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)


        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + segmentseparation * s
        ptEnd.Y = ptStart.Y + sizGewindeStahl2.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + sizGewindeStahl2.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + segmentseparation * s
        ptEnd.Y = ptStart.Y - sizGewindeStahl2.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + (wMuffeWithoutSegel - sizGewindeStahl2.Width - 2 * segmentseparation) / 2 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + sizEndPart.Width * s
        ptEnd.Y = ptStart.Y + sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X  'remains unchanged
        ptEnd.Y = ptStart.Y + h * s
        path.AddLine(ptStart, ptEnd)


        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizEndPart.Width * s
        ptEnd.Y = ptStart.Y + sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ' Bottom edge mirrors the top, traced leftward. Its recess slopes rise into the body.
        ptEnd.X = ptStart.X - (wMuffeWithoutSegel - (sizGewindeStahl2.Width) - 2 * segmentseparation) / 2 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - segmentseparation * s
        ptEnd.Y = ptStart.Y - sizGewindeStahl2.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizGewindeStahl2.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - segmentseparation * s
        ptEnd.Y = ptStart.Y + sizGewindeStahl2.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - (wMuffeWithoutSegel - (sizGewindeStahl2.Width) - 2 * segmentseparation) / 2 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizEndPart.Width * s
        ptEnd.Y = ptStart.Y - sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - h * s
        path.AddLine(ptStart, ptEnd)

        path.CloseFigure()

        If bShadowed = True Then
            ' Disposes the gradient brush held from a previous call before replacing it.
            If LinGradBrush IsNot Nothing Then LinGradBrush.Dispose()
            LinGradBrush = New LinearGradientBrush(
                                                    New RectangleF(ptAnchor.X, ptAnchor.Y, sizMuffeOhneSegel.Width * s, sizMuffeOhneSegel.Height * s) _
                                                    , Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If

        g.DrawPath(p, path)


        ' Three grey brushes shade the block from light at the top to dark at the bottom. They are
        ' disposed right after the three fills.
        Dim br1 As New SolidBrush(Color.FromArgb(220, 220, 220))
        Dim br2 As New SolidBrush(Color.FromArgb(170, 170, 170))
        Dim br3 As New SolidBrush(Color.FromArgb(120, 120, 120))
        ' h1 halves the 54-unit height left after the two 4-unit recesses: (54 - 8)/2 = 23. The
        ' bands are h1/2, h1 and h1/2 tall, 11.5 + 23 + 11.5 = 46, so together they fill from 4 to
        ' 50 units below the shifted anchor.
        Dim h1 As Single = (54 - 2 * sizGewindeStahl2.Height) / 2

        ' Block left edge is aX + 15*s + (w - gw)/2*s. This equals the start of the recess floor,
        ' since the flat before it is (w - gw - 4)/2 and the slope adds 2.
        ptStart.X = ptAnchor.X + sizEndPart.Width * s + (wMuffeWithoutSegel - sizGewindeStahl2.Width) / 2 * s
        ptStart.Y = ptAnchor.Y + sizGewindeStahl2.Height * s

        ptEnd.X = ptStart.X + sizGewindeStahl2.Width * s
        ptEnd.Y = ptStart.Y

        Dim rc1 As System.Drawing.RectangleF = New System.Drawing.RectangleF(ptStart, New SizeF(sizGewindeStahl2.Width * s, h1 / 2 * s))
        g.FillRectangle(br1, rc1)
        Dim rc2 As System.Drawing.RectangleF = New System.Drawing.RectangleF(New PointF(ptStart.X, ptStart.Y + h1 / 2 * s), New SizeF(sizGewindeStahl2.Width * s, h1 * s))
        g.FillRectangle(br2, rc2)
        Dim rc3 As System.Drawing.RectangleF = New System.Drawing.RectangleF(New PointF(ptStart.X, ptStart.Y + 3 * h1 / 2 * s), New SizeF(sizGewindeStahl2.Width * s, h1 / 2 * s))
        g.FillRectangle(br3, rc3)
        br1.Dispose()
        br2.Dispose()
        br3.Dispose()


        ' Horizontal lines along the band boundaries at 4, 15.5, 38.5 and 50 units below the
        ' shifted anchor in the example. ptEnd.X stays at the block's right edge for all four
        ' lines.
        g.DrawLine(p, ptStart, ptEnd)


        ptStart.Y = ptAnchor.Y + sizGewindeStahl2.Height * s + h1 / 2 * s
        ptEnd.Y = ptStart.Y
        g.DrawLine(p, ptStart, ptEnd)

        ptStart.Y = ptAnchor.Y + 54 * s - sizGewindeStahl2.Height * s - h1 / 2 * s
        ptEnd.Y = ptStart.Y
        g.DrawLine(p, ptStart, ptEnd)

        ptStart.Y = ptAnchor.Y + 54 * s - sizGewindeStahl2.Height * s
        ptEnd.Y = ptStart.Y
        g.DrawLine(p, ptStart, ptEnd)

        'draw inner lines of muffe

        ptStart.X = ptAnchor.X + sizEndPart.Width * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + 54 * s
        g.DrawLine(p, ptStart, ptEnd)


        ptStart.X = ptAnchor.X + sizEndPart.Width * s + wMuffeWithoutSegel * s
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)

        ' Vertical edges of the shaded block from 4 to 50 units. The right edge is found by
        ' stepping back (w - gw)/2 from the body's right side, which lands on x0 + gw.
        ptStart.X = ptAnchor.X + sizEndPart.Width * s + (wMuffeWithoutSegel - sizGewindeStahl2.Width) / 2 * s
        ptStart.Y = ptAnchor.Y + sizGewindeStahl2.Height * s

        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + 54 * s - sizGewindeStahl2.Height * s

        g.DrawLine(p, ptStart, ptEnd)

        ptStart.X = ptAnchor.X + sizEndPart.Width * s + wMuffeWithoutSegel * s - (wMuffeWithoutSegel - sizGewindeStahl2.Width) / 2 * s
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)


        p.Width = 0

        ' The nuts are placed like those of DrawDetanStandardmuffe, but with the pretension
        ' variant of the nut drawing.
        g.Restore(gs)

        'draw the radial sleeve left to the muffe
        DrawDetanKontMutter_Vorspannmuffe(g, c, New PointF(ptAnchor.X + sizMuffeOhneSegel.Width * s, 0), False)

        'draw the radial sleeve right to the muffe (the left one in the sketch)
        DrawDetanKontMutter_Vorspannmuffe(g, c, New PointF(ptAnchor.X, 0), True)

        p.Width = 0

        g.Restore(gs)
    End Sub
#End Region

#Region "DrawDetanStandardmuffe"
    ''' <summary>
    ''' Plain coupling. The outline has a flat top and bottom of sizMuffeOhneSegel.Width - 30,
    ''' 15-by-4 end slopes and sides of sizKontMutter.Height. It is filled, stroked and given two
    ''' inner verticals, then DrawDetanKontMutter draws a nut at each end.
    ''' DrawDetanStandardmuffeMitSegel draws this first and adds its sail part afterwards.
    ''' </summary>
    Protected Sub DrawDetanStandardmuffe(ByVal g As Graphics _
                                            , ByVal c As Object _
                                            , ByVal ptAnchor As PointF)

        Dim sizEndPart As New SizeF(15, 4)     'size of the thin parts of the Muffe above and below the Kontustmutter
        Dim h As Single                          'height of a KontMutter
        Dim wMuffeWithoutSegel As Single       'width of a Muffe without Segel


        h = sizKontMutter.Height

        wMuffeWithoutSegel = sizMuffeOhneSegel.Width - sizEndPart.Width * 2

        gs = g.Save()

        path.Reset()

        If bDickeLinie = True Then p.Width = 2

        ' Moves the anchor to the top-left corner: 60 units left and 27 units up, times s.
        ptAnchor.X -= 60 * s
        ptAnchor.Y -= 27 * s

        path.Reset()
        ptStart.X = ptAnchor.X + sizEndPart.Width * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X + wMuffeWithoutSegel * s
        ptEnd.Y = ptStart.Y

        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + sizEndPart.Width * s
        ptEnd.Y = ptStart.Y + sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X  'remains unchanged
        ptEnd.Y = ptStart.Y + h * s
        path.AddLine(ptStart, ptEnd)


        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizEndPart.Width * s
        ptEnd.Y = ptStart.Y + sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - wMuffeWithoutSegel * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizEndPart.Width * s
        ptEnd.Y = ptStart.Y - sizEndPart.Height * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - h * s
        path.AddLine(ptStart, ptEnd)

        path.CloseFigure()
        If bShadowed = True Then
            LinGradBrush = New LinearGradientBrush(
                                                    New RectangleF(ptAnchor.X, ptAnchor.Y, sizMuffeOhneSegel.Width * s, sizMuffeOhneSegel.Height * s) _
                                                    , Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            ' The solid brush is scoped in Using so it is disposed right after the fill.
            Using brFill As New SolidBrush(FillColor_Brighter)
                g.FillPath(brFill, path)
            End Using
        End If


        g.DrawPath(p, path)


        'draw inner lines of muffe
        ptStart.X = ptAnchor.X + sizEndPart.Width * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + 54 * s
        g.DrawLine(p, ptStart, ptEnd)


        ptStart.X = ptAnchor.X + sizEndPart.Width * s + wMuffeWithoutSegel * s
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)
        p.Width = 0

        g.Restore(gs)

        'draw the radial sleeve left to the muffe
        DrawDetanKontMutter(g, c, New PointF(ptAnchor.X + sizMuffeOhneSegel.Width * s, 0), False)

        'draw the radial sleeve right to the muffe (the left one in the sketch)
        DrawDetanKontMutter(g, c, New PointF(ptAnchor.X, 0), True)

        ' Pen width and state are reset once more after the two nut drawings.
        p.Width = 0

        g.Restore(gs)
    End Sub
#End Region

#Region "DrawDetanStandardmuffeMitSegel"
    ''' <summary>
    ''' Draws the plain coupling and then the sail on top of it. DrawDetanStandardmuffe shifts only
    ''' its own ByVal copy of the anchor. So the move of -sizMuffeOhneSegel.Height/2*s in Y is
    ''' applied to the original point before DrawTalvarenSegel. Swapping the two calls would paint
    ''' the coupling over the sail.
    ''' </summary>
    Protected Sub DrawDetanStandardmuffeMitSegel(ByVal g As Graphics _
                                            , ByVal c As Object _
                                            , ByVal ptAnchor As PointF)

        DrawDetanStandardmuffe(g, c, ptAnchor)
        ptAnchor.Y -= sizMuffeOhneSegel.Height / 2 * s
        DrawTalvarenSegel(g, c, ptAnchor)
    End Sub
#End Region

End Class
