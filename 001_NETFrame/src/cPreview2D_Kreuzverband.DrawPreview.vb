' Draws a GDI+ preview of a cross bracing: two bars along the diagonals of a rectangle, with
' forks, lock nuts, couplers, an optional central disc and cross coupler, dimension lines and
' angle labels. DrawWinkelInfo draws only the axes and angle labels, shifted by c.X and c.Y. Both
' methods first need UpdateScale to succeed. They then compute KVWinkel and arrWinkel from
' sizKreuzverbandPreview and size sizBoundBox through UpdateBoundingBox before calling the drawing
' helpers. Each part is drawn in its own saved graphics state, so every part starts from the
' caller's transform. Print mode temporarily replaces class-wide settings and puts them back in
' Finally.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math


Partial Public Class cPreview2D_Kreuzverband


    ''' <summary>
    ''' Zeichnet die Vorschau des Kreuzverbandes
    ''' </summary>
    ''' <param name="g">das System.Drawing.Graphics Objekt, in das gezeichnet werden soll</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 18.02.09 Überarbeitet
    ''' 23.02.09 Grundzeichnung Kreuzverband zeichnen
    ''' </history>
    Public Sub DrawPreview(ByVal g As Graphics, ByVal c As Object)
        ' egs is a stack of saved graphics states and cgsi points at its top. Each section
        ' restores the latest state, which always equals the caller's transform, and saves a fresh
        ' one, so the sections never inherit each other's transforms. Only eight slots are used
        ' here.
        Dim egs() As GraphicsState, cgsi As Integer
        ReDim egs(1000)
        cgsi = -1

        cgsi += 1
        egs(cgsi) = g.Save


        ' The screen values of these class-wide settings are kept so that Finally can restore them
        ' after a print pass.
        Dim prevMargin As Integer = Margin
        Dim prevDimLineOffset As Integer = DimLineOffset
        Dim prevDimLinesGap As Integer = DimLinesGap
        Dim prevDimHelpLinesOffset As Integer = DimHelpLinesOffset


        ' A copy of the shared arrow cap and the screen font itself are kept before the print
        ' settings overwrite them, so that the screen values can be put back at the end.
        Dim prevArrowCap As New Drawing2D.AdjustableArrowCap(myArrowCap.Width, myArrowCap.Height, True)
        Dim prevFont As Font = fontMText
        Dim bPrevFormLineWidth As Boolean = bDickeLinie

        ' Print output uses a smaller margin, tighter dimension spacing, small filled arrow heads,
        ' a 10-point font and thin lines. Both pens' caps are reassigned because changing
        ' myArrowCap alone is not relied upon to reach the pen.
        If prevMode = enPrevGraphicsMode.print Then
            Margin = 8

            DimLineOffset = 5
            DimLinesGap = 5
            DimHelpLinesOffset = 1

            myArrowCap.Width = 2
            myArrowCap.Height = 2
            myArrowCap.Filled = True
            pDimLines.CustomStartCap = myArrowCap
            pDimLines.CustomEndCap = myArrowCap

            fontMText = New Font(fontMText.FontFamily.Name, 10, FontStyle.Regular)
            bDickeLinie = False
        End If


        Dim sizOffset As New PointF(0, 0)
        ' When UpdateScale returns False, nothing is drawn and the method returns before the Try
        ' block.
        If UpdateScale(c) = False Then Exit Sub
        ' KVWinkel is the angle of the rectangle's diagonal against its width, in degrees. For
        ' example, a width of 400 and a height of 300 gives atan(0.75), about 36.87 degrees.
        KVWinkel = Math.Atan(sizKreuzverbandPreview.Height / sizKreuzverbandPreview.Width) * 180 / Math.PI
        ' The diagonals cross at the centre. The angle opening toward a short side is 2*KVWinkel
        ' and its neighbour is 180 minus that; opposite angles are equal. For 36.87 this gives
        ' 73.74, 106.26, 73.74 and 106.26, which sum to 360.
        arrWinkel(0) = 2 * KVWinkel
        arrWinkel(1) = 180 - arrWinkel(0)
        arrWinkel(2) = arrWinkel(0)
        arrWinkel(3) = arrWinkel(1)
        Try
            ' This must run before any offset below, because every corner position is derived from
            ' sizBoundBox.
            UpdateBoundingBox(g, c)

            If ShowKreisscheibe Then
                ' The disc is drawn around the point (c.Width/2, c.Height/2), which is also the
                ' middle of both diagonals.
                sizOffset.X = c.Width / 2
                sizOffset.Y = c.Height / 2

                DrawTalvarenKreisscheibe_Full(g, c, sizOffset)
            End If


            'Kreisscheiben Achse A
            Dim dKsAchseXA As Double = Sqrt(Pow(sizKreuzverbandPreview.Width, 2) + Pow(sizKreuzverbandPreview.Height, 2))
            ' dKsAchseXA is the unscaled diagonal length, for example 500 for a 400 by 300
            ' rectangle, and 260 is the unscaled disc diameter. Both are multiplied by s whenever
            ' they become drawing offsets.
            Dim fKsDurchmesser As Single = 260
            'Kreuzverband An der Kreisscheibe Achse A
            'Stab 1
            g.Restore(egs(cgsi))
            ' This moves the origin to the top-left corner of the centred box. Rotating by
            ' +KVWinkel turns the local x axis, clockwise on screen, onto the diagonal toward the
            ' bottom-right corner.
            cgsi += 1 : egs(cgsi) = g.Save()
            sizOffset.X = (c.Width / 2 - sizBoundBox.Width / 2)
            sizOffset.Y = (c.Height / 2 - sizBoundBox.Height / 2)
            g.TranslateTransform(sizOffset.X, sizOffset.Y)
            g.RotateTransform(KVWinkel)
            DrawDetanGabel(g, c, New PointF(0, 0), False)
            ' The lock nut starts where the fork ends, less GabelAchseOffset, and the bar starts
            ' after the nut. All three lie on local x at y = 0.
            DrawDetanKontMutter(g, c, New PointF((sizGabel.Width * s - GabelAchseOffset * s), 0), False)

            sizOffset.X = (sizGabel.Width - GabelAchseOffset + sizKontMutter.Width) * s
            sizOffset.Y = 0
            DrawDetanStab(g, c, sizOffset)

            If ShowKreisscheibe Then

                'Stab 2
                Dim egsi_KsAchseXA As GraphicsState = g.Save()

                ' This places a fork and nut just past the disc: the middle of the diagonal plus
                ' the disc radius. With a diagonal of 500 and s = 1, that is 250 + 130 = 380,
                ' pointing away from the disc.
                sizOffset.X = 0 + dKsAchseXA / 2 * s + fKsDurchmesser / 2 * s
                DrawDetanGabel(g, c, New PointF(sizOffset.X, 0), False)

                DrawDetanKontMutter(g, c, New PointF(sizOffset.X + (sizGabel.Width * s - GabelAchseOffset * s), 0), False)

                'Stab 3
                g.ScaleTransform(-1, 1)

                ' After mirroring x, a local x of -250 + 130 = -120 lands at +120 in the
                ' unmirrored frame, the near edge of the disc. The fork drawn there points back
                ' toward the start corner.
                sizOffset.X = 0 - dKsAchseXA / 2 * s + fKsDurchmesser / 2 * s
                DrawDetanGabel(g, c, New PointF(sizOffset.X, 0), False)
                DrawDetanKontMutter(g, c, New PointF(sizOffset.X + (sizGabel.Width * s - GabelAchseOffset * s), 0), False)

                g.Restore(egsi_KsAchseXA)
            End If

            'Muffen Achse B - So viele Muffen zeichnen, wie gewählt
            If Me.MuffenAnzahl = 2 Or (Me.MuffenAnzahl = 1 And Me.ShowKreisscheibe) Then
                ' With the disc, each coupler sits halfway between a bar end and the disc edge:
                ' (500 - 260) / 4 = 60 and 500 - 60 = 440. Without it, couplers sit at thirds of
                ' the diagonal: 166.7 and 333.3. A count of 1 with the disc still draws two
                ' couplers.
                If ShowKreisscheibe Then
                    sizOffset.X = ((dKsAchseXA - fKsDurchmesser) / 4) * s
                Else
                    sizOffset.X = dKsAchseXA / 3 * s
                End If
                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)
                If ShowKreisscheibe Then
                    sizOffset.X = dKsAchseXA * s - (dKsAchseXA - fKsDurchmesser) / 4 * s
                Else
                    sizOffset.X = sizOffset.X + dKsAchseXA / 3 * s
                End If

                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)

            ElseIf Me.MuffenAnzahl = 1 And Me.ShowKreuzmuffe Then
                'Variante wenn eine Muffe mit Kreuzmuffe zusammen (An Achse A) gezeichnet wird (Ist aber zur Zeit (08.02.06) nicht der Fall
                Dim KreuzmuffenAbstad As Single

                ' This is half the free length between the first lock nut and the half-width of
                ' the cross coupler at the midpoint. For example, a diagonal of 500, fork 40,
                ' offset 10, nut 15 and cross coupler 30 give (250 - 30 - 30 - 15) / 2 = 87.5. The
                ' couplers then sit at 132.5 and at 500 - 132.5 = 367.5.
                KreuzmuffenAbstad = (dKsAchseXA / 2 - (sizGabel.Width - Me.GabelAchseOffset) - (2 * sizKontMutter.Width) - sizKreuzMuffe.Width / 2)
                KreuzmuffenAbstad = KreuzmuffenAbstad / 2

                'anfang der Kreis
                sizOffset.X = (sizGabel.Width - Me.GabelAchseOffset + sizKontMutter.Width + KreuzmuffenAbstad) * s
                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)
                'Ende der Kreis
                sizOffset.X = dKsAchseXA * s - (sizGabel.Width - Me.GabelAchseOffset + sizKontMutter.Width + KreuzmuffenAbstad) * s
                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)
            ElseIf MuffenAnzahl = 1 Then
                'Eine Muffe und eine Kreuzmuffe (Kreuzmuffe wird zur Zeit noch nicht gezeichet. 08.02.06)
                If ShowKreisscheibe Then
                    sizOffset.X = ((dKsAchseXA - fKsDurchmesser) / 4) * s
                Else
                    ' Without the disc, the single coupler sits at two thirds of the diagonal, for
                    ' example 333.3 for a diagonal of 500.
                    sizOffset.X = 2 * dKsAchseXA / 3 * s
                End If
                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)
            End If

            ' Going back to the caller's transform before the next axis keeps the rotation of axis
            ' A from adding to the rotation of axis B.
            g.Restore(egs(cgsi))
            cgsi += 1 : egs(cgsi) = g.Save()

            'Kreuzverband An der Kreisscheibe Achse B
            sizOffset.X = (c.Width / 2 - sizBoundBox.Width / 2)
            ' Axis B starts at the bottom-left corner. Rotating by -KVWinkel points the local x
            ' axis up the other diagonal, toward the top-right corner.
            sizOffset.Y = (c.Height / 2 + sizBoundBox.Height / 2)
            g.TranslateTransform(sizOffset.X, sizOffset.Y)
            g.RotateTransform(-KVWinkel)
            'Gabel erster Kreuzverband
            DrawDetanGabel(g, c, New PointF(0, 0), False)
            'Kontermutter
            DrawDetanKontMutter(g, c, New PointF((sizGabel.Width * s - GabelAchseOffset * s), 0), False)
            'Stab
            sizOffset.X = (sizGabel.Width - GabelAchseOffset + sizKontMutter.Width) * s
            sizOffset.Y = 0
            DrawDetanStab(g, c, sizOffset)

            If ShowKreisscheibe Then

                ' Gabel zweiter Kreuzverband
                Dim egsi_KsAchseXB As GraphicsState = g.Save()

                sizOffset.X = 0 + dKsAchseXA / 2 * s + fKsDurchmesser / 2 * s
                DrawDetanGabel(g, c, New PointF(sizOffset.X, 0), False)
                DrawDetanKontMutter(g, c, New PointF(sizOffset.X + (sizGabel.Width * s - GabelAchseOffset * s), 0), False)

                g.ScaleTransform(-1, 1)

                sizOffset.X = 0 - dKsAchseXA / 2 * s + fKsDurchmesser / 2 * s

                DrawDetanGabel(g, c, New PointF(sizOffset.X, 0), False)
                DrawDetanKontMutter(g, c, New PointF(sizOffset.X + (sizGabel.Width * s - GabelAchseOffset * s), 0), False)
                g.Restore(egsi_KsAchseXB)
            End If

            'Wenn eine Kreuzmuffe vorhanden ist soll diese oberhalb von dem II Kreuzverband gezeichnet werden.
            If ShowKreuzmuffe Then
                Dim egsi_Kreuzmuffe As GraphicsState = g.Save()
                ' The cross coupler is centred at the middle of diagonal B, in its own saved state
                ' so that the shift does not move the couplers that follow.
                g.TranslateTransform(dKsAchseXA / 2 * s, 0)
                DrawDetanKreuzMuffe(g, c, New PointF(0, 0))
                g.Restore(egsi_Kreuzmuffe)
            End If

            ' Coupler positions repeat those of axis A, now measured along diagonal B from the
            ' bottom-left corner.
            If MuffenAnzahl = 2 Or (MuffenAnzahl = 1 And ShowKreisscheibe) Then
                'Muffen Achse B
                'Zweite Muffe
                If ShowKreisscheibe Then
                    sizOffset.X = ((dKsAchseXA - fKsDurchmesser) / 4) * s
                Else
                    sizOffset.X = dKsAchseXA / 3 * s
                End If

                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)
                If ShowKreisscheibe Then
                    sizOffset.X = dKsAchseXA * s - (dKsAchseXA - fKsDurchmesser) / 4 * s
                Else
                    sizOffset.X = sizOffset.X + dKsAchseXA / 3 * s
                End If
                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)

            ElseIf MuffenAnzahl = 1 And ShowKreuzmuffe Then
                'Variante wenn eine Muffe mit Kreuzmuffe zusammen (An Achse A) gezeichnet wird (Ist aber zur Zeit (08.02.06) nicht der Fall
                Dim KreuzmuffenAbstad As Single

                KreuzmuffenAbstad = (dKsAchseXA / 2 - (sizGabel.Width - GabelAchseOffset) - (2 * sizKontMutter.Width) - sizKreuzMuffe.Width / 2)
                KreuzmuffenAbstad = KreuzmuffenAbstad / 2

                'anfang der Kreis
                sizOffset.X = (sizGabel.Width - GabelAchseOffset + sizKontMutter.Width + KreuzmuffenAbstad) * s
                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)
                'Ende der Kreis
                sizOffset.X = dKsAchseXA * s - (sizGabel.Width - GabelAchseOffset + sizKontMutter.Width + KreuzmuffenAbstad) * s
                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)
            ElseIf MuffenAnzahl = 1 Then
                'Eine Muffe und eine Kreuzmuffe (Kreuzmuffe wird zur Zeit noch nicht gezeichet. 08.02.06)
                If ShowKreisscheibe Then
                    sizOffset.X = ((dKsAchseXA - fKsDurchmesser) / 4) * s
                Else
                    sizOffset.X = dKsAchseXA / 3 * s
                End If

                sizOffset.Y = 0
                DrawDetanMuffe(Muffentyp, g, c, sizOffset)
            End If
            g.Restore(egs(cgsi))
            cgsi += 1 : egs(cgsi) = g.Save()

            'Kreuzverband an der Kreisscheibe Achse C
            sizOffset.X = (c.Width / 2 + sizBoundBox.Width / 2)
            ' The transforms apply to points as rotate, then mirror, then translate. A local x
            ' that points down-right after rotation points down-left after the mirror, so this
            ' fork and nut sit at the top-right end of diagonal B, facing inward. No bar is drawn,
            ' because the bar from the other end already spans the diagonal.
            sizOffset.Y = (c.Height / 2 - sizBoundBox.Height / 2)
            g.TranslateTransform(sizOffset.X, sizOffset.Y)
            g.ScaleTransform(-1, 1)
            g.RotateTransform(KVWinkel)
            DrawDetanGabel(g, c, New PointF(0, 0), False)
            DrawDetanKontMutter(g, c, New PointF((sizGabel.Width * s - GabelAchseOffset * s), 0), False)


            g.Restore(egs(cgsi))
            cgsi += 1 : egs(cgsi) = g.Save()
            ' In the same way, the origin at the bottom-right corner with -KVWinkel and a mirror
            ' puts the fork and nut at the lower end of diagonal A, facing toward the top-left.
            sizOffset.X = (c.Width / 2 + sizBoundBox.Width / 2)
            sizOffset.Y = (c.Height / 2 + sizBoundBox.Height / 2)
            g.TranslateTransform(sizOffset.X, sizOffset.Y)
            g.ScaleTransform(-1, 1)
            g.RotateTransform(-KVWinkel)
            DrawDetanGabel(g, c, New PointF(0, 0), False)
            DrawDetanKontMutter(g, c, New PointF((sizGabel.Width * s - GabelAchseOffset * s), 0), False)

            g.Restore(egs(cgsi))
            cgsi += 1 : egs(cgsi) = g.Save()
            'Achseldreieck zeichnen.
            DrawDetanAchse(g, c)
            ' DrawDetanAchse is drawn from the caller's transform, then that state is restored
            ' straight away.
            g.Restore(egs(cgsi))

            '10.11.05. Länge des Absteckmasses soll an der tatsächlich grössten horizontalen Ausdehnung orientiert sein.
            cgsi += 1 : egs(cgsi) = g.Save()
            ' The width dimension runs DimLineOffset below the box's bottom edge. Its extension
            ' lines go from the edge down past the dimension line by DimHelpLinesOffset.
            sizOffset.X = (c.Width / 2 - sizBoundBox.Width / 2)
            sizOffset.Y = (c.Height / 2 + sizBoundBox.Height / 2)
            g.TranslateTransform(sizOffset.X, sizOffset.Y)
            DrawDetanDimLine(g, c, New PointF(0, DimLineOffset), New PointF(sizBoundBox.Width, DimLineOffset), -1, My.Resources.frmVorschau_masslinieBreite)
            g.DrawLine(p, 0, DimLineOffset + DimHelpLinesOffset, 0, 0)
            g.DrawLine(p, sizBoundBox.Width, DimLineOffset + DimHelpLinesOffset, sizBoundBox.Width, 0)

            ' After rotating by -90 degrees, local x points up the screen and local -y points
            ' left. The same call pattern therefore draws the height dimension DimLineOffset to
            ' the left of the box.
            g.RotateTransform(-90)
            DrawDetanDimLine(g, c, New PointF(0, -DimLineOffset), New PointF(sizBoundBox.Height, -DimLineOffset), -1, My.Resources.frmVorschau_masslinieHoehe)
            g.DrawLine(p, 0, -DimLineOffset - DimHelpLinesOffset, 0, 0)
            g.DrawLine(p, sizBoundBox.Height, -DimLineOffset - DimHelpLinesOffset, sizBoundBox.Height, 0)
            Dim fontWinkelBez As Font = New Font("Arial", 8)
            Dim brushSchwarz As New SolidBrush(Color.Black)
            Dim stringFormater As New StringFormat
            stringFormater.Alignment = StringAlignment.Center : stringFormater.LineAlignment = StringAlignment.Center

            '13.02.09
            'Elemente zur Winkelbezeichnung
            g.Restore(egs(cgsi))
            cgsi += 1 : egs(cgsi) = g.Save()
            ' Labels 1 and 2 are placed relative to the point (c.Width/2, c.Height/2), label 1 to
            ' the right and label 2 above. With the disc they are pushed out by the fixed 173*s
            ' plus small pixel gaps, so they stay off the disc.
            g.TranslateTransform(c.width / 2, c.Height / 2)
            ' Angle labels are drawn only in screen mode; a print pass leaves them out of this
            ' preview.
            If prevMode = enPrevGraphicsMode.screen Then
                If ShowKreisscheibe Then
                    Dim fdKreisscheibenOffset As Single = 173 * s
                    Dim fDiameterTranslate As Single = fdKreisscheibenOffset
                    g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "1", fontWinkelBez, brushSchwarz, fDiameterTranslate + 20, 0, stringFormater)
                    g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "2", fontWinkelBez, brushSchwarz, 0, -fDiameterTranslate - 15, stringFormater)
                Else
                    g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "1", fontWinkelBez, brushSchwarz, sizBoundBox.Width / 8, 0, stringFormater)
                    g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "2", fontWinkelBez, brushSchwarz, 0, -sizBoundBox.Height / 8, stringFormater)
                End If
                ' The origin moves to the bottom-left corner of the box. Labels 3 and 4 sit inside
                ' the two angles there: the angle between the bottom edge and the diagonal, which
                ' is KVWinkel, and its complement against the left edge.
                g.TranslateTransform(-sizBoundBox.Width / 2, sizBoundBox.Height / 2)
                g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "3", fontWinkelBez, brushSchwarz, sizBoundBox.Width / 6, -sizBoundBox.Height / 20, stringFormater)
                g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "4", fontWinkelBez, brushSchwarz, sizBoundBox.Width / 20, -sizBoundBox.Height / 6, stringFormater)
            End If
            fontWinkelBez.Dispose()
            brushSchwarz.Dispose()
            stringFormater.Dispose()

            ' Bar numbering is drawn last, still in the label state translated to the point
            ' (c.Width/2, c.Height/2).
            DrawDetanStabNummerierung(g, c)
        Catch ex As Exception
            ' Any drawing exception is only written to the debug output. Finally still restores
            ' the settings and the graphics state.
            System.Diagnostics.Debug.WriteLine(ex.ToString())
        Finally
            ' The print-only overrides are undone even when drawing failed.
            If prevMode = enPrevGraphicsMode.print Then
                Margin = prevMargin
                DimLineOffset = prevDimLineOffset
                DimLinesGap = prevDimLinesGap
                DimHelpLinesOffset = prevDimHelpLinesOffset


                ' The arrow cap changed for print is disposed and rebuilt from the copy made at
                ' the start, then given to both pens again.
                myArrowCap.Dispose()
                myArrowCap = New Drawing2D.AdjustableArrowCap(prevArrowCap.Width, prevArrowCap.Height, prevArrowCap.Filled)
                pDimLines.CustomStartCap = myArrowCap
                pDimLines.CustomEndCap = myArrowCap

                fontMText.Dispose()
                ' The print font created above is disposed and the screen font instance kept at
                ' the start goes back into fontMText.
                fontMText = prevFont
                bDickeLinie = bPrevFormLineWidth
            End If
            prevArrowCap.Dispose()
            ' This pops the last saved state, which returns g to the transform the caller passed
            ' in.
            g.Restore(egs(cgsi))
        End Try

    End Sub
    ''' <summary>
    ''' Draws only the axes and angle labels, offset by c.X and c.Y, using the same state stack and
    ''' print-margin handling as DrawPreview. Labels 1 and 2 are drawn only in print mode; labels 3
    ''' and 4 are drawn in both modes, set farther from the corner than in DrawPreview and in bold.
    ''' </summary>
    Public Sub DrawWinkelInfo(ByVal g As Graphics, ByVal c As Object)
        Dim egs() As GraphicsState, cgsi As Integer
        ReDim egs(50)
        cgsi = -1

        cgsi += 1
        egs(cgsi) = g.Save

        Dim prevMargin As Integer = Margin
        If prevMode = enPrevGraphicsMode.print Then
            Margin = 8
        End If

        If UpdateScale(c) = False Then Exit Sub
        KVWinkel = Math.Atan(sizKreuzverbandPreview.Height / sizKreuzverbandPreview.Width) * 180 / Math.PI
        arrWinkel(0) = 2 * KVWinkel
        arrWinkel(1) = 180 - arrWinkel(0)
        arrWinkel(2) = arrWinkel(0)
        arrWinkel(3) = arrWinkel(1)
        Try
            UpdateBoundingBox(g, c)

            'Durchmesser der Kreisscheiben Achse A
            Dim dKsAchseXA As Double = Sqrt(Pow(sizKreuzverbandPreview.Width, 2) + Pow(sizKreuzverbandPreview.Height, 2))
            Dim fKsDurchmesser As Single = 260

            g.Restore(egs(cgsi))
            cgsi += 1 : egs(cgsi) = g.Save

            ' The axes helper is drawn with the origin shifted by c.X and c.Y.
            g.TranslateTransform(c.X, c.Y)
            DrawDetanAchsen_WinkelInfo(g, c)
            Dim fontWinkelBez As Font = New Font("Arial", 8, FontStyle.Bold)
            Dim brushSchwarz As New SolidBrush(Color.Black)
            Dim stringFormater As New StringFormat
            stringFormater.Alignment = StringAlignment.Center : stringFormater.LineAlignment = StringAlignment.Center

            'Elemente zur Winkelbezeichnung
            g.Restore(egs(cgsi))
            cgsi += 1 : egs(cgsi) = g.Save
            g.TranslateTransform(c.X, c.Y)
            g.TranslateTransform(c.width / 2, c.Height / 2)
            ' The screen branch is empty, so labels 1 and 2 appear only when printing, at an
            ' eighth of the box width and height from the point (c.Width/2, c.Height/2), offset by
            ' c.X and c.Y.
            If prevMode = enPrevGraphicsMode.screen Then

            Else
                g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "1", fontWinkelBez, brushSchwarz, sizBoundBox.Width / 8, 0, stringFormater)
                g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "2", fontWinkelBez, brushSchwarz, 0, -sizBoundBox.Height / 8, stringFormater)
            End If

            ' Labels 3 and 4 sit at a quarter and a twelfth of the box size from the bottom-left
            ' corner, compared with a sixth and a twentieth in DrawPreview.
            g.TranslateTransform(-sizBoundBox.Width / 2, sizBoundBox.Height / 2)
            g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "3", fontWinkelBez, brushSchwarz, sizBoundBox.Width / 4, -sizBoundBox.Height / 12, stringFormater)
            g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & "4", fontWinkelBez, brushSchwarz, sizBoundBox.Width / 12, -sizBoundBox.Height / 4, stringFormater)
            fontWinkelBez.Dispose()
            brushSchwarz.Dispose()
            stringFormater.Dispose()
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.ToString())
        Finally
            If prevMode = enPrevGraphicsMode.print Then
                Margin = prevMargin
            End If
            g.Restore(egs(cgsi))
        End Try
    End Sub


    ''' <summary>
    ''' sizBoundBox is the preview rectangle multiplied by s. Every corner and dimension offset in
    ''' the drawing methods is based on it, so it must be refreshed after UpdateScale and before any
    ''' drawing.
    ''' </summary>
    Protected Sub UpdateBoundingBox(ByVal g As Graphics, ByVal c As Object)
        sizBoundBox.Width = sizKreuzverbandPreview.Width * s
        sizBoundBox.Height = sizKreuzverbandPreview.Height * s
        ' DetanAchse_Y is set to half of c.Height, the same vertical centre used for the disc and
        ' the angle labels.
        DetanAchse_Y = c.Height / 2
    End Sub

End Class
