''' <summary>
''' Renders a scaled 2D preview of a fork piece with its counter nut onto a GDI+ Graphics, for the
''' screen or a print page, along with rods, sleeves, sail plates, a circular disc, cut symbols and
''' dimension lines. DrawPreview is the entry point. It swaps in print settings when prevMode is
''' print, then calls UpdateScale to derive the scale s from the late-bound target c, which needs
''' only Width and Height. It then calls UpdateBoundingBox to size the part and put the axis at half
''' of c.Height, translates to the bolt centre, draws fork and nut, then the dashed axes, and
''' finally writes the screen settings back. Every part is given in fixed model units multiplied by
''' s, so s must be set before any Draw method runs. The Draw methods share the pen p, the path, the
''' saved state gs and the scratch points ptStart and ptEnd, so they run one after another on one
''' Graphics, and each one that widens p sets it back to width 0 before returning.
''' </summary>
Public Class cPreview2D_Gabelstueck
#Region "Interface for controls"
    ''' <summary>
    ''' Access to the preview class for controlling the preview from outside.
    ''' </summary>
    Public arrClassStrings(3) As String

    ''' <summary>
    ''' Selects the screen or print branch in UpdateScale, DrawPreview and DrawTalvarenAchse; print
    ''' mode enlarges the dimension settings for one DrawPreview call and lets the scale fall below
    ''' 1.
    ''' </summary>
    Public prevMode As enPrevGraphicsMode = enPrevGraphicsMode.screen
    ''' <summary>
    ''' Read as dots per inch: DrawTalvarenAchse divides it by 25.4 to scale the axis dash pattern
    ''' for real printing.
    ''' </summary>
    Public printRes As Integer = 300            ' ... the printer resolution, import this from a PrinterSettings object. 
    ''' <summary>
    ''' Read only by DrawTalvarenAchse in print mode: PagePreview keeps the small fixed dash
    ''' lengths, any other controller multiplies the pattern by printRes / 25.4.
    ''' </summary>
    Public printContr As enPrintControllerType = enPrintControllerType.PagePreview
                                                ' ... the printer controller type for the DocumentObject with which the object is printed
    Public Margin As Integer = 100              ' ... the border to any other object in the drawing/print
#End Region

#Region "Global variables"
    ''' <summary>
    ''' p is shared and changed in place by the Draw methods (Width, DashPattern, Color), so a
    ''' method that dashes it sets DashStyle back to Solid afterwards. Width 0 gives GDI+'s
    ''' one-pixel line; bDickeLinie raises it to 2 for outlines.
    ''' </summary>
    Protected p As New Pen(Color.Black), pHelp As New Pen(Color.LightGray) ' ... the pens for drawing the gabelstueck
    ''' <summary>
    ''' Dimension-line pen; New gives it the shared arrow cap at both ends, and DrawPreview attaches
    ''' larger caps while printing. DrawTalvarenDimLine switches its caps to Custom only for the one
    ''' line it draws.
    ''' </summary>
    Protected pDimLines As New Pen(Color.FromArgb(0, 0, 0)) ' ... the pen for drawing the dimension lines
    ''' <summary>
    ''' Drawing units per model unit, written by UpdateScale. Every geometry size below is in model
    ''' units and is multiplied by s at draw time, so a part 160 units wide appears 320 wide at s =
    ''' 2.
    ''' </summary>
    Protected s As Single                                   ' ... display scale for the drawing
#End Region

    ' Talvaren Gabelstück dimensions 
    Private sizGabel As New SizeF(160, 75)          ' Groesse der Gabellaschen
    ''' <summary>
    ''' Distance from the left end of the fork's rounded lug to the bolt centre. DrawTalvarenGabel
    ''' takes its anchor as the bolt centre and steps left by this amount to reach the outline's
    ''' corner; New trims it twice from the rod length.
    ''' </summary>
    Private GabelAchseOffset As Integer = 43        ' Offset = Radius des Schmierlochs 
    ''' <summary>
    ''' Width 64 joins the fork width in the scale and bounding box; height 46.5 sets the nut's left
    ''' face and the flat neck of the fork, both running from −23.25 to +23.25 around the axis.
    ''' </summary>
    Private sizKontMutter As New SizeF(64, 46.5)    ' size of the Talvaren geometry
    Private sizKurzStab As New SizeF(60, 30)        ' size of the Talvaren geometry
    ''' <summary>
    ''' The width 900 is replaced in New by systemLaenge minus twice GabelAchseOffset, 2594 − 86 =
    ''' 2508; the height 30 is the rod thickness and the base of the cut-symbol heights.
    ''' </summary>
    Private sizStab As New SizeF(900, 30)           ' size of the Talvaren geometry (900)
    Private sizRohr As New SizeF(620, 100)          ' size of the Talvaren geometry
    Private sizKreischeibe As New SizeF(346, 346)   ' size of the Talvaren geometry
    ''' <summary>
    ''' Width 120 sets the sleeve outline in DrawTalvarenMuffe; width and height also size the
    ''' gradient box of the sleeve and sail fills.
    ''' </summary>
    Private sizMuffeOhneSegel As New SizeF(120, 54) ' size of the Talvaren geometry
    Private sizMuffeMitSegel As New SizeF(120, 98)  ' size of the Talvaren geometry
    Private sizSegel As New SizeF(70, 45)           ' size of the Talvaren geometry

    ' the Talvaren Geometry
    Public GabelMode As Integer = 0             ' the mode of the gabelstueck = MuffeOhneSegel, MuffeMitSegel, Kreisscheibe
    ''' <summary>
    ''' Selects the layout in DrawTalvarenStab and UpdateSchnittSymbolAnchor; only 0 to 3 have
    ''' cases, and any other value places no cut symbol.
    ''' </summary>
    Public MuffenAnzahl As Integer = 0          ' the number of "muffen"
    Public arrMuffenSegel() As Boolean = New Boolean(2) {} ' the field with muffen having a Segel
    ''' <summary>
    ''' With 0 sleeves, and with 2 in DrawTalvarenStab, this switches to the disc layout, which
    ''' keeps the middle of the rod clear and moves the cut symbols outward.
    ''' </summary>
    Public MitKreisscheibe As Boolean = False   ' the status of the kreisscheibe
    ''' <summary>
    ''' Angular steps in degrees, eight slots. The disc drawing rotates by each of the first
    ''' WinkelAnzahl entries in turn, so the values add up: {90, 90, 90, 90} puts rods a quarter
    ''' turn apart. WinkelAnzahl must stay at or below 8, the array's length.
    ''' </summary>
    Public arrWinkel() As Single = New Single(7) {}            ' the different Winkel
    ''' <summary>
    ''' Loop count for every angle loop in DrawTalvarenKreisscheibe_Full; at 0 no rod holes,
    ''' segments, forks or labels are drawn.
    ''' </summary>
    Public WinkelAnzahl As Integer              ' the number of different Winkel
    ''' <summary>
    ''' When set, the disc is first turned back by half of arrWinkel(0), so the first segment is
    ''' centred on the horizontal instead of starting at it.
    ''' </summary>
    Public bKSDrehen As Boolean                 ' die KS wird gezeigt, Drehung aller 90°
    ''' <summary>
    ''' Parallel to arrWinkel: a True entry fills that angle's pie segment yellow in
    ''' DrawTalvarenKreisscheibe_Full.
    ''' </summary>
    Public arrTeilWinkelHasFocus() As Boolean = New Boolean(7) {} ' zu jedem arrWinkel wird der FocusState gespeichert
    Private _bShowGabel As Boolean              ' shall the gabel be shown ?

    ''' <summary>
    ''' Bolt-to-bolt distance in model units; DrawTalvarenStab places cut symbols at fractions of
    ''' it, measured from the left bolt at Margin + GabelAchseOffset·s.
    ''' </summary>
    Private systemLaenge As Single = 2594              ' distance between the gabellaschen
    ''' <summary>
    ''' Besides storing the flag, the setter changes Margin, so setting it before UpdateScale alters
    ''' the fitted scale. DrawTalvarenKreisscheibe_Full reads it to choose between forks around the
    ''' disc and plain dashed spokes.
    ''' </summary>
    Property ShowGabel() As Boolean
        Get
            Return _bShowGabel
        End Get
        Set(value As Boolean)
            _bShowGabel = value
            If value Then
                ' A shown fork gets a smaller border than the bare disc. The value feeds
                ' UpdateScale and the center-line lengths in DrawTalvarenKreisscheibe_Full.
                Margin = 5
            Else
                Margin = 20
            End If
        End Set
    End Property

    ''' <summary>
    ''' Scaled size of fork plus nut, (160 + 64)·s by 75·s, set in UpdateBoundingBox; it centres the
    ''' part horizontally in c and sets how far the axes reach.
    ''' </summary>
    Public sizBoundBox As SizeF                 ' the boundraies of the total bearing
    ''' <summary>
    ''' Y of the horizontal axis in untranslated canvas coordinates, half of c.Height; the methods
    ''' that read it (rod, sleeve nuts, dimension lines) expect no vertical translation on the
    ''' Graphics.
    ''' </summary>
    Private TalvarenAchse_Y As Single             ' the vertical height of the talvaren axes
    ''' <summary>
    ''' Field initializers run before TalvarenAchse_Y is ever set, so all four anchors start at Y =
    ''' 0, and UpdateBoundingBox does not update them later. Four entries cover the four cut symbols
    ''' of the largest case.
    ''' </summary>
    Private arrSchnittSymbolAnchor() As PointF = {New PointF(0, TalvarenAchse_Y), New PointF(0, TalvarenAchse_Y), New PointF(0, TalvarenAchse_Y), New PointF(0, TalvarenAchse_Y)}              ' the anchor point for the cut symbol (4: = maximum)
    ''' <summary>
    ''' Shared four-entry dash buffer (dash, gap, dot, gap); each method that dashes p refills all
    ''' four entries before assigning it to p.DashPattern.
    ''' </summary>
    Private arrDashPattern(3) As Single         ' der geforderte Dash - Pattern, Winkel und Muffen anzahl is vorgegeben und muss immer gezeigt werden.
    ''' <summary>
    ''' Shared saved state. A Draw method that calls another one restores gs before the call or
    ''' keeps its own local state, because the callee overwrites this field.
    ''' </summary>
    Private gs As Drawing2D.GraphicsState
    ''' <summary>
    ''' Scratch points reused by the outline builders; each outline is a chain in which the previous
    ''' end becomes the next start.
    ''' </summary>
    Private ptStart As New PointF(0, 0)
    Private ptEnd As New PointF(0, 0)
    ''' <summary>
    ''' Shared path, reset at the start of each outline. DrawTalvarenSchnittSymbol and its _Basic
    ''' variant return this same object, so callers turn it into a Region at once, before the next
    ''' call resets it.
    ''' </summary>
    Private path As New Drawing2D.GraphicsPath
    Private FillColor_Brighter As Color = Color.FromArgb(215, 215, 215), _
        FillColor_Darker As Color = Color.FromArgb(200, 200, 200), _
        ShadowedDarkColor As Color = Color.FromArgb(115, 115, 115), _
        BolzenColor As Color = Color.FromArgb(165, 165, 165)
    ''' <summary>
    ''' Shadowed fills replace this brush with a gradient sized to the part at 90°, white at the top
    ''' to the dark shade at the bottom; the full disc swaps the two colours.
    ''' </summary>
    Private LinGradBrush As New Drawing2D.LinearGradientBrush(New RectangleF(0, 0, 1, 1), Color.White, ShadowedDarkColor, 90.0F)
    ''' <summary>
    ''' 120 on screen; DrawPreview raises it to 500 for a print pass and puts it back afterwards.
    ''' </summary>
    Private DimLineOffset As Integer = 120 ' the absolute offset of a dim line to the object
    ''' <summary>
    ''' In DrawTalvarenDimLine, how far the extension lines reach past the dimension line's Y; 4 on
    ''' screen, 1 while printing.
    ''' </summary>
    Private DimHelpLinesOffset As Integer = 4   ' the offset of the help dim lines
    ''' <summary>
    ''' f centres text on the given point both ways (set in New); strMText holds the last
    ''' measurement text drawn.
    ''' </summary>
    Private f As New StringFormat(), strMText As String = "" ' helper variables for handling strings in the drawings
    Private fontMText As New Font("Arial", 10, FontStyle.Regular) ' the desired font for measurement texts
    ''' <summary>
    ''' Filled 4 × 4 arrow used as both caps of pDimLines; DrawPreview enlarges it to 8 × 8 for
    ''' printing and replaces it with a fresh cap afterwards.
    ''' </summary>
    Private myArrowCap As New Drawing2D.AdjustableArrowCap(4, 4, True) ' SellaVia.Drawing2D.myAdjustableArrowCap - for the dimensioning
    Private DimLinesGap As Integer = 50   ' the offset of the dim line to the detani
   
    ''' <summary>
    ''' When True, the outline methods set p to width 2 before stroking; DrawPreview clears it
    ''' during a print pass and restores it.
    ''' </summary>
    Public bDickeLinie As Boolean = False       ' sal die Linien dicker gezeichnet werden ? wird beim drucken aktiviert.
    ''' <summary>
    ''' Chooses gradient fills through LinGradBrush instead of the flat fill colours.
    ''' </summary>
    Public bShadowed As Boolean = False         ' sall geschattet werden
    Public bAntiAliasing As Boolean = False


    ''' <summary>
    ''' Derives the rod length from systemLaenge and sets up the shared StringFormat and dimension
    ''' pen, so these hold before any drawing.
    ''' </summary>
    Public Sub New()
        systemLaenge = 2594
        ' 2594 − 2·43 = 2508: in DrawTalvarenStab the rod starts 86·s right of Margin and ends at
        ' Margin + 2594·s.
        sizStab.Width = systemLaenge - (GabelAchseOffset * 2)
        f.Alignment = StringAlignment.Center
        f.LineAlignment = StringAlignment.Center
        pDimLines.CustomStartCap = myArrowCap
        pDimLines.CustomEndCap = myArrowCap
    End Sub
    ''' <summary>
    ''' Fits fork plus nut, 224 × 75 model units, into c minus Margin on every side, and returns
    ''' False when nothing can be drawn. If the free area is relatively taller than 75/224 ≈ 0.335,
    ''' width limits and s = free width / 224; otherwise s = free height / 75. Example: c 600 × 200
    ''' with Margin 20 leaves 560 × 160; 160/560 ≈ 0.286 is smaller, so s = 160/75 ≈ 2.13, and
    ''' 224·2.13 ≈ 478 fits into 560.
    ''' </summary>
    Protected Function UpdateScale(ByVal c As Object) As Boolean 'e.Cliprectangle in place of c
        'updates the scale depending on the available space
        Dim minScale As Single = 1.0
        Dim maxScale As Single = 100.0

        If prevMode = enPrevGraphicsMode.screen Then
            ' Both free extents must be positive before a ratio is taken.
            If (c.Height - (Margin * 2) > 0 And c.Width - (Margin * 2) > 0) Then
                If (c.Height - (Margin * 2)) / (c.Width - (Margin * 2)) > (sizGabel.Height / (sizGabel.Width + sizKontMutter.Width)) Then
                    s = (c.Width - (Margin * 2)) / ((sizGabel.Width + sizKontMutter.Width))
                Else
                    s = (c.Height - (Margin * 2)) / sizGabel.Height
                End If
                ' Only the screen path clamps the scale at 1 from below, so a very small control
                ' still gets a drawing at scale 1.
                If s < minScale Then s = minScale
                Return True
            Else
                ' The margins take the whole area: below 40 units of height nothing is drawn,
                ' otherwise the scale falls back to its minimum.
                If c.Height < 40 Then
                    Return False
                Else
                    s = minScale
                    Return True
                End If
            End If
        Else ' For printing

            If (c.Height - (Margin * 2) > 0 And c.Width - (Margin * 2) > 0) Then
                ' Same fit as on screen but without the lower clamp, so print scales below 1 are
                ' kept.
                If (c.Height - (Margin * 2)) / (c.Width - (Margin * 2)) > (sizGabel.Height / (sizGabel.Width + sizKontMutter.Width)) Then
                    s = (c.Width - (Margin * 2)) / (sizGabel.Width + sizKontMutter.Width)
                Else
                    s = (c.Height - (Margin * 2)) / sizGabel.Height
                End If
                Return True
            Else
                If c.Height < 40 Then
                    Return False
                Else
                    ' Print fallback scale when the margins leave no room.
                    s = 0.35
                    Return True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Draws one preview pass. Print-only sizes are pushed into the shared fields, the part is
    ''' drawn around the bolt centre, and the saved values are written back, so a screen repaint
    ''' after printing sees the screen settings again. Nothing is drawn when UpdateScale returns
    ''' False.
    ''' </summary>
    Public Sub DrawPreview(ByVal g As Graphics, ByVal c As Object)
        ' keep the screen settings, they are changed for printing and restored afterwards
        Dim oldDimLineOffset As Integer = DimLineOffset
        Dim oldDimLinesGap As Integer = DimLinesGap
        Dim oldDimHelpLinesOffset As Integer = DimHelpLinesOffset
        ' A copy, because myArrowCap itself is changed below for printing.
        Dim oldArrowCap As New Drawing2D.AdjustableArrowCap(myArrowCap.Width, myArrowCap.Height, True)
        Dim oldFont As New Font(fontMText.FontFamily.Name, fontMText.Size, fontMText.Style)
        Dim oldDickeLinie As Boolean = bDickeLinie

        ' Print pass: longer dimension offsets, bigger filled arrows and thin outlines.
        If prevMode = enPrevGraphicsMode.print Then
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

        Dim ptAnchor As New PointF(0, 0)
        Try
            If UpdateScale(c) Then
                ' Must run after UpdateScale, which sets s, and before the anchor below, which reads
                ' sizBoundBox and TalvarenAchse_Y.
                UpdateBoundingBox(g, c)
                ' The left edge of the centred bounding box plus GabelAchseOffset·s is the bolt
                ' centre. Example: c.Width 600, box 478 wide, s ≈ 2.13: 300 − 239 + 91.7 ≈ 152.7.
                ' DrawTalvarenAchse computes the same X for its vertical axis.
                ptAnchor.X = c.Width / 2 - sizBoundBox.Width / 2 + GabelAchseOffset * s
                ptAnchor.Y = TalvarenAchse_Y
                Dim gsPreview As Drawing2D.GraphicsState = g.Save()
                ' After this translation the bolt centre on the axis is the origin, which
                ' DrawTalvarenGabel needs because it puts the bolt at y = 0.
                g.TranslateTransform(ptAnchor.X, ptAnchor.Y)
                DrawTalvarenGabel(g, c, New PointF(0, 0), False)
                ' The fork outline ends 160 − 43 = 117 units right of the bolt, so the nut starts
                ' exactly there.
                DrawTalvarenKontMutter(g, c, New PointF(sizGabel.Width * s - GabelAchseOffset * s, 0), False)
                ' The axes are drawn in untranslated coordinates because DrawTalvarenAchse
                ' measures from c itself.
                g.Restore(gsPreview)
                DrawTalvarenAchse(g, c, New PointF(0, 0))
            End If

            ' Write back the screen values saved above; the arrow cap is rebuilt from the copy and
            ' attached to the dimension pen again.
            If prevMode = enPrevGraphicsMode.print Then
                DimLineOffset = oldDimLineOffset
                DimLinesGap = oldDimLinesGap
                DimHelpLinesOffset = oldDimHelpLinesOffset
                myArrowCap = New Drawing2D.AdjustableArrowCap(oldArrowCap.Width, oldArrowCap.Height, oldArrowCap.Filled)
                pDimLines.CustomStartCap = myArrowCap
                pDimLines.CustomEndCap = myArrowCap
                fontMText = New Font(oldFont.FontFamily.Name, oldFont.Size, oldFont.Style)
                bDickeLinie = oldDickeLinie
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Scales the fixed part size by the current s and puts the axis at mid-height of c; it reads
    ''' s, so UpdateScale comes first.
    ''' </summary>
    Protected Sub UpdateBoundingBox(ByVal g As Graphics, ByVal c As Object)
        sizBoundBox.Width = sizGabel.Width * s + sizKontMutter.Width * s
        sizBoundBox.Height = sizGabel.Height * s
        TalvarenAchse_Y = c.Height / 2
    End Sub

#Region "Formating Talvaren functions"

    ''' <summary>
    ''' Draws the fork lug, its bolt and the bolt's centre mark. ptAnchor is the bolt centre, but
    ''' the outline treats y = 0 as the axis (bolt ellipse, neck heights, the mark's translation),
    ''' so the caller translates the axis to y = 0 first. With mirror the drawing is reflected by x
    ''' → c.Width − x in the current coordinates. The saved state gives back the caller's transform
    ''' and clip at the end.
    ''' </summary>
    Protected Sub DrawTalvarenGabel(ByVal g As Graphics, c As Object, ByVal ptAnchor As PointF, ByVal mirror As Boolean)
        gs = g.Save()
        path.Reset()
        Dim radius As Single = 15 ' distance offset from the bolzen border
        Dim ellipsebounds As New RectangleF(0, 0, 1, 1) ' the bounds of any ellipsis

        If mirror Then
            g.TranslateTransform(c.Width, 0)
            g.ScaleTransform(-1, 1)
        End If
        ' Move from the bolt centre to the top-left corner of the 160 × 75 lug box: 43 units left
        ' and 37.5 units up.
        ptAnchor.X = ptAnchor.X - GabelAchseOffset * s
        ptAnchor.Y = ptAnchor.Y - (sizGabel.Height / 2) * s

        If (bDickeLinie) Then p.Width = 2

        ' draw the GabelLaschen
        path.Reset()
        ellipsebounds.X = ptAnchor.X
        ellipsebounds.Y = ptAnchor.Y
        ellipsebounds.Width = sizGabel.Height * s
        ellipsebounds.Height = ellipsebounds.Width
        ' The left half of a 75-unit circle, from the bottom (90°) round to the top, forms the
        ' lug's rounded end; the next line continues from its top point.
        path.AddArc(ellipsebounds, 90, 180)
        ptStart.X = ptAnchor.X + GabelAchseOffset * s
        ptStart.Y = ptAnchor.Y
        ' Chain along the top: 20 units flat past the bolt, a 64-unit slope down to the nut's half
        ' height, 33 units flat along the neck, down the 46.5-unit neck face, then back the same
        ' way below.
        ptEnd.X = ptAnchor.X + GabelAchseOffset * s + 20 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + 64 * s
        ' This end Y is absolute, −23.25·s, not relative to ptAnchor, which ties the shape to an
        ' axis at y = 0.
        ptEnd.Y = (-1) * (sizKontMutter.Height / 2) * s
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
        ' Back to the lug's bottom edge at +37.5·s; CloseFigure then joins it to the arc's start.
        ptEnd.Y = ptAnchor.Y + sizGabel.Height * s
        path.AddLine(ptStart, ptEnd)
        path.CloseFigure()

        If bShadowed Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizGabel.Width * s, sizGabel.Height * s), Color.White, ShadowedDarkColor, 90.0F)
            g.FillPath(LinGradBrush, path)
        Else
            Using brFill As New SolidBrush(FillColor_Brighter)
                g.FillPath(brFill, path)
            End Using
        End If
        g.DrawPath(p, path)

        ' Thin pen for the bolt and its centre mark, whatever bDickeLinie says.
        p.Width = 0

        ' drawing the Bolzen wiht small cross and centerline
        ellipsebounds.X = ptAnchor.X + GabelAchseOffset * s - radius * s
        ellipsebounds.Y = -radius * s
        ellipsebounds.Width = radius * 2 * s
        ellipsebounds.Height = ellipsebounds.Width
        g.FillEllipse(New SolidBrush(BolzenColor), ellipsebounds)
        g.DrawEllipse(p, ellipsebounds)
        path.Reset()

        ' From here the origin is the bolt centre, so the mark is built around (0, 0).
        g.TranslateTransform(ptAnchor.X + GabelAchseOffset * s, 0)
        ellipsebounds.X = -(radius + 5) * s
        ellipsebounds.Y = -(radius + 5) * s
        ellipsebounds.Width = (radius * 2 + 10) * s
        ellipsebounds.Height = ellipsebounds.Width
        ' A radius-20 arc from 45° sweeping 270° leaves the quarter toward the nut open; it ends
        ' at 315°, upper right, about (14.1·s, −14.1·s).
        path.AddArc(ellipsebounds, 45, 270)
        Dim ptArc As New PointF
        ptArc = Nothing
        ptArc.X = path.GetLastPoint.X
        ptArc.Y = path.GetLastPoint.Y

        ptStart.X = ptArc.X
        ptStart.Y = ptArc.Y
        ' From the arc end a short leader drops 8 units over 20, then runs 50 units right.
        ptEnd.X = ptStart.X + 20 * s
        ptEnd.Y = ptStart.Y + 8 * s
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + 50 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        g.DrawPath(p, path)
        ' Flipping Y redraws the leader below the axis, making the mark symmetric; only the lines
        ' are redrawn because the path was reset.
        g.ScaleTransform(1, -1)
        path.Reset()
        ptStart.X = ptArc.X
        ptStart.Y = ptArc.Y
        ptEnd.X = ptStart.X + 20 * s
        ptEnd.Y = ptStart.Y + 8 * s
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + 50 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        g.DrawPath(p, path)
        ' Restore brings back the saved transform and clip, so the ResetTransform just before it
        ' has no lasting effect.
        g.ResetTransform()
        g.Restore(gs)
    End Sub

    ''' <summary>
    ''' Draws the counter nut with its left end at ptAnchor.X, centred vertically on ptAnchor.Y. The
    ''' outline runs 21 units straight and 43 units tapering by 4 units at top and bottom, 64 in
    ''' all, so the right face is 46.5 − 8 = 38.5 units high. mirror reflects it by x → c.Width − x,
    ''' giving the nut at the opposite end.
    ''' </summary>
    Protected Sub DrawTalvarenKontMutter(ByVal g As Graphics, c As Object, ByVal ptAnchor As PointF, ByVal mirror As Boolean)
        gs = g.Save()
        path.Reset()

        If (bDickeLinie) Then p.Width = 2

        If mirror Then
            g.TranslateTransform(c.Width, 0)
            g.ScaleTransform(-1, 1)
        End If
        ptAnchor.Y = ptAnchor.Y - (sizKontMutter.Height / 2) * s
        path.Reset()
        ' The chain starts at the bottom, 21 units in, goes left, up the full 46.5-unit left face,
        ' right, then tapers.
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

        If bShadowed Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizKontMutter.Width * s, sizKontMutter.Height * s), Color.White, ShadowedDarkColor, 90.0F)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)

        p.Width = 0
        g.Restore(gs)
    End Sub

    ''' <summary>
    ''' Draws the long rod between the bolts, broken by cut symbols whose number and spacing follow
    ''' MuffenAnzahl and MitKreisscheibe. Each symbol's rectangle is excluded from the clip as soon
    ''' as it is drawn, so the rod fill and outline that follow stay broken there. Positions are
    ''' fractions of systemLaenge from the left bolt, in untranslated coordinates on
    ''' TalvarenAchse_Y. Restoring gs at the end also drops the clip exclusions.
    ''' </summary>
    Protected Sub DrawTalvarenStab(ByVal g As Graphics, ByVal c As Object)
        Dim PtSchnittSymbolAnchor As New PointF(0, 0)
        Dim ptStab As PointF
        gs = g.Save()

        ' draw the schnitt symbols, the number depend on the muffen
        Select Case MuffenAnzahl
            Case 0
                If MitKreisscheibe Then

                    Dim radKS As Single
                    Dim ksbounds As RectangleF
                    Dim clip As Region
                    radKS = 346
                    ' A square the size of the 346-unit disc, centred at Margin plus half the
                    ' bounding-box width, is kept free of the rod.
                    ksbounds = New RectangleF(Margin + sizBoundBox.Width / 2 - radKS / 2 * s, TalvarenAchse_Y - radKS / 2 * s, radKS * s, radKS * s)
                    clip = New Region(ksbounds)
                    g.ExcludeClip(clip)

                    ' Example: Margin 20, s 0.2: the left bolt is at 20 + 8.6 = 28.6, and a
                    ' quarter of 2594·0.2 = 518.8 is 129.7, so the symbol sits at 158.3.
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (1 / 4) * s
                    PtSchnittSymbolAnchor.Y = TalvarenAchse_Y
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (3 / 4) * s
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                Else
                    ' One symbol midway between the bolts.
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge / 2 * s
                    PtSchnittSymbolAnchor.Y = TalvarenAchse_Y
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                End If
            Case 1
                PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (1 / 4) * s
                PtSchnittSymbolAnchor.Y = TalvarenAchse_Y
                g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (3 / 4) * s
                g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
            Case 2
                ' With the disc in the middle, four symbols at 1/8, 1/3, 2/3 and 7/8 of the
                ' length; without it, three evenly at 1/6, 1/2 and 5/6.
                If MitKreisscheibe Then
                    Dim radKS As Single
                    Dim ksbounds As RectangleF
                    radKS = 346
                    ksbounds = New RectangleF(Margin + sizBoundBox.Width / 2 - radKS / 2 * s, TalvarenAchse_Y - radKS / 2 * s, radKS * s, radKS * s)
                    Dim clip As Region = New Region(ksbounds)
                    g.ExcludeClip(clip)
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (1 / 8) * s
                    PtSchnittSymbolAnchor.Y = TalvarenAchse_Y
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (1 / 3) * s
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (2 / 3) * s
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (7 / 8) * s
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                Else
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge / 6 * s
                    PtSchnittSymbolAnchor.Y = TalvarenAchse_Y
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (1 / 2) * s
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                    PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (5 / 6) * s
                    g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                End If
            Case 3
                ' Three sleeves: symbols at the odd eighths.
                PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (1 / 8) * s
                PtSchnittSymbolAnchor.Y = TalvarenAchse_Y
                g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (3 / 8) * s
                g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (5 / 8) * s
                g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
                PtSchnittSymbolAnchor.X = Margin + GabelAchseOffset * s + systemLaenge * (7 / 8) * s
                g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol_Basic(g, c, PtSchnittSymbolAnchor)))
        End Select
        ' draw the stab
        ptStab = New PointF(0, 0)
        path.Reset()
        ' The rod starts 2·GabelAchseOffset·s right of Margin and runs sizStab.Width·s = 2508·s,
        ' to Margin + 2594·s.
        ptStab.X = Margin + GabelAchseOffset * 2 * s
        ptStab.Y = TalvarenAchse_Y - (sizStab.Height / 2) * s
        path.AddRectangle(New RectangleF(ptStab.X, ptStab.Y, sizStab.Width * s, sizStab.Height * s))

        If (bDickeLinie) Then p.Width = 2

        If bShadowed Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptStab.X, ptStab.Y, sizStab.Width * s, sizStab.Height * s), Color.White, ShadowedDarkColor, 90.0F)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If

        g.DrawPath(p, path)


        ' draw the hatchLine on the stab
        Dim ptHat1 As New PointF(0, 0), ptHat2 As New PointF(0, 0)
        ptHat1.X = ptStab.X
        ptHat1.Y = ptStab.Y
        ptHat2.X = ptHat1.X
        ptHat2.Y = ptHat1.Y + sizStab.Height * s
        For hat = 0 To 10
            g.DrawLine(p, ptHat1, ptHat2)
            ptHat1.X = ptHat1.X + 6 * s
            ptHat2.X = ptHat1.X
        Next
        ptHat1.X = ptStab.X
        ptHat1.Y = ptStab.Y
        ptHat2.X = ptHat1.X
        ptHat2.Y = ptHat1.Y + (ptHat2.Y - ptHat1.Y)
        ' The reflection x → c.Width − x repeats the same hatch at the other end of the canvas.
        g.TranslateTransform(c.Width, 0)
        g.ScaleTransform(-1, 1)
        For hat = 0 To 10
            g.DrawLine(p, ptHat1, ptHat2)
            ptHat1.X = ptHat1.X + 6 * s
            ptHat2.X = ptHat1.X
        Next

        p.Width = 0
        g.Restore(gs)
    End Sub

    ''' <summary>
    ''' Draws a 60 × 30 stub rod from ptAnchor.X on the axis at y = 0, with a cut symbol at its far
    ''' end; the local size hides the field of the same name. The symbol path first excludes its
    ''' area from the clip, then the stub is filled and outlined, then the symbol is drawn again on
    ''' top under that clip. Restoring gs drops the clip.
    ''' </summary>
    Protected Sub DrawTalvarenKurzStab(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)

        gs = g.Save()
        Dim PtSchnittSymbolAnchor As New PointF(0, 0)
        Dim sizKurzStab As New SizeF(1, 1)
        sizKurzStab.Width = 1 * (30 + 30)
        sizKurzStab.Height = 1 * 30

        PtSchnittSymbolAnchor.X = ptAnchor.X + sizKurzStab.Width * s
        PtSchnittSymbolAnchor.Y = 0

        g.ExcludeClip(New Region(DrawTalvarenSchnittSymbol(g, c, PtSchnittSymbolAnchor)))

        path.Reset()
        ptAnchor.Y = (-sizKurzStab.Height / 2) * s   ' the second muffe shall be on the same position like the first one.
        path.AddRectangle(New RectangleF(ptAnchor.X, ptAnchor.Y, sizKurzStab.Width * s, sizKurzStab.Height * s))

        If (bDickeLinie) Then p.Width = 2

        If bShadowed Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizStab.Width * s, sizStab.Height * s), Color.White, ShadowedDarkColor, 90.0F)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If

        g.DrawPath(p, path)
        DrawTalvarenSchnittSymbol(g, c, PtSchnittSymbolAnchor)

        p.Width = 0
        g.Restore(gs)
    End Sub

    ''' <summary>
    ''' Draws a horizontal dimension: the text centred at the midpoint of ptStart and ptEnd at
    ''' ptStart.Y, the arrowed line with a gap where the text is, and the extension lines chosen by
    ''' BegrLinieModus. Only ptStart.Y is used for the text and the extension lines, so both ends
    ''' are taken as level.
    ''' </summary>
    Protected Sub DrawTalvarenDimLine(ByVal g As Graphics, ByVal c As Object, ByVal ptStart As PointF, ByVal ptEnd As PointF, ByVal BegrLinieModus As Integer, ByVal text As String)
        ' offers the option to dimension a line and add a measurement text, the begrenzungslinien are drawn according to the selected mode.
        gs = g.Save()
        p.Width = 0

        strMText = text
        g.DrawString(strMText, fontMText, New SolidBrush(Color.Black), ptStart.X + (ptEnd.X - ptStart.X) / 2, ptStart.Y, f)
        ' draw the help bounds for the hidden text
        Dim pox As PointF = New PointF(ptStart.X + DimHelpLinesOffset, ptStart.Y), poe As PointF = New PointF(ptEnd.X - DimHelpLinesOffset, ptEnd.Y)
        Dim textSize As SizeF = g.MeasureString(strMText, fontMText)
        ' Excluding the measured text box leaves the line broken behind the text. Example: from
        ' (100, 50) to (300, 50) with a 40 × 16 text, the box is (180, 42, 40, 16). The Singles
        ' are converted to Integer for Rectangle.
        g.ExcludeClip(New Rectangle(ptStart.X + (ptEnd.X - ptStart.X) / 2 - textSize.Width / 2, ptStart.Y - textSize.Height / 2, textSize.Width, textSize.Height))
        ' draw the line and delete the hidden text area
        pDimLines.SetLineCap(Drawing2D.LineCap.Custom, Drawing2D.LineCap.Custom, Drawing2D.DashCap.Flat)
        g.DrawLine(pDimLines, ptStart, ptEnd)
        pDimLines.SetLineCap(Drawing2D.LineCap.Flat, Drawing2D.LineCap.Flat, Drawing2D.DashCap.Flat)
        g.ResetClip()

        ' Draw the begrenzungslinien
        Dim ptU1 As New PointF(0, 0), ptU2 As New PointF(0, 0)
        ' Mode 0 left, 1 right, 2 both; any other value draws none. Each extension line runs from
        ' 10·s above the axis to DimHelpLinesOffset past the dimension line's Y.
        Select Case BegrLinieModus
            Case 0  ' draw left begrenzungsline
                ptU1.X = ptStart.X
                ptU1.Y = TalvarenAchse_Y - 10 * s
                ptU2.X = ptStart.X
                ptU2.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptU1, ptU2)
            Case 1  ' draw right begrenzungsline
                ptU1.X = ptEnd.X
                ptU1.Y = TalvarenAchse_Y - 10 * s
                ptU2.X = ptEnd.X
                ptU2.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptU1, ptU2)
            Case 2  ' draw both begrenzungslines
                ptU1.X = ptStart.X
                ptU1.Y = TalvarenAchse_Y - 10 * s
                ptU2.X = ptStart.X
                ptU2.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptU1, ptU2)
                ptU1.X = ptEnd.X
                ptU1.Y = TalvarenAchse_Y - 10 * s
                ptU2.X = ptEnd.X
                ptU2.Y = ptStart.Y + DimHelpLinesOffset
                g.DrawLine(p, ptU1, ptU2)
        End Select
        g.Restore(gs)
    End Sub
    ''' <summary>
    ''' Fills a triangular arrow head whose tip is ptAnchor and whose base lies arrowHeight to the
    ''' right, or to the left when mirror is set, arrowWidth tall. CapStyle is fixed at 0, so the
    ''' filled-triangle branch is the one that runs. Example: tip (50, 10), width 6, height 10, not
    ''' mirrored: (50, 10) → (60, 7) → (60, 13). FillPath closes the two-segment figure itself. The
    ''' local pen, state and path hide the fields and are released at the end.
    ''' </summary>
    Protected Sub DrawArrowCap(ByVal g As Graphics, c As Object, ByVal ptAnchor As PointF, ByVal arrowWidth As Single, ByVal arrowHeight As Single, ByVal mirror As Boolean)

        ' CapStyle 0 = Default small cap
        ' CapStyle 1 = adjustable Cap
        ' CapStyle 2 = cap keeping in line with the hatching (gewinde)
        ' CapStyle 3 = inverse cap keeping in line with hatching

        Dim CapStyle As Integer = 0

        ' draws an ArrowCap from the anchor point, the anchor point position depends on the mirror state.

        Dim p As New System.Drawing.Pen(Color.Black, 0)
        Dim gs As Drawing2D.GraphicsState = g.Save()
        Dim ptStart As New PointF(0, 0), ptEnd As New PointF(0, 0)
        Dim arrowPath As New Drawing2D.GraphicsPath
        If CapStyle = 0 Then
            If mirror = False Then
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
                Using brArrow As New SolidBrush(Color.Black)
                    g.FillPath(brArrow, arrowPath)
                End Using
            Else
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
                Using brArrow As New SolidBrush(Color.Black)
                    g.FillPath(brArrow, arrowPath)
                End Using
            End If
        ElseIf CapStyle = 1 Then
            If mirror = False Then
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
        p.Dispose()
        arrowPath.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the dashed centre lines: a horizontal one across the bounding box and a vertical one
    ''' through the bolt. The pattern depends on the output: 36-2-1-2 on screen, 12-1-0.5-1 for a
    ''' print page preview, and the same scaled by printRes / 25.4 for any other print controller.
    ''' </summary>
    Protected Sub DrawTalvarenAchse(ByVal g As Graphics, c As Object, ByVal ptAnchor As PointF)
        p.Width = 0
        ' Integer conversion rounds: 300 / 25.4 ≈ 11.81 becomes 12, so the printer pattern is 144,
        ' 12, 6, 12.
        Dim multiplier As Integer = printRes / 25.4 ' dies indiziert den faktor, damit sich der dash-pattern langsam verklein.
        If prevMode = enPrevGraphicsMode.screen Then
            arrDashPattern(0) = 36
            arrDashPattern(1) = 2
            arrDashPattern(2) = 1
            arrDashPattern(3) = 2
        Else
            If printContr = enPrintControllerType.PagePreview Then
                arrDashPattern(0) = 12
                arrDashPattern(1) = 1
                arrDashPattern(2) = 0.5
                arrDashPattern(3) = 1
            Else
                arrDashPattern(0) = 12 * multiplier
                arrDashPattern(1) = 1 * multiplier
                arrDashPattern(2) = 0.5 * multiplier
                arrDashPattern(3) = 1 * multiplier
            End If

        End If

        p.DashPattern = arrDashPattern
        p.Width = 0
        p.Color = Color.Black
        Dim ptAx1 As New PointF(0, 0), ptAx2 As New PointF(0, 0)
        ' Both lines overhang the box by an eighth of its height. Example: a 478 × 160 box in a
        ' 600 × 200 canvas gives offset 20, a horizontal line from 41 to 559 at y 100, and a
        ' vertical line at x ≈ 152.7 from 0 to 200.
        Dim offset As Single = (sizBoundBox.Height / 8)

        ptAx1.X = c.Width / 2 - sizBoundBox.Width / 2 - offset
        ptAx1.Y = TalvarenAchse_Y
        ptAx2.X = c.Width / 2 + sizBoundBox.Width / 2 + offset
        ptAx2.Y = TalvarenAchse_Y
        g.DrawLine(p, ptAx1, ptAx2) ' liegende HD-Achse
        ptAx1.X = c.Width / 2 - sizBoundBox.Width / 2 + GabelAchseOffset * s ' GabelAchseOffset für den Durchmesservollkreis * s
        ptAx1.Y = c.Height / 2 - sizBoundBox.Height / 2 - offset
        ptAx2.X = ptAx1.X
        ptAx2.Y = c.Height / 2 + sizBoundBox.Height / 2 + offset
        g.DrawLine(p, ptAx1, ptAx2) ' stehende Achse durch den Bolzen
        ' Solid again for the next drawing with the shared pen.
        p.DashStyle = Drawing2D.DashStyle.Solid
        p.Color = Color.Black
    End Sub
    ''' <summary>
    ''' Draws only a horizontal axis across c, inset by twice Margin at each end, with a fixed
    ''' 24-2-1-2 pattern.
    ''' </summary>
    Protected Sub DrawTalvarenAchse_bcp(ByVal g As Graphics, c As Object)
        p.Width = 0
        arrDashPattern(0) = 24
        arrDashPattern(1) = 2
        arrDashPattern(2) = 1
        arrDashPattern(3) = 2
        p.DashPattern = arrDashPattern
        g.DrawLine(p, Margin * 2, TalvarenAchse_Y, c.Width - (Margin * 2), TalvarenAchse_Y)     ' liegende HD-Achse
        p.DashStyle = Drawing2D.DashStyle.Solid
    End Sub


    ''' <summary>
    ''' Draws an S-shaped cut symbol across a rod of sizStab height centred on y = 0, whatever
    ''' ptAnchor.Y holds, and returns its outline in the shared path for clipping. Within a 20-unit
    ''' box, a narrow lens on the left edge in the lower half is filled grey. The outline then runs
    ''' along a top cap, down the right edge as an S-curve bulging 3 units, along a bottom cap, and
    ''' back up the left edge as the opposite S-curve.
    ''' </summary>
    Protected Function DrawTalvarenSchnittSymbol(ByVal g As Graphics, c As Object, ByVal ptAnchor As PointF) As System.Drawing.Drawing2D.GraphicsPath
        ' draws a line across a stab to indicate a schnittbild
        p.Width = 0
        path.Reset()
        Dim radius As Single    ' half the width of the schnittförmigen "S" shape = height/2
        Dim PtRecBox As New SizeF(1, 1) ' the formsize of the rectangular box containing two "schnittsymbols"
        PtRecBox.Width = 20
        PtRecBox.Height = sizStab.Height
        radius = 3

        Dim ptNik(2) As PointF ' PointF array for the Curve Array, 3 points because the one of the center is in two parts of the curve
        Dim ptnac(4) As PointF
        path.Reset()
        ptNik(0) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s, 0)
        ptNik(1) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s + radius * s, 0 + PtRecBox.Height / 4 * s)
        ptNik(2) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s, 0 + PtRecBox.Height / 2 * s)
        path.AddCurve(ptNik)
        ptNik(0) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s, 0 + PtRecBox.Height / 2 * s)
        ptNik(1) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s - radius * s, 0 + PtRecBox.Height / 4 * s)
        ptNik(2) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s, 0)
        path.AddCurve(ptNik)
        g.FillPath(New SolidBrush(Color.FromArgb(150, 150, 150)), path)
        g.DrawPath(p, path)
        path.Reset()

        ptStart.X = ptAnchor.X - PtRecBox.Width / 2 * s
        ' The 4 is not multiplied by s, so the caps stand out by the same few units at any scale.
        ptStart.Y = -PtRecBox.Height / 2 * s - 4
        ptEnd.X = ptStart.X + PtRecBox.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = -PtRecBox.Height / 2 * s
        path.AddLine(ptStart, ptEnd)

        ptnac(0) = New PointF(ptAnchor.X + PtRecBox.Width / 2 * s, -PtRecBox.Height / 2 * s)
        ptnac(1) = New PointF(ptAnchor.X + PtRecBox.Width / 2 * s + radius * s, -PtRecBox.Height / 4 * s)
        ptnac(2) = New PointF(ptAnchor.X + PtRecBox.Width / 2 * s, 0)
        ptnac(3) = New PointF(ptAnchor.X + PtRecBox.Width / 2 * s - radius * s, 0 + PtRecBox.Height / 4 * s)
        ptnac(4) = New PointF(ptAnchor.X + PtRecBox.Width / 2 * s, 0 + PtRecBox.Height / 2 * s)
        path.AddCurve(ptnac)
        ptStart.X = ptAnchor.X + PtRecBox.Width / 2 * s
        ptStart.Y = 0 + PtRecBox.Height / 2 * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + 4

        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - PtRecBox.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = 0 + PtRecBox.Height / 2 * s
        path.AddLine(ptStart, ptEnd)

        ptnac(0) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s, 0 + PtRecBox.Height / 2 * s)
        ptnac(1) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s - radius * s, 0 + PtRecBox.Height / 4 * s)
        ptnac(2) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s, 0)
        ptnac(3) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s + radius * s, 0 - PtRecBox.Height / 4 * s)
        ptnac(4) = New PointF(ptAnchor.X - PtRecBox.Width / 2 * s, 0 - PtRecBox.Height / 2 * s)
        path.AddCurve(ptnac)
        ' The left S-curve is also stroked directly with DrawCurve.
        g.DrawCurve(p, ptnac)
        path.CloseFigure()
        Return path
    End Function

    Protected Function DrawTalvarenSchnittSymbol_Basic(ByVal g As Graphics, c As Object, ByVal ptAnchor As PointF) As System.Drawing.Drawing2D.GraphicsPath
        ' draws a line across a stab to indicate a schnittbild
        ' returns a graphicspath of the Schnittsymbol for the clipping region function of the graphics object.
        p.Width = 0
        path.Reset()

        Dim PtRecBox As New SizeF(1, 1) ' the formsize of the rectangular box containing two "schnittsymbols"
        PtRecBox.Width = 20 * 0.5
        PtRecBox.Height = sizStab.Height + 20
        Dim ptStart As New PointF(0, 0), ptEnd As New PointF(0, 0)
        ptStart.X = ptAnchor.X - (PtRecBox.Width / 2) * s
        ptStart.Y = ptAnchor.Y - (PtRecBox.Height / 2) * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + (PtRecBox.Height / 2) * s
        g.DrawLine(p, ptStart, ptEnd)

        ptStart.X = ptAnchor.X + (PtRecBox.Width / 2) * s
        ptStart.Y = ptAnchor.Y - (PtRecBox.Height / 2) * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + (PtRecBox.Height / 2) * s
        g.DrawLine(p, ptStart, ptEnd)

        ptStart.X = ptAnchor.X - (PtRecBox.Width / 2) * s
        ptStart.Y = ptAnchor.Y + (PtRecBox.Height / 2) * s
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y - (PtRecBox.Height / 2) * s
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + PtRecBox.Width * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptAnchor.Y + (PtRecBox.Height / 2) * s
        path.AddLine(ptStart, ptEnd)

        path.CloseFigure()
        Return path
    End Function

    ''' <summary>
    ''' Draws a sleeve centred on ptAnchor, then a nut at its right end and the mirrored nut. The
    ''' outline is a 90-unit tube (120 less two 15-unit chamfered collars), and the collars step 4
    ''' units out to the 46.5-unit nut height; two lines mark the tube ends. gs is restored before
    ''' the nuts because DrawTalvarenKontMutter overwrites it.
    ''' </summary>
    Protected Sub DrawTalvarenMuffe(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        Dim sizMuffeVerbindungStueck As New SizeF(15, 4) ' 2 of these pieces are on each side of the muffenrohr
        Dim sizKontMutter1 As Single = sizKontMutter.Height
        Dim sizMuffeRohr As Single = sizMuffeOhneSegel.Width - (sizMuffeVerbindungStueck.Width * 2)

        gs = g.Save()
        path.Reset()

        If (bDickeLinie) Then p.Width = 2

        ' Half the 120-unit width and half the 54-unit height move the anchor to the outline's
        ' top-left corner.
        ptAnchor.X = ptAnchor.X - 60 * s
        ptAnchor.Y = ptAnchor.Y - 27 * s
        path.Reset()
        ptStart.X = ptAnchor.X + sizMuffeVerbindungStueck.Width * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X + sizMuffeRohr * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X + sizMuffeVerbindungStueck.Width * s
        ptEnd.Y = ptStart.Y + sizMuffeVerbindungStueck.Height * s
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + sizKontMutter1 * s
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizMuffeVerbindungStueck.Width * s
        ptEnd.Y = ptStart.Y + sizMuffeVerbindungStueck.Height * s
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizMuffeRohr * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X - sizMuffeVerbindungStueck.Width * s
        ptEnd.Y = ptStart.Y - sizMuffeVerbindungStueck.Height * s
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y - sizKontMutter1 * s
        path.AddLine(ptStart, ptEnd)
        path.CloseFigure()

        If bShadowed Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizMuffeOhneSegel.Width * s, sizMuffeOhneSegel.Height * s), Color.White, ShadowedDarkColor, 90.0F)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)

        ptStart.X = ptAnchor.X + sizMuffeVerbindungStueck.Width * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X
        ptEnd.Y = ptStart.Y + 54 * s
        g.DrawLine(p, ptStart, ptEnd)
        ptStart.X = ptAnchor.X + sizMuffeVerbindungStueck.Width * s + sizMuffeRohr * s
        ptEnd.X = ptStart.X
        g.DrawLine(p, ptStart, ptEnd)
        p.Width = 0
        g.Restore(gs)
        ptAnchor.X = ptAnchor.X + sizMuffeOhneSegel.Width * s
        ' The nuts use TalvarenAchse_Y, an absolute canvas Y, while the sleeve itself used
        ' ptAnchor.Y.
        ptAnchor.Y = TalvarenAchse_Y
        DrawTalvarenKontMutter(g, c, ptAnchor, False)
        DrawTalvarenKontMutter(g, c, ptAnchor, True)
    End Sub

    ''' <summary>
    ''' Draws the sleeve, then a sail whose base sits on the sleeve's top edge, 27 units above its
    ''' centre.
    ''' </summary>
    Protected Sub DrawTalvarenMuffeMitSegel(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        DrawTalvarenMuffe(g, c, ptAnchor)
        ptAnchor.Y = ptAnchor.Y - sizMuffeOhneSegel.Height / 2 * s
        DrawTalvarenSegel(g, c, ptAnchor)
    End Sub

    ''' <summary>
    ''' Draws a sail plate upward from ptAnchor. It has an 80-unit base centred on the anchor, a
    ''' side rising to (−20, −35), and a rounded top cut from a 40-unit circle centred 30 units up.
    ''' The arc runs from 210° at (−17.3, −40) through the top at −50 to 330°. A 14-unit hole
    ''' centred 35 units up is excluded before the fill and outlined after the clip is reset.
    ''' </summary>
    Protected Sub DrawTalvarenSegel(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        gs = g.Save()
        path.Reset()

        If bDickeLinie Then p.Width = 2
        path.Reset()
        ptStart.X = ptAnchor.X + 40 * s
        ptStart.Y = ptAnchor.Y
        ptEnd.X = ptStart.X - 80 * s
        ptEnd.Y = ptStart.Y
        path.AddLine(ptStart, ptEnd)
        ptStart.X = ptEnd.X
        ptStart.Y = ptEnd.Y
        ptEnd.X = ptAnchor.X - 20 * s
        ptEnd.Y = ptAnchor.Y - 35 * s
        path.AddLine(ptStart, ptEnd)

        path.AddArc(CSng(ptAnchor.X) - CSng(20 * s), CSng(ptAnchor.Y) - CSng(50 * s), 40 * s, 40 * s, 210, 120)
        path.CloseFigure()

        ' create clipping region of the little cricle in the segel
        Dim smallellipse As New System.Drawing.Drawing2D.GraphicsPath
        smallellipse.AddEllipse(CSng(ptAnchor.X) - CSng(7 * s), CSng(ptAnchor.Y) - CSng(42 * s), CSng(14 * s), CSng(14 * s))
        Dim Region As New Region(smallellipse)
        g.ExcludeClip(Region)
        If bShadowed Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizMuffeOhneSegel.Width * s, sizMuffeOhneSegel.Height * s), Color.White, ShadowedDarkColor, 90.0F)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Brighter), path)
        End If
        g.DrawPath(p, path)
        g.ResetClip()
        g.DrawPath(p, smallellipse)
        p.Width = 0
        g.Restore(gs)
    End Sub

    ''' <summary>
    ''' Draws the 346-unit disc centred on ptAnchor, with a 132-unit bore and two 30-unit rod holes
    ''' 130 units left and right. The holes are excluded from the clip before the fill so they stay
    ''' empty, and are outlined after ResetClip. A fork and nut follow on the right at the rod hole,
    ''' with mirrored copies. The method keeps its state in gsKS because DrawTalvarenGabel
    ''' overwrites gs.
    ''' </summary>
    Protected Sub DrawTalvarenKreisscheibe_Basic(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        ' draws the kreisscheibe from the "muffenmitte" Punkt point.

        Dim gsKS As Drawing2D.GraphicsState = g.Save()
        path.Reset()
        If (bDickeLinie) Then p.Width = 2

        ' ks
        Dim ks As Single = 346  ' eingeschriebener Durchmesser der ks
        Dim cs As Single = 132  ' Der Bohrungsdurchmesser in der ks (115)
        Dim Stab As Single = 260  ' der maximale Durchmesser der Stäbe in der ks
        Dim ds As Single = 30   ' durchmesser der Stäbe
        Dim clip As Region
        Dim gp As New Drawing2D.GraphicsPath

        ' Center Bohrung ks
        gp.AddEllipse(ptAnchor.X - (cs / 2) * s, ptAnchor.Y - (cs / 2) * s, cs * s, cs * s)
        clip = New Region(gp)
        g.ExcludeClip(clip)

        ' kreisförmige Stäbe in der ks offset zur Nullposition.
        gp.Reset()
        gp.AddEllipse(ptAnchor.X - (Stab / 2) * s - (ds / 2) * s, ptAnchor.Y - (ds / 2) * s, ds * s, ds * s)
        clip = New Region(gp)
        g.ExcludeClip(clip)
        gp.Reset()
        gp.AddEllipse(ptAnchor.X + (Stab / 2) * s - (ds / 2) * s, ptAnchor.Y - (ds / 2) * s, ds * s, ds * s)
        clip = New Region(gp)
        g.ExcludeClip(clip)
        ' zeichnen der KS weiss es dient als puffer..
        path.Reset()
        path.AddEllipse(ptAnchor.X - ks / 2 * s, ptAnchor.Y - ks / 2 * s, ks * s, ks * s)

        If bShadowed Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X - ks / 2 * s, ptAnchor.Y - ks / 2 * s, ks * s, ks * s), Color.White, ShadowedDarkColor, 90.0F)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If


        g.DrawPath(p, path)
        g.ResetClip()

        g.DrawEllipse(p, ptAnchor.X - (cs / 2) * s, ptAnchor.Y - (cs / 2) * s, cs * s, cs * s)      ' die Bohrung zeichnen
        g.DrawEllipse(p, ptAnchor.X - (Stab / 2) * s - (ds / 2) * s, ptAnchor.Y - (ds / 2) * s, ds * s, ds * s)    'kreisförmige Stäbe offset zum positiven winkel
        g.DrawEllipse(p, ptAnchor.X + (Stab / 2) * s - (ds / 2) * s, ptAnchor.Y - (ds / 2) * s, ds * s, ds * s)

        ' the anchor points of the gabellasche and kontmuffe
        Dim ptStartGabelLasche, ptStartKontMuffe As New PointF(0, 0)
        ptStartGabelLasche.X = ptAnchor.X + (Stab / 2) * s ' the gabellaschen position = Stab / 2 = radius
        ptStartGabelLasche.Y = ptAnchor.Y
        DrawTalvarenGabel(g, c, ptStartGabelLasche, False)

        ' Bolt + 160 − 43 = bolt + 117 units: the nut starts where the fork outline ends.
        ptStartKontMuffe.X = ptStartGabelLasche.X - GabelAchseOffset * s + sizGabel.Width * s
        ptStartKontMuffe.Y = ptAnchor.Y
        DrawTalvarenKontMutter(g, c, ptStartKontMuffe, False)

        DrawTalvarenGabel(g, c, ptStartGabelLasche, True)
        DrawTalvarenKontMutter(g, c, ptStartKontMuffe, True)
       
        p.Width = 0
        g.Restore(gsKS)
    End Sub
    ''' <summary>
    ''' Draws the disc centred in c with one rod hole per arrWinkel step, optional highlighted
    ''' segments, the centre circle, forks or plain spokes, and a label per segment. The origin
    ''' moves to the canvas centre and Y is flipped, so positive angles turn counter-clockwise on
    ''' screen. Each pass rebuilds the same base transform because the rotations inside the loops
    ''' accumulate.
    ''' </summary>
    Protected Sub DrawTalvarenKreisscheibe_Full(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
        ' draws the kreisscheibe from the "muffenmitte" Punkt point.
        ' ks size is based on the online drawing file provided by talvaren.
        Dim gsFull As Drawing2D.GraphicsState = g.Save()
        path.Reset()
        If (bDickeLinie) Then p.Width = 2

        ' if the winkel shall be rotated to 90 deg, then the drawing will be problemless.

        g.TranslateTransform(c.Width / 2, c.Height / 2)
        g.ScaleTransform(1, -1)
        ' Example: angles {90, 90, 90, 90} with bKSDrehen start at −45°, so after each step the
        ' rod holes land at 45°, 135°, 225° and 315°.
        If bKSDrehen Then g.RotateTransform(-arrWinkel(0) / 2) ' Die in der Mitte liegende Gabelstuecklinie des ersten arrWinkel links von der linie.

        ' ks
        Dim ks As Single = 346  ' eingeschriebener Durchmesser der ks   346
        Dim cs As Single = 132  ' Der Bohrungsdurchmesser in der ks (115)
        Dim Stab As Single = 260  ' der maximale Durchmesser der Stäbe in der ks 260
        Dim ds As Single = 30   ' durchmesser der Stäbe 30
        Dim clip As Region
        Dim gp As New Drawing2D.GraphicsPath

        ' Center Bohrung ks
        gp.AddEllipse(-(cs / 2) * s, -(cs / 2) * s, cs * s, cs * s)
        clip = New Region(gp)
        g.ExcludeClip(clip)
        ' A fresh region holding the bore; each loop pass adds a rod hole at the newly rotated
        ' position and excludes the grown region again.
        clip = New Region(gp)
        ' kreisförmige Stäbe offset zum positiven winkel
        For i = 0 To WinkelAnzahl - 1
            ' Rotation comes before the hole, so hole i sits at the sum of arrWinkel(0) to
            ' arrWinkel(i).
            g.RotateTransform(arrWinkel(i))
            gp.Reset()
            gp.AddEllipse((Stab / 2) * s - (ds / 2) * s, -(ds / 2) * s, ds * s, ds * s)
            clip.Union(gp)
            g.ExcludeClip(clip)
        Next
        ' zeichnen der KS weiss es dient als puffer..
        path.Reset()
        path.AddEllipse(-ks / 2 * s, -ks / 2 * s, ks * s, ks * s)

        If bShadowed Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(-ks / 2 * s, -ks / 2 * s, ks * s, ks * s), ShadowedDarkColor, Color.White, 90.0F)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If

        g.DrawPath(p, path)
        ' Rebuild the base transform for the segment pass; the clip with the holes stays in force
        ' until ResetClip below.
        g.ResetTransform()
        g.TranslateTransform(c.Width / 2, c.Height / 2)
        g.ScaleTransform(1, -1)
        If bKSDrehen Then g.RotateTransform(-arrWinkel(0) / 2) ' Die in der Mitte liegende Gabelstuecklinie des ersten arrWinkel links von der linie.

        ' highlight the selected winkel
        For i As Integer = 0 To WinkelAnzahl - 1
            If arrTeilWinkelHasFocus(i) Then
                ' Pie from 0 to arrWinkel(i) in the current rotation, inset by one unit on each
                ' side; the Rectangle holds whole units.
                Dim recBounds As Rectangle = New Rectangle(-(ks / 2) * s + 1, -(ks / 2) * s + 1, ks * s - 2, ks * s - 2)
                path.Reset()
                path.AddPie(recBounds, 0, arrWinkel(i))
                path.CloseFigure()
                g.FillPath(New SolidBrush(Color.Yellow), path)
            End If
            g.RotateTransform(arrWinkel(i))
        Next

        arrDashPattern(0) = 12
        arrDashPattern(1) = 4
        arrDashPattern(2) = 1
        arrDashPattern(3) = 4
        p.DashPattern = arrDashPattern
        ' Dashed circle through the rod-hole centres, 260 units across.
        g.DrawEllipse(p, -(Stab / 2) * s, -(Stab / 2) * s, Stab * s, Stab * s)    ' Mittellinie kreis
        p.DashStyle = Drawing2D.DashStyle.Solid
        g.ResetClip()
        g.ResetTransform()

        g.TranslateTransform(c.Width / 2, c.Height / 2)
        g.ScaleTransform(1, -1)
        If bKSDrehen Then g.RotateTransform(-arrWinkel(0) / 2) ' Die in der Mitte liegende Gabelstuecklinie des ersten arrWinkel links von der linie.

        g.DrawEllipse(p, (-cs / 2) * s, (-cs / 2) * s, cs * s, cs * s) ' die Bohrung zeichnen
        ' inner cirle
        Dim cs1 As Single = cs + 10
        g.DrawEllipse(p, -cs1 / 2 * s, -cs1 / 2 * s, cs1 * s, cs1 * s)
        ' the center of the little circles
        arrDashPattern(0) = 12
        arrDashPattern(1) = 4
        arrDashPattern(2) = 1
        arrDashPattern(3) = 4
        For i As Integer = 0 To WinkelAnzahl - 1
            g.RotateTransform(arrWinkel(i))
            g.DrawEllipse(p, ((Stab / 2) * s) - (ds / 2) * s, -(ds / 2) * s, ds * s, ds * s)    'kreisförmige Stäbe offset zum positiven winkel
            ' Without forks, each hole gets a dashed spoke from the centre to Margin/2 beyond the
            ' disc edge.
            If Not ShowGabel Then
                p.DashPattern = arrDashPattern
                g.DrawLine(p, 0, 0, CSng((ks / 2) * s + (Margin / 2)), 0)
                p.DashStyle = Drawing2D.DashStyle.Solid
            End If
        Next


        ' Forks, nuts and stubs are laid along each direction with y = 0 as the local axis, which
        ' DrawTalvarenGabel needs. Each Draw call restores its saved state, so the accumulated
        ' rotation survives between calls. Here the rotation follows the drawing, so the first
        ' fork lies on the starting direction.
        If ShowGabel Then
            ' if the gabel shall be shown then a gabellasche and a muffe with screw should be shown.
            g.ResetTransform()
            g.TranslateTransform(c.Width / 2, c.Height / 2)
            g.ScaleTransform(1, -1)
            ' the first winkel after the full circle shall be (-/2) to get the first line up
            If bKSDrehen Then g.RotateTransform(-arrWinkel(0) / 2)


            Dim ptGabel, ptkontmuf, ptkurzstab As New PointF(0, 0)
            arrDashPattern(0) = 12
            arrDashPattern(1) = 4
            arrDashPattern(2) = 1
            arrDashPattern(3) = 4
            For i As Integer = 0 To WinkelAnzahl - 1
                ptGabel.X = 0
                ptGabel.Y = 0
                ptGabel.X = ((Stab / 2) * s)
                ptGabel.Y = 0
                DrawTalvarenGabel(g, c, ptGabel, False)
                ptkontmuf.X = ptGabel.X - GabelAchseOffset * s + sizGabel.Width * s
                ptkontmuf.Y = 0
                DrawTalvarenKontMutter(g, c, ptkontmuf, False)
                ' The stub follows the nut: bolt + 117 + 64 units.
                ptkurzstab.X = ptkontmuf.X + sizKontMutter.Width * s
                ptkurzstab.Y = 0
                DrawTalvarenKurzStab(g, c, ptkurzstab)
                p.DashPattern = arrDashPattern
                ' The dashed spoke reaches Margin/2 past half the bounding-box width.
                g.DrawLine(p, 0, 0, CSng(sizBoundBox.Width / 2 + (Margin / 2)), 0)
                p.DashStyle = Drawing2D.DashStyle.Solid
                g.RotateTransform(arrWinkel(i))
            Next
        End If

        'the winkel Bezeichnungen
        Dim cdcWinkelBez As New Font("Arial", 8)
        Dim wbez As New SolidBrush(Color.Black)
        Dim wsf As New StringFormat()
        wsf.Alignment = StringAlignment.Center
        wsf.LineAlignment = StringAlignment.Center
        Dim tmp2Pie As Single = 0
        g.ResetTransform()
        ' Labels use no Y flip, so rotations here turn clockwise and the signs are the reverse of
        ' the passes above; tmp2Pie tracks the negative of the net rotation so that each label can
        ' be turned upright.
        g.TranslateTransform(c.Width / 2, c.Height / 2)
        If bKSDrehen Then
            g.RotateTransform(arrWinkel(0) / 2)
            tmp2Pie = tmp2Pie - arrWinkel(0) / 2
        End If
        Dim anchor As New PointF(0, 0)
        For i As Integer = 0 To WinkelAnzahl - 1
            ' Half a step reaches the segment middle; the label then moves ks/8 = 43.25 units
            ' outward and is rotated back by tmp2Pie. Example: bKSDrehen with arrWinkel(0) = 90:
            ' +45 then −45 gives a net 0 and tmp2Pie 0, so label 1 sits on the horizontal.
            g.RotateTransform((-arrWinkel(i)) / 2)
            tmp2Pie = tmp2Pie + (arrWinkel(i) / 2)

            Dim gs As System.Drawing.Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform((ks / 8) * s, 0)
            g.RotateTransform(tmp2Pie)
            ' The label text is the resource string followed by the 1-based index.
            g.DrawString(My.Resources.frmResult_cdcWinkelBezeichnung & (i + 1).ToString, cdcWinkelBez, wbez, anchor.X, anchor.Y, wsf)
            g.Restore(gs)
            ' The second half step reaches the segment's far edge, ready for the next segment.
            g.RotateTransform(-arrWinkel(i) / 2)
            tmp2Pie = tmp2Pie + arrWinkel(i) / 2
        Next

        cdcWinkelBez.Dispose()
        wbez.Dispose()
        wsf.Dispose()
        p.Width = 0
        g.Restore(gsFull)
    End Sub

    ''' <summary>
    ''' Sets the X of the cut-symbol anchors for the 0- and 1-sleeve layouts, with the right anchor
    ''' mirroring the left as c.Width − X; the 2- and 3-sleeve cases leave the array unchanged. Only
    ''' X is written, so Y keeps its starting value.
    ''' </summary>
    Protected Sub UpdateSchnittSymbolAnchor(ByVal c As Object)
        ' A fixed 260-unit zone, the rod-circle diameter used in the disc drawings.
        Dim sizRadKS As Single = 260 ' given variable max f KS based on experience

        Select Case MuffenAnzahl
            Case 0
                If MitKreisscheibe Then
                    ' Midway between the left bolt and the left edge of a 260-unit zone centred in
                    ' the bounding box. Example: Margin 20, s 1, box width 600: 20 + 43 + (300 −
                    ' 130 − 43)/2 = 126.5.
                    arrSchnittSymbolAnchor(0).X = Margin + GabelAchseOffset * s + (sizBoundBox.Width / 2 - sizRadKS / 2 * s - GabelAchseOffset * s) / 2
                    arrSchnittSymbolAnchor(1).X = c.Width - arrSchnittSymbolAnchor(0).X
                Else
                    arrSchnittSymbolAnchor(0).X = Margin + GabelAchseOffset * s + systemLaenge / 2 * s
                End If
            Case 1
                ' This reduces to Margin + 224·s + (W/2 − 220·s)/2 for box width W. Example:
                ' Margin 20, s 1, W 600: 20 + 224 + 40 = 284.
                arrSchnittSymbolAnchor(0).X = Margin + sizGabel.Width * s + sizKontMutter.Width * s + (((sizBoundBox.Width / 2) - (sizMuffeOhneSegel.Width / 2) * s) - sizKontMutter.Width * s - sizGabel.Width * s + sizKontMutter.Width * s) / 2
                arrSchnittSymbolAnchor(1).X = c.Width - arrSchnittSymbolAnchor(0).X
            Case 2
            Case 3
        End Select
    End Sub
#End Region
End Class
