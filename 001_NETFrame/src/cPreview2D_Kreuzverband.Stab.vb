' Draws a detail view of crossed rods inside their bounding box. It draws rod bodies as filled,
' outlined rectangles with cut symbols cut out of the clip, numbered circles on both diagonals,
' dimension lines with arrowheads and extension lines, and a dashed bounding rectangle with two
' diagonal lines turned by plus and minus KVWinkel. Lengths come in model units and are multiplied
' by the scale s before drawing. prevMode (and printContr when printing) chooses between screen
' and print fonts, sizes and dash lengths. The methods share the class fields gs, p, path,
' ptStart, ptEnd, arrDashPattern and LinGradBrush, so each one saves the Graphics state on entry,
' restores it on exit, and puts pen width or dash style back before returning.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports SellaVia.HDPrintPreviewDialog
Imports rennerix

Partial Public Class cPreview2D_Kreuzverband
#Region "declarations"

#End Region
#Region "Protected Methods"
    ''' <summary>
    ''' Draws one rod label centred in an ellipse above ptAnchor. On screen the centre is raised by
    ''' a full ellipse height; in print it is raised by 4 units. Worked example: text measuring 10
    ''' by 15 gives 1.3 times that, 13 by 19.5. Size holds integers, so this becomes 13 by 20, and
    ''' the width is then raised to 20, which makes a circle. Short numbers therefore always get a
    ''' round outline, never a narrow oval.
    ''' </summary>
    Protected Sub DrawDetanStabNummer(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal stabNummer As Integer)
        Dim gs As GraphicsState
        Dim sizEllipse As Size
        Dim x As PointF
        Dim offst As Integer
        Dim fontStabNummer As Font
        Dim sizStabNummer As SizeF
        Dim sText As String
        sText = ""

        ' Restore at the end returns the caller's transform and clip. The ResetTransform just
        ' before it therefore does not leak out of this method.
        gs = g.Save

        ' With an empty KdnPraegung the label is the bare number. Otherwise the trimmed prefix and
        ' a hyphen come first, so "A " and 3 give "A-3".
        If KdnPraegung = "" Then
            sText = stabNummer.ToString
        Else
            sText = KdnPraegung.Trim & "-" & stabNummer.ToString
        End If
        ' Print uses a smaller font and PrintTextSize instead of g.MeasureString. The two modes
        ' can therefore size the same text differently.
        If prevMode = enPrevGraphicsMode.print Then
            fontStabNummer = New Font("Arial", 8, FontStyle.Bold)
            sizStabNummer = cPreview2D_Einzelstabsystem.PrintTextSize(sText, fontStabNummer)
            sizEllipse = New Size(1.3 * sizStabNummer.Width, 1.3 * sizStabNummer.Height)
            If sizEllipse.Width < sizEllipse.Height Then sizEllipse.Width = sizEllipse.Height
            offst = 4
            x = New PointF(ptAnchor.X, ptAnchor.Y - offst)
        Else
            fontStabNummer = New Font("Arial", 10, FontStyle.Bold)
            sizStabNummer = g.MeasureString(sText, fontStabNummer)
            sizEllipse = New Size(1.3 * sizStabNummer.Width, 1.3 * sizStabNummer.Height)
            If sizEllipse.Width < sizEllipse.Height Then sizEllipse.Width = sizEllipse.Height
            offst = sizEllipse.Height
            x = New PointF(ptAnchor.X, ptAnchor.Y - offst)

        End If
        ' The ellipse is centred on x, using the width of the shared pen p, so a thick-line
        ' setting left in p also thickens the circle.
        g.DrawEllipse(New Pen(Color.Black, Me.p.Width), New RectangleF(x.X - sizEllipse.Width / 2, x.Y - sizEllipse.Height / 2, sizEllipse.Width, sizEllipse.Height))
        If prevMode = enPrevGraphicsMode.print Then
            ' Both branches pass the top-left corner of the text box, computed as half its size
            ' back from x, so the text is centred in the ellipse.
            Call New SellaVia.FString().Draw(sText, g, fontStabNummer, Brushes.Black, x.X - (sizStabNummer.Width / 2), x.Y - (sizStabNummer.Height) / 2)
        Else
            g.DrawString(sText, fontStabNummer, New SolidBrush(Color.Black), x.X - (sizStabNummer.Width / 2), x.Y - (sizStabNummer.Height) / 2)
        End If
        g.ResetTransform()
        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Numbers the rods along both diagonals: with a plate or a cross coupler each diagonal holds
    ''' two rods (1 and 2 on the diagonal from the top-left corner, 3 and 4 on the other), without
    ''' them one rod each (1 and 2). Each number sits in the middle of one half of its diagonal,
    ''' so the numbers of two single rods stay apart at the crossing. It starts from the
    ''' origin the angle labels of DrawPreview leave: the bottom-left corner of the bounding box
    ''' on screen, its centre in print.
    ''' </summary>
    Protected Sub DrawDetanStabNummerierung(ByVal g As Graphics, ByVal c As Object)
        Dim gsNummerierung As GraphicsState = g.Save
        ' Moves the screen origin half a box right and half a box up, so both modes then start
        ' from the box centre.
        If prevMode = enPrevGraphicsMode.screen Then g.TranslateTransform(sizBoundBox.Width / 2, -sizBoundBox.Height / 2)

        ' Diagonal length in drawing units. For example, a 300 by 400 box gives 500, which s = 0.5
        ' turns into 250.
        Dim diagonale As Single = Math.Sqrt(sizKreuzverbandPreview.Width ^ 2 + sizKreuzverbandPreview.Height ^ 2) * s
        Dim staebeJeDiagonale As Integer = 1
        If ShowKreisscheibe Or ShowKreuzmuffe Then staebeJeDiagonale = 2

        Dim stabNummer As Integer = 1
        ' The +KVWinkel diagonal is numbered first (1, or 1 and 2), then the other diagonal
        ' continues the count.
        For Each winkel As Single In New Single() {KVWinkel, -KVWinkel}
            ' Turned about the centre, x runs along the diagonal from -diagonale/2 to +diagonale/2.
            Dim gsDiagonale As GraphicsState = g.Save
            g.RotateTransform(winkel)
            For i As Integer = 0 To staebeJeDiagonale - 1
                ' The anchor is the middle of quarter i. With d = 250, two rods sit at -62.5 and
                ' +62.5. One rod sits only at -62.5, and because the two diagonals are turned in
                ' opposite directions, the two single labels land in different halves.
                DrawDetanStabNummer(g, c, New PointF(-diagonale / 2 + diagonale * (2 * i + 1) / 4, 0), stabNummer)
                stabNummer += 1
            Next
            ' Restoring after each angle keeps the second rotation from adding onto the first.
            g.Restore(gsDiagonale)
        Next
        g.Restore(gsNummerierung)
    End Sub
    ''' <summary>
    ''' Draws one rod body as a rectangle along the x axis, starting at ptAnchor.X. Up to four
    ''' cut-symbol positions are placed first, and each one's region is excluded from the clip, so
    ''' the rod fill and outline stop at those gaps. The layout depends on ShowKreisscheibe, then
    ''' ShowKreuzmuffe, then MuffenAnzahl. A slot left at X = 0 means no symbol.
    ''' </summary>
    Protected Sub DrawDetanStab(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        Dim arrPtSchnittSymbol() As PointF
        Dim StabStartpunkt As PointF
        Dim IstLaenge As Double
        Dim offset As Single
        Dim RestlichAbstand As Single
        Dim kreisscheibentyp As Single
        Dim AbstandGabel As Single
        Dim sizBlech200er As SizeF
        Dim sizBlech300er As SizeF
        Dim AbstandWinkel As Single
        Dim sizMuffeHTR As SizeF
        Dim sizVirgel As SizeF
        Dim offsetBlechVirgel As Single
        Dim OffsetMitte As Single
        Dim i As Integer
        Dim KreisScheibenRectF As RectangleF
        Dim FillBrush As System.Drawing.Brush
        gs = g.Save

        ReDim arrPtSchnittSymbol(3)
        StabStartpunkt = New PointF(0, 0)

        ' The full diagonal in model units, not yet scaled. Every position below multiplies by s
        ' separately.
        IstLaenge = Math.Sqrt(sizKreuzverbandPreview.Width ^ 2 + sizKreuzverbandPreview.Height ^ 2)
        ' The rod length is the diagonal minus two fork lengths (each reduced by GabelAchseOffset)
        ' and two nut widths. It is stored in the shared sizStab, which the gradient in
        ' DrawDetanKurzStab also reads.
        offset = IstLaenge - 2 * (sizGabel.Width - GabelAchseOffset) - 2 * sizKontMutter.Width
        sizStab.Width = CSng(offset)
        ' From here offset is reused as a fixed 260 for the spacing in the ShowKreisscheibe
        ' branches.
        offset = 260

        If ShowKreisscheibe Then

            If ShowKreisscheibe Then
                kreisscheibentyp = 346
                ' A square 346 units wide, centred at x = IstLaenge/2 scaled and y = 0, is
                ' excluded. The rod is then not painted there, however ptAnchor is placed.
                KreisScheibenRectF = New RectangleF((IstLaenge / 2 * s - kreisscheibentyp / 2 * s), (0 - kreisscheibentyp / 2 * s), kreisscheibentyp * s, kreisscheibentyp * s)
                g.ExcludeClip(New Region(KreisScheibenRectF))
            End If


            ' Four symbols are placed as two mirrored pairs. Slots 2 and 3 are slots 1 and 0
            ' reflected about IstLaenge*s/2.
            If MuffenAnzahl = 2 Or MuffenAnzahl = 1 Then
                ' Half of what is left of the half-diagonal after 130 units. For example,
                ' IstLaenge 1000 gives (500 - 130) / 2 = 185.
                RestlichAbstand = (IstLaenge / 2 - offset / 2) / 2
                offsetBlechVirgel = RestlichAbstand - sizGabel.Width + GabelAchseOffset - 2 * sizKontMutter.Width - sizMuffeOhneSegel.Width / 2
                arrPtSchnittSymbol(0).X = ptAnchor.X + offsetBlechVirgel / 2 * s
                arrPtSchnittSymbol(0).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(0))))
                arrPtSchnittSymbol(1).X = arrPtSchnittSymbol(0).X + offsetBlechVirgel * s + sizMuffeOhneSegel.Width * s + 2 * sizKontMutter.Width * s
                arrPtSchnittSymbol(1).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(1))))

                arrPtSchnittSymbol(2).X = IstLaenge * s - arrPtSchnittSymbol(1).X
                arrPtSchnittSymbol(2).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(2))))

                arrPtSchnittSymbol(3).X = IstLaenge * s - arrPtSchnittSymbol(0).X
                arrPtSchnittSymbol(3).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(3))))

            Else
                ' Two symbols sit a quarter of (IstLaenge - 260) in from each end. IstLaenge 1000
                ' gives 185, times s.
                arrPtSchnittSymbol(0).X = CSng((IstLaenge - offset) / 4 * s)
                arrPtSchnittSymbol(0).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(0))))

                arrPtSchnittSymbol(1).X = CSng(IstLaenge * s - (IstLaenge - offset) / 4 * s)
                arrPtSchnittSymbol(1).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(1))))
                ' Zero marks these slots as unused for the drawing loop below. A symbol that
                ' really computed to X = 0 would be skipped too.
                arrPtSchnittSymbol(2).X = 0
                arrPtSchnittSymbol(3).X = 0
            End If
        ElseIf ShowKreuzmuffe Then
            If MuffenAnzahl = 2 Or MuffenAnzahl = 1 Then
                ' The gap between fork, nuts, plain coupler and half the cross coupler on one half
                ' of the rod. The next line halves it, so the first symbol sits in the middle of
                ' the first half of that gap.
                AbstandGabel = CSng(IstLaenge / 2 - (sizGabel.Width - GabelAchseOffset) - 4 * sizKontMutter.Width - sizMuffeOhneSegel.Width - sizKreuzMuffe.Width / 2)
                AbstandGabel = AbstandGabel / 2
                arrPtSchnittSymbol(0).X = ptAnchor.X + AbstandGabel / 2 * s
                arrPtSchnittSymbol(0).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(0))))

                arrPtSchnittSymbol(1).X = arrPtSchnittSymbol(0).X + AbstandGabel * s + sizMuffeOhneSegel.Width * s + 2 * sizKontMutter.Width * s
                arrPtSchnittSymbol(1).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(1))))

                arrPtSchnittSymbol(2).X = IstLaenge * s - arrPtSchnittSymbol(1).X
                arrPtSchnittSymbol(2).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(2))))

                arrPtSchnittSymbol(3).X = IstLaenge * s - arrPtSchnittSymbol(0).X
                arrPtSchnittSymbol(3).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(3))))

            Else
                ' Whatever length remains after both forks, four nuts and the cross coupler is
                ' split into four. Symbol 0 sits one gap past fork and nut, and symbol 1 mirrors
                ' it from the far end.
                AbstandGabel = CSng((IstLaenge - 2 * (sizGabel.Width - GabelAchseOffset) - 4 * sizKontMutter.Width - sizKreuzMuffe.Width) / 4)
                arrPtSchnittSymbol(0).X = (sizGabel.Width - GabelAchseOffset + sizKontMutter.Width + AbstandGabel) * s
                arrPtSchnittSymbol(0).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(0))))
                arrPtSchnittSymbol(1).X = CSng((IstLaenge * s) - ((sizGabel.Width - GabelAchseOffset + sizKontMutter.Width + AbstandGabel) * s))
                arrPtSchnittSymbol(1).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(1))))
                arrPtSchnittSymbol(2).X = 0
                arrPtSchnittSymbol(3).X = 0
            End If
            'kein Kreisscheibensymbol, kein Kreuzmuffensymbol
        Else
            If MuffenAnzahl = 2 Then
                ' Measured from a third of the diagonal rather than its half, as both MuffenAnzahl
                ' branches do.
                AbstandWinkel = CSng(IstLaenge / 3 - sizMuffeOhneSegel.Width / 2 - 2 * sizKontMutter.Width - sizGabel.Width + GabelAchseOffset)
                arrPtSchnittSymbol(0).X = ptAnchor.X + AbstandWinkel / 2 * s 'Punkt am Anfang rechts neben Achstpos. aussen
                arrPtSchnittSymbol(0).Y = ptAnchor.Y

                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(0))))

                ' The middle symbol sits 100 units before the rod centre, not on it.
                arrPtSchnittSymbol(1).X = CSng(IstLaenge / 2 * s - 100 * s)
                arrPtSchnittSymbol(1).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(1))))

                arrPtSchnittSymbol(2).X = CSng(IstLaenge * s - arrPtSchnittSymbol(0).X)
                arrPtSchnittSymbol(2).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(2))))

                arrPtSchnittSymbol(3).X = 0
            ElseIf MuffenAnzahl = 1 Then
                AbstandWinkel = CSng(IstLaenge / 3 - sizMuffeOhneSegel.Width / 2 - 2 * sizKontMutter.Width - sizGabel.Width + GabelAchseOffset)
                arrPtSchnittSymbol(0).X = ptAnchor.X + AbstandWinkel / 2 * s
                arrPtSchnittSymbol(0).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(0))))

                arrPtSchnittSymbol(1).X = CSng(IstLaenge * s - arrPtSchnittSymbol(0).X)
                arrPtSchnittSymbol(1).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(1))))

                arrPtSchnittSymbol(2).X = 0
                arrPtSchnittSymbol(3).X = 0
            Else
                ' With no coupler, only one symbol is drawn, 100 units before the centre.
                arrPtSchnittSymbol(0).X = CSng(IstLaenge / 2 * s - 100 * s)
                arrPtSchnittSymbol(0).Y = ptAnchor.Y
                g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(0))))
                arrPtSchnittSymbol(1).X = 0
                arrPtSchnittSymbol(2).X = 0
                arrPtSchnittSymbol(3).X = 0
            End If
        End If

        ' path is a shared field, so it must be emptied or earlier figures would be filled again
        ' with this rod.
        path.Reset()

        ' ptAnchor is passed ByVal, so moving its Y here does not change the caller's point. It
        ' centres the rectangle vertically on y = 0.
        ptAnchor.Y = -(sizStab.Height / 2 * s)
        path.AddRectangle(New RectangleF(ptAnchor.X, ptAnchor.Y, sizStab.Width * s, sizStab.Height * s))

        If bDickeLinie Then
            p.Width = 2
        End If
        If bShadowed Then

            ' A 90 degree gradient runs from white at the top edge of the rod to ShadowedDarkColor
            ' at the bottom.
            LinGradBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizStab.Width * s, sizStab.Height * s), System.Drawing.Color.White, ShadowedDarkColor, 90.0F)

            g.FillPath(LinGradBrush, path)
        Else
            FillBrush = New SolidBrush(FillColor_Darker)
            g.FillPath(FillBrush, path)
        End If
        g.DrawPath(p, path)
        ' DrawDetanSchnittSymbol is called once more for each used slot, after the rod is filled
        ' and outlined, skipping every slot whose X is 0.
        For i = 0 To arrPtSchnittSymbol.GetLength(0) - 1

            If Not arrPtSchnittSymbol(i).X = 0 Then
                DrawDetanSchnittSymbol(g, c, arrPtSchnittSymbol(i))
            End If
        Next i
        p.Width = 0
        g.Restore(gs)

    End Sub
    ''' <summary>
    ''' Draws a fixed 60 by 30 unit stub with a single cut symbol at its right end. For example,
    ''' with s = 0.5 the symbol sits 30 drawing units right of ptAnchor.X, on y = 0.
    ''' </summary>
    Protected Sub DrawDetanKurzStab(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        Dim ptSchnittSymbol As PointF
        Dim sizKurzStab As SizeF
        gs = g.Save()

        ptSchnittSymbol = New PointF(0, 0)
        sizKurzStab = New SizeF(1, 1)
        sizKurzStab.Width = 60
        sizKurzStab.Height = 30


        ptSchnittSymbol.X = ptAnchor.X + sizKurzStab.Width * s
        ptSchnittSymbol.Y = 0
        ' The symbol's region is excluded before the fill, so the stub is interrupted at the
        ' symbol just as in DrawDetanStab.
        g.ExcludeClip(New Region(Me.DrawDetanSchnittSymbol(g, c, ptSchnittSymbol)))

        path.Reset()
        ptAnchor.Y = -((sizKurzStab.Height / 2) * s)
        path.AddRectangle(New RectangleF(ptAnchor.X, ptAnchor.Y, (sizKurzStab.Width * s), (sizKurzStab.Height * s)))

        If bDickeLinie Then
            p.Width = 2
        End If

        If bShadowed Then
            ' The gradient rectangle is sized from the shared sizStab, not from sizKurzStab. Its
            ' bands therefore follow whatever rod DrawDetanStab last measured.
            LinGradBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizStab.Width * s, sizStab.Height * s), System.Drawing.Color.White, ShadowedDarkColor, 90.0F)
            g.FillPath(LinGradBrush, path)
        Else

            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If

        g.DrawPath(p, path)

        DrawDetanSchnittSymbol(g, c, ptSchnittSymbol)
        p.Width = 0
        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Draws a dimension line from ptStart to ptEnd with its text centred at the midpoint. The line
    ''' is broken around the text, and it gets arrowheads and extension lines. The label and
    ''' extension lines use only ptStart.Y, so they fit a horizontal line where ptEnd.Y equals
    ''' ptStart.Y. BegrLinieModus 0 draws the start extension line, 1 the end one and 2 both; any
    ''' other value draws none.
    ''' </summary>
    Protected Sub DrawDetanDimLine(ByVal g As Graphics, ByVal c As Object, ByVal ptStart As PointF, ByVal ptEnd As PointF, ByVal BegrLinieModus As Integer, ByVal text As String)
        Dim offset As Single
        Dim g_WinkelMass As PointF
        Dim g_DimHelpLine1End As PointF
        Dim g_DimHelpLine2Start As PointF
        Dim g_DimHelpLine2End As PointF
        Dim g_DimHelpLine1Start As PointF
        Dim sizStrg As SizeF
        Dim iEinMM As Integer
        Dim b1 As Rectangle

        gs = g.Save()

        p.Width = 0
        strMText = text
        ' The screen measurement is kept for the gap rectangle below. In print it is replaced by
        ' PrintTextSize, so the gap matches the printed text.
        sizStrg = g.MeasureString(strMText, fontMText)
        If prevMode = enPrevGraphicsMode.print Then
            sizStrg = cPreview2D_Einzelstabsystem.PrintTextSize(strMText, fontMText)
            Call New SellaVia.FString().Draw(strMText, g, fontMText, Brushes.Black, ptStart.X + ((ptEnd.X - ptStart.X) / 2) - sizStrg.Width / 2, ptStart.Y - sizStrg.Height / 2)
        Else
            ' On screen the text goes to the midpoint through the string format f, not to a
            ' computed top-left corner as in print.
            g.DrawString(strMText, fontMText, New SolidBrush(Color.Black), ptStart.X + ((ptEnd.X - ptStart.X) / 2), ptStart.Y, f)
        End If

        g_DimHelpLine1Start = New PointF(ptStart.X + DimHelpLinesOffset, ptStart.Y)
        g_DimHelpLine2Start = New PointF(ptEnd.X - DimHelpLinesOffset, ptEnd.Y)
        ' The gap is the text box centred on the midpoint. Option Strict Off lets the Single
        ' values narrow to the integer Rectangle.
        b1 = New Rectangle(ptStart.X + ((ptEnd.X - ptStart.X) / 2) - (sizStrg.Width / 2), _
                       ptStart.Y - (sizStrg.Height / 2), _
                       sizStrg.Width, _
                       sizStrg.Height)



        g.ExcludeClip(b1)
        iEinMM = CInt(printRes / 25.4)
        If prevMode = enPrevGraphicsMode.screen Then
            ' The start arrow points towards -x and the mirrored end arrow towards +x, so with
            ' ptStart left of ptEnd both point outward. Screen arrows are 7 units and print arrows
            ' 2.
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


        ' Flat caps keep the line from overshooting the arrow tips (each cap on its own: Mono's
        ' SetLineCap keeps custom caps).
        Me.pDimLines.StartCap = LineCap.Flat : Me.pDimLines.EndCap = LineCap.Flat

        g.DrawLine(Me.pDimLines, ptStart, ptEnd)

        ' Leaves pDimLines with flat line and dash caps for anyone who uses it afterwards.
        Me.pDimLines.SetLineCap(LineCap.Flat, LineCap.Flat, _
                                       DashCap.Flat)
        g.ResetClip()
        g_WinkelMass = New PointF(0, 0)

        g_DimHelpLine1End = New PointF(0, 0)
        ' Each extension line runs from 10 scaled units above DetanAchse_Y down to
        ' DimHelpLinesOffset below the dimension line, at the x of its end point.
        Select Case BegrLinieModus
            Case 0
                g_WinkelMass.X = ptStart.X
                g_WinkelMass.Y = DetanAchse_Y - 10 * s
                g_DimHelpLine1End.X = ptStart.X
                g_DimHelpLine1End.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, g_WinkelMass, g_DimHelpLine1End)

            Case 1
                g_WinkelMass.X = ptEnd.X
                g_WinkelMass.Y = DetanAchse_Y - 10 * s
                g_DimHelpLine2End.X = ptEnd.X
                g_DimHelpLine2End.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, g_WinkelMass, g_DimHelpLine2End)

            Case 2
                g_WinkelMass.X = ptStart.X
                g_WinkelMass.Y = DetanAchse_Y - 10 * s
                g_DimHelpLine1End.X = ptStart.X
                g_DimHelpLine1End.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, g_WinkelMass, g_DimHelpLine1End)
                g_WinkelMass.X = ptEnd.X
                g_WinkelMass.Y = DetanAchse_Y - 10 * s
                g_DimHelpLine2End.X = ptEnd.X
                g_DimHelpLine2End.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, g_WinkelMass, g_DimHelpLine2End)
        End Select
        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Fills a triangle whose tip is at ptAnchor and whose base is arrowHeight away. Unmirrored,
    ''' the base lies towards +x, so the arrow points to -x; mirrored is the reverse. arrowstyle is
    ''' fixed at 0 here, so the filled form is the one drawn.
    ''' </summary>
    Protected Sub DrawArrowCap(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF, ByVal arrowWidth As Single, ByVal arrowHeight As Single, ByVal mirror As Boolean)

        Dim arrowstyle As Integer = 0
        Dim arrowPen As New Pen(Color.Black, 0)
        Dim gs As GraphicsState
        Dim ptZ2 As New PointF(0, 0)
        Dim ptZ1 As New PointF(0, 0)
        Dim pathArrow As New System.Drawing.Drawing2D.GraphicsPath


        gs = g.Save

        If arrowstyle = 0 Then

            If Not mirror Then
                ptZ1.X = ptAnchor.X
                ptZ1.Y = ptAnchor.Y
                ' Worked example: anchor (100, 50), width and height 7, unmirrored. The path runs
                ' from (100, 50) to (107, 46.5) and on to (107, 53.5). FillPath closes the open
                ' figure back to the tip.
                ptZ2.X = ptZ1.X + arrowHeight
                ptZ2.Y = ptZ1.Y - (arrowWidth / 2)
                pathArrow.AddLine(ptZ1, ptZ2)
                ptZ1.X = ptZ2.X
                ptZ1.Y = ptZ2.Y
                ptZ2.X = ptZ1.X
                ptZ2.Y = ptZ1.Y + arrowWidth
                pathArrow.AddLine(ptZ1, ptZ2)
                path.CloseFigure()
                g.FillPath(New SolidBrush(Color.Black), pathArrow)
            Else
                ptZ1.X = ptAnchor.X
                ptZ1.Y = ptAnchor.Y
                ptZ2.X = ptZ1.X - arrowHeight
                ptZ2.Y = ptZ1.Y + arrowWidth / 2
                pathArrow.AddLine(ptZ1, ptZ2)
                ptZ1.X = ptZ2.X
                ptZ1.Y = ptZ2.Y
                ptZ2.X = ptZ1.X
                ptZ2.Y = ptZ1.Y - arrowWidth
                pathArrow.AddLine(ptZ1, ptZ2)
                path.CloseFigure()

                g.FillPath(New SolidBrush(Color.Black), pathArrow)
            End If

        ElseIf arrowstyle = 1 Then
            If Not mirror Then
                ptZ1.X = ptAnchor.X
                ptZ1.Y = ptAnchor.Y
                ptZ2.X = ptZ1.X + arrowHeight
                ptZ2.Y = ptZ1.Y - arrowWidth / 2
                g.DrawLine(arrowPen, ptZ1, ptZ2)
                ptZ1.X = ptAnchor.X
                ptZ1.Y = ptAnchor.Y
                ptZ2.X = ptZ1.X + arrowHeight
                ptZ2.Y = ptZ1.Y + arrowWidth / 2
                g.DrawLine(arrowPen, ptZ1, ptZ2)
            Else
                ptZ1.X = ptAnchor.X
                ptZ1.Y = ptAnchor.Y
                ptZ2.X = ptZ1.X - arrowHeight
                ptZ2.Y = ptZ1.Y - arrowWidth / 2
                g.DrawLine(arrowPen, ptZ1, ptZ2)
                ptZ1.X = ptAnchor.X
                ptZ1.Y = ptAnchor.Y
                ptZ2.X = ptZ1.X - arrowHeight
                ptZ2.Y = ptZ1.Y + arrowWidth / 2
                g.DrawLine(arrowPen, ptZ1, ptZ2)
            End If
        End If

        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Draws a dashed bounding rectangle centred in c, whose Width and Height are read late-bound
    ''' because c is an Object. It then draws two dash-dot lines along the diagonals: one from the
    ''' top-left corner turned by KVWinkel, one from the bottom-left corner turned by -KVWinkel.
    ''' Each line extends past the diagonal by GabelAchseOffset plus 15 units, scaled, at both ends.
    ''' </summary>
    Protected Sub DrawDetanAchse(ByVal g As Graphics, ByVal c As Object)
        Dim iEinMm As Integer
        Dim rectBereich As PointF
        Dim offset As Double
        gs = g.Save

        p.Width = 0
        ' Print dots per millimetre, taking printRes as dots per inch. For example, 600 gives
        ' 23.6, which CInt rounds to 24, so the printed dashes become 96 and 48.
        iEinMm = CInt(printRes / 25.4)

        rectBereich = New PointF(0, 0)

        rectBereich.X = c.Width / 2 - (sizBoundBox.Width / 2)
        rectBereich.Y = c.Height / 2 - (sizBoundBox.Height / 2)
        offset = Math.Sqrt(sizKreuzverbandPreview.Width ^ 2 + sizKreuzverbandPreview.Height ^ 2)

        If prevMode = enPrevGraphicsMode.screen Then
            arrDashPattern(0) = 16
            arrDashPattern(1) = 8
            arrDashPattern(2) = 16
            arrDashPattern(3) = 8
        Else
            If printContr = enPrintControllerType.PagePreview Then
                arrDashPattern(0) = 4
                arrDashPattern(1) = 2
                arrDashPattern(2) = 4
                arrDashPattern(3) = 2
            Else
                arrDashPattern(0) = 4 * iEinMm
                arrDashPattern(1) = 2 * iEinMm
                arrDashPattern(2) = 4 * iEinMm
                arrDashPattern(3) = 2 * iEinMm
            End If
        End If

        p.DashPattern = arrDashPattern 'Strichmuster zuweisen

        g.DrawRectangle(p, rectBereich.X, rectBereich.Y, sizBoundBox.Width, sizBoundBox.Height)

        p.DashStyle = Drawing.Drawing2D.DashStyle.Solid

        Dim linelengthDimHelp As Single
        linelengthDimHelp = 15 * s

        If prevMode = enPrevGraphicsMode.screen Then
            arrDashPattern(0) = 16
            arrDashPattern(1) = 3
            arrDashPattern(2) = 1
            arrDashPattern(3) = 3
        Else
            If printContr = enPrintControllerType.PagePreview Then
                arrDashPattern(0) = 3
                arrDashPattern(1) = 1
                arrDashPattern(2) = 0.5
                arrDashPattern(3) = 1
            Else
                arrDashPattern(0) = 3 * iEinMm
                arrDashPattern(1) = 1 * iEinMm
                arrDashPattern(2) = 0.5 * iEinMm
                arrDashPattern(3) = 1 * iEinMm
            End If
        End If

        p.DashPattern = arrDashPattern

        g.TranslateTransform(rectBereich.X, rectBereich.Y) 'Koordinatenursprung auf Posi A(backward) verschieben
        g.RotateTransform(Me.KVWinkel) 'Koordinatensystem drehen
        ' ptStart and ptEnd are shared fields, so their values after this call are the end points
        ' of the last diagonal drawn.
        ptStart.X = (-GabelAchseOffset * s) - linelengthDimHelp
        ptStart.Y = 0
        ptEnd.X = (offset * s) + GabelAchseOffset * s + linelengthDimHelp
        ptEnd.Y = 0

        g.DrawLine(p, ptStart, ptEnd)
        ' Restoring and saving again makes the second diagonal start from the untransformed state,
        ' not from the first rotation.
        g.Restore(gs)
        gs = g.Save

        rectBereich.X = c.Width / 2 - sizBoundBox.Width / 2
        rectBereich.Y = c.Height / 2 + sizBoundBox.Height / 2

        g.TranslateTransform(rectBereich.X, rectBereich.Y) 'Koordinatenursprung auf Posi A(backward) verschieben

        g.RotateTransform(-KVWinkel) 'Koordinatensystem drehen
        ptStart.X = (-GabelAchseOffset * s) - linelengthDimHelp
        ptStart.Y = 0
        ptEnd.X = (offset * s) + GabelAchseOffset * s + linelengthDimHelp
        ptEnd.Y = 0

        g.DrawLine(p, ptStart, ptEnd)

        ' Leaves the shared pen solid for the methods drawn after this one.
        p.DashStyle = Drawing.Drawing2D.DashStyle.Solid
        g.Restore(gs)

    End Sub
    ''' <summary>
    ''' Draws the same dashed rectangle and the same two diagonals as DrawDetanAchse. Here no second
    ''' dash pattern follows the switch to Solid, so the diagonals come out as solid lines, not
    ''' dash-dot.
    ''' </summary>
    Protected Sub DrawDetanAchsen_WinkelInfo(ByVal g As Graphics, ByVal c As Object)
        Dim yoffset As Single
        Dim rectBereich As PointF
        Dim iEinMm As Integer
        Dim offset As Double
        gs = g.Save

        p.Width = 0
        iEinMm = CInt(printRes / 25.4)

        rectBereich = New PointF(0, 0)


        rectBereich.X = c.Width / 2 - sizBoundBox.Width / 2
        rectBereich.Y = c.Height / 2 - sizBoundBox.Height / 2
        offset = Math.Sqrt(sizKreuzverbandPreview.Width ^ 2 + sizKreuzverbandPreview.Height ^ 2)

        If prevMode = enPrevGraphicsMode.screen Then
            arrDashPattern(0) = 16
            arrDashPattern(1) = 8
            arrDashPattern(2) = 16
            arrDashPattern(3) = 8
        Else
            If printContr = enPrintControllerType.PagePreview Then
                arrDashPattern(0) = 4
                arrDashPattern(1) = 2
                arrDashPattern(2) = 4
                arrDashPattern(3) = 2
            Else
                arrDashPattern(0) = 4 * iEinMm
                arrDashPattern(1) = 2 * iEinMm
                arrDashPattern(2) = 4 * iEinMm
                arrDashPattern(3) = 2 * iEinMm
            End If
        End If

        p.DashPattern = arrDashPattern 'Strichmuster zuweisen

        g.DrawRectangle(p, rectBereich.X, rectBereich.Y, sizBoundBox.Width, sizBoundBox.Height)

        p.DashStyle = Drawing.Drawing2D.DashStyle.Solid

        Dim linelengthDimHelp As Single
        linelengthDimHelp = 15 * s

        g.TranslateTransform(rectBereich.X, rectBereich.Y) 'Koordinatenursprung auf Posi A(backward) verschieben

        g.RotateTransform(Me.KVWinkel) 'Koordinatensystem drehen
        ptStart.X = (-GabelAchseOffset * s) - linelengthDimHelp
        ptStart.Y = 0
        ptEnd.X = (offset * s) + GabelAchseOffset * s + linelengthDimHelp
        ptEnd.Y = 0

        g.DrawLine(p, ptStart, ptEnd)
        ' The pattern is restored and saved again, so the -KVWinkel line is turned from the
        ' bottom-left corner alone.
        g.Restore(gs)
        gs = g.Save
        rectBereich.X = c.Width / 2 - sizBoundBox.Width / 2
        rectBereich.Y = c.Height / 2 + sizBoundBox.Height / 2
        g.TranslateTransform(rectBereich.X, rectBereich.Y) 'Koordinatenursprung auf Posi A(backward) verschieben

        g.RotateTransform(-KVWinkel) 'Koordinatensystem drehen
        ptStart.X = (-GabelAchseOffset * s) - linelengthDimHelp
        ptStart.Y = 0
        ptEnd.X = (offset * s) + GabelAchseOffset * s + linelengthDimHelp
        ptEnd.Y = 0

        g.DrawLine(p, ptStart, ptEnd)

        p.DashStyle = Drawing.Drawing2D.DashStyle.Solid
        g.Restore(gs)

    End Sub

#End Region

End Class
