' Draws outline parts of a 2D side-view preview with GDI+: a rounded head with a pin and ring,
' three profiles made of a rectangle plus a tapered section, and a long bar with tick marks and
' cut-outs. Each routine follows the same steps. It saves the Graphics state into the shared field
' gs, chains segments into the shared path by moving ptEnd into ptStart, and fills the figure with
' a vertical gradient when bShadowed is set or a solid brush otherwise. It then strokes the figure
' with the shared pen p, sets p.Width back to 0, and restores gs. Every length is multiplied by
' the scale factor s, and mirroring is done with a negative ScaleTransform rather than separate
' coordinates.
Imports System.Drawing.Drawing2D
Imports SellaVia

Partial Public Class cPreview2D_Kreuzverband


#Region "DETAN (BCP.1)"


    ''' <summary>
    ''' Draws the head outline plus the pin and its ring; ptAnchor is the pin centre before the
    ''' shift below, and c is late-bound for its Width.
    ''' </summary>
    Protected Sub DrawDetanGabel(ByVal g As System.Drawing.Graphics, ByVal c As Object, ByVal ptAnchor As System.Drawing.PointF, ByVal mirror As Boolean)
        ' gs is a class field, so any call that also assigns gs between this Save and the Restore
        ' below would change which state is restored.
        gs = g.Save
        path.Reset()
        Dim rad As Single = 15
        Dim rec As New RectangleF(0, 0, 1, 1)

        ' Translating by c.Width and then scaling X by -1 maps x to c.Width - x, which reflects
        ' everything drawn below across the canvas centre.
        If mirror = True Then
            g.TranslateTransform(c.Width, 0)
            g.ScaleTransform(-1, 1)
        End If

        ' Moves the anchor from the pin centre to the top-left of the head. For example, with X =
        ' 200, GabelAchseOffset = 50, s = 1 and a head height of 100, an anchor at (200, 0)
        ' becomes (150, -50).
        ptAnchor.X = ptAnchor.X - GabelAchseOffset * s
        ptAnchor.Y = ptAnchor.Y - sizGabel.Height / 2 * s

        ' Thick lines are set on the shared pen here and reset to 0 after the outline is stroked,
        ' so later drawing does not inherit the width.
        If bDickeLinie = True Then
            p.Width = 2
        End If

        'HinterGrund Gabel zeichnen
        '--------------------------
        path.Reset()
        rec.X = ptAnchor.X
        rec.Y = ptAnchor.Y
        rec.Width = sizGabel.Height * s
        rec.Height = rec.Width
        ' The arc starts at 90° (bottom) and sweeps 180° clockwise through the left side to the
        ' top, forming the rounded back of the head in a square as tall as the head.
        path.AddArc(rec, 90, 180)

        ' GraphicsPath joins the arc's end to this line's start within the same figure, so any gap
        ' between them is bridged automatically.
        ptStart.X = ptAnchor.X + GabelAchseOffset * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptAnchor.X + GabelAchseOffset * s + 20 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + 64 * s
        ' These Y values are absolute, centred on Y = 0, while the head is placed from ptAnchor.Y.
        ' The two only line up when the anchor's Y is 0, that is, when the axis lies on the
        ' current origin.
        ptEnd.Y = -sizKontMutter.Height / 2 * s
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
        ptEnd.Y = ptAnchor.Y + sizGabel.Height * s
        path.AddLine(ptStart, ptEnd)
        ' Closing the figure joins the last bottom point back to the arc's start at the bottom,
        ' which completes the outline before filling.
        path.CloseFigure()

        If bShadowed = True Then
            If LinGradBrush IsNot Nothing Then LinGradBrush.Dispose()
            ' The gradient runs top to bottom (angle 90) from white to ShadowedDarkColor over the
            ' head's box; the previous brush in the shared field is disposed first.
            LinGradBrush = New LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizGabel.Width * s, sizGabel.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            Using brFill As New SolidBrush(FillColor_Brighter)
                g.FillPath(brFill, path)
            End Using
        End If
        g.DrawPath(p, path)
        ' The pen is reset before the pin is drawn, so the pin and ring are stroked thin even when
        ' bDickeLinie is set.
        p.Width = 0
        'Bolzen zeichnen
        '------------------------
        rec.X = ptAnchor.X + GabelAchseOffset * s - rad * s
        ' The pin circle has radius rad·s and is centred on the original anchor X at Y = 0, which
        ' is the axis position.
        rec.Y = -rad * s
        rec.Width = 2 * rad * s
        rec.Height = rec.Width
        g.FillEllipse(New SolidBrush(BolzenColor), rec)
        g.DrawEllipse(p, rec)

        path.Reset()

        ' Moving the origin to the pin centre lets the ring arc and its mirrored half be built
        ' around (0, 0).
        g.TranslateTransform(ptAnchor.X + GabelAchseOffset * s, 0)

        rec.X = -(rad + 5) * s
        rec.Y = -(rad + 5) * s
        rec.Width = (2 * rad + 10) * s
        rec.Height = rec.Width
        ' The ring is 5 units wider than the pin. Starting at 45° and sweeping 270° clockwise
        ' leaves the right-hand quarter open and ends at 315°, the upper right.
        path.AddArc(rec, 45, 270)
        ' The arc end is kept because the mirrored lines below must start from the same point;
        ' after the flip it lands on the arc's 45° start.
        Dim ptTemp As New PointF
        ptTemp.X = path.GetLastPoint.X
        ptTemp.Y = path.GetLastPoint.Y
        ptStart.X = ptTemp.X
        ptStart.Y = ptTemp.Y
        ptEnd.X = ptStart.X + 20 * s
        ptEnd.Y = ptStart.Y + 8 * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + 50 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        g.DrawPath(p, path)

        ' Flipping Y about the pin axis redraws the same two lines as a mirror image below, so the
        ' ring's opening gets symmetric upper and lower legs.
        g.ScaleTransform(1, -1)
        path.Reset()

        ptStart.X = ptTemp.X
        ptStart.Y = ptTemp.Y
        ptEnd.X = ptStart.X + 20 * s
        ptEnd.Y = ptStart.Y + 8 * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + 50 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        g.DrawPath(p, path)

        ' Restore below reinstates the saved transform anyway; resetting first only affects the
        ' state between these two calls.
        g.ResetTransform()

        g.Restore(gs)

    End Sub


    ''' <summary>
    ''' Draws a profile of a 21-unit rectangle and a 43-unit section that narrows by 4 units at top
    ''' and bottom, with ptAnchor given at its left edge and vertical centre.
    ''' </summary>
    Protected Sub DrawDetanKontMutter_BCP1(ByVal g As System.Drawing.Graphics, ByVal c As Object, ByVal ptAnchor As System.Drawing.PointF, ByVal mirror As Boolean)
        gs = g.Save
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        If mirror = True Then
            ' With no translation first, mirroring maps x to -x about the current origin, so the
            ' anchor's X is reflected as well.
            g.ScaleTransform(-1, 1)
        End If

        ' Shifts the anchor from the vertical centre to the top edge, so the profile spans
        ' ptAnchor.Y to ptAnchor.Y + height·s.
        ptAnchor.Y = ptAnchor.Y - sizKontMutter.Height / 2 * s

        path.Reset()
        ptStart.X = ptAnchor.X + 21 * s
        ptStart.Y = ptAnchor.Y + sizKontMutter.Height * s
        ptEnd.X = ptStart.X - 21 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + 21 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ' This diagonal runs 43 units right and 4 units down; the vertical that follows stops 4
        ' units above the bottom, which gives the symmetric taper.
        ptEnd.X = ptStart.X + 43 * s
        ptEnd.Y = ptStart.Y + 4 * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + sizKontMutter.Height * s - 4 * s
        path.AddLine(ptStart, ptEnd)
        ' Closing the figure draws the lower diagonal back to the first point at x + 21, the
        ' bottom-right corner of the rectangle.
        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizKontMutter.Width * s, sizKontMutter.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)
        p.Width = 0

        g.Restore(gs)

    End Sub


    ''' <summary>
    ''' Draws the same profile as the BCP1 routine but mirrors it around the anchor itself, so a
    ''' mirrored profile extends to the left of ptAnchor.
    ''' </summary>
    Protected Sub DrawDetanKontMutter(ByVal g As System.Drawing.Graphics, ByVal c As Object, ByVal ptAnchor As System.Drawing.PointF, ByVal mirror As Boolean)
        gs = g.Save
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        ptAnchor.Y = ptAnchor.Y - sizKontMutter.Height / 2 * s
        ' Translating to the anchor before scaling makes the reflection pivot on the anchor.
        ' Zeroing ptAnchor below then lets the path and gradient use local coordinates.
        g.TranslateTransform(ptAnchor.X, ptAnchor.Y)
        If mirror = True Then
            g.ScaleTransform(-1, 1)
        End If

        ptAnchor.X = 0
        ptAnchor.Y = 0

        path.Reset()
        ptStart.X = ptAnchor.X + 21 * s
        ptStart.Y = ptAnchor.Y + sizKontMutter.Height * s
        ptEnd.X = ptStart.X - 21 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y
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
        ptEnd.Y = ptAnchor.Y + sizKontMutter.Height * s - 4 * s
        path.AddLine(ptStart, ptEnd)
        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizKontMutter.Width * s, sizKontMutter.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)
        p.Width = 0
        g.Restore(gs)

    End Sub


    ''' <summary>
    ''' Draws the same profile as DrawDetanKontMutter, but the tapered section is 64 units long
    ''' instead of 43, for a total width of 85 units.
    ''' </summary>
    Protected Sub DrawDetanKontMutter_Vorspannmuffe(ByVal g As System.Drawing.Graphics, ByVal c As Object, ByVal ptAnchor As System.Drawing.PointF, ByVal mirror As Boolean)
        gs = g.Save
        path.Reset()

        If bDickeLinie = True Then
            p.Width = 2
        End If

        ptAnchor.Y = ptAnchor.Y - sizKontMutter.Height / 2 * s

        g.TranslateTransform(ptAnchor.X, ptAnchor.Y)
        If mirror = True Then
            g.ScaleTransform(-1, 1)
        End If

        ptAnchor.X = 0
        ptAnchor.Y = 0

        path.Reset()
        ptStart.X = ptAnchor.X + 21 * s
        ptStart.Y = ptAnchor.Y + sizKontMutter.Height * s
        ptEnd.X = ptStart.X - 21 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + 21 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ' Only this length differs from the other profiles; the 4-unit taper at top and bottom is
        ' the same.
        ptEnd.X = ptStart.X + 64 * s
        ptEnd.Y = ptStart.Y + 4 * s
        path.AddLine(ptStart, ptEnd)

        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + sizKontMutter.Height * s - 4 * s
        path.AddLine(ptStart, ptEnd)
        path.CloseFigure()

        If bShadowed = True Then
            LinGradBrush = New LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizKontMutter.Width * s, sizKontMutter.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)
        p.Width = 0
        g.Restore(gs)

    End Sub


    ''' <summary>
    ''' Draws the bar along DetanAchse_Y. It first removes from the clip the areas returned by
    ''' DrawDetanSchnittSymbol_Basic, then fills the bar so that it shows gaps there, and finally
    ''' adds tick marks at both ends.
    ''' </summary>
    Protected Sub DrawDetanStab_BCP1(ByVal g As System.Drawing.Graphics, ByVal c As Object)
        Dim vc As New PointF(0, 0)
        gs = g.Save
        ' Marker positions are fractions of systemLaenge measured from Margin +
        ' GabelAchseOffset·s. For example, with Margin 10, offset 50, s = 0.5 and length 800, case
        ' 1 places markers at 35 + 100 = 135 and 35 + 300 = 335. Values outside 0 to 3 exclude
        ' nothing.
        Select Case MuffenAnzahl
            Case 0
                If ShowKreisscheibe Then
                    'ungültig, aber zum GUI-Druck ok; der Schnitt wird erst NACH dem Einbau durchgeführt
                    'bleibt aber noch
                    Dim SchnittDurchmesser As Single = 346
                    ' With ShowKreisscheibe set, a square 346·s wide centred on the bar's axis is
                    ' also excluded from the clip, in addition to the two markers.
                    Dim rec As New RectangleF(Me.Margin + sizBoundBox.Width / 2 - SchnittDurchmesser / 2 * s, DetanAchse_Y - SchnittDurchmesser / 2 * s, SchnittDurchmesser * s, SchnittDurchmesser * s)
                    g.ExcludeClip(New Region(rec))
                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.25 * s
                    vc.Y = Me.DetanAchse_Y
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))
                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.75 * s
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))
                Else
                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge / 2 * s
                    vc.Y = Me.DetanAchse_Y
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))
                End If
            Case 1
                vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.25 * s
                vc.Y = Me.DetanAchse_Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))

                vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.75 * s
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))
            Case 2
                If ShowKreisscheibe Then
                    'ungültig, aber zum GUI-Druck ok; der Schnitt wird erst NACH dem Einbau durchgeführt
                    'bleibt aber noch
                    Dim SchnittDurchmesser As Single = 346
                    Dim rec As New RectangleF(Me.Margin + sizBoundBox.Width / 2 - SchnittDurchmesser / 2 * s, DetanAchse_Y - SchnittDurchmesser / 2 * s, SchnittDurchmesser * s, SchnittDurchmesser * s)
                    g.ExcludeClip(New Region(rec))
                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.125 * s
                    vc.Y = Me.DetanAchse_Y
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))

                    ' VB's / operator divides in floating point, so 1 / 3 gives about 0.333 rather
                    ' than the integer 0.
                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * (1 / 3) * s
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))

                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * (2 / 3) * s
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))

                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.875 * s
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))
                Else
                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge / 6 * s
                    vc.Y = Me.DetanAchse_Y
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))

                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.5 * s
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))

                    vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * (5 / 6) * s
                    g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))
                End If
            Case 3
                vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.125 * s
                vc.Y = Me.DetanAchse_Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))

                vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.375 * s
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))

                vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.625 * s
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))

                vc.X = Me.Margin + Me.GabelAchseOffset * s + Me.systemLaenge * 0.875 * s
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol_Basic(g, c, vc)))
        End Select

        ' The bar is built only after all exclusions are in place; filling it earlier would paint
        ' over the marker areas.
        Dim pt1 As New PointF(0, 0)
        path.Reset()
        ' The bar starts at twice the offset from the margin and is centred vertically on
        ' DetanAchse_Y.
        pt1.X = Me.Margin + Me.GabelAchseOffset * 2 * s
        pt1.Y = Me.DetanAchse_Y - sizStab.Height / 2 * s
        path.AddRectangle(New RectangleF(pt1.X, pt1.Y, sizStab.Width * s, sizStab.Height * s))

        If bDickeLinie = True Then
            p.Width = 2
        End If

        If bShadowed Then
            LinGradBrush = New LinearGradientBrush(New RectangleF(pt1.X, pt1.Y, sizStab.Width * s, sizStab.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If
        g.DrawPath(p, path)

        'Stab zeichnen
        '--------------------
        Dim ptTempStart As New PointF(0, 0)
        ptTempStart.X = pt1.X
        ptTempStart.Y = pt1.Y
        Dim ptTempEnd As New PointF(0, 0)
        ptTempEnd.X = ptTempStart.X
        ptTempEnd.Y = ptTempStart.Y + sizStab.Height * s
        Dim i As Integer
        For i = 0 To 10
            g.DrawLine(p, ptTempStart, ptTempEnd)
            ptTempStart.X = ptTempStart.X + 6 * s
            ptTempEnd.X = ptTempStart.X
        Next
        ptTempStart.X = pt1.X
        ptTempStart.Y = pt1.Y
        ptTempEnd.X = ptTempStart.X
        ' This leaves the end point at the bar's bottom edge, because ptTempEnd.Y already holds
        ' pt1.Y plus the bar height.
        ptTempEnd.Y = ptTempStart.Y + (ptTempEnd.Y - ptTempStart.Y)

        ' The canvas mirror maps x to c.Width - x, so the same loop draws the ticks at the
        ' right-hand end, symmetric about the canvas centre.
        g.TranslateTransform(c.Width, 0)
        g.ScaleTransform(-1, 1)
        For i = 0 To 10
            g.DrawLine(p, ptTempStart, ptTempEnd)
            ptTempStart.X = ptTempStart.X + 6 * s
            ptTempEnd.X = ptTempStart.X
        Next
        p.Width = 0

        ' Restoring gs removes the clip exclusions and the mirror transform, so later drawing is
        ' neither clipped nor reflected.
        g.Restore(gs)


    End Sub


#End Region


End Class
