' Draws parts of the 2D preview with GDI+ and places the cut-symbol anchors. The drawing methods
' share the fields gs, path, p, s and LinGradBrush: each saves the Graphics state into gs, reuses
' path, widens p when bDickeLinie is set, and finally resets p.Width to 0 and restores gs. Holes
' are made by excluding their ellipses from the clip before the fill and outline. The clip is then
' reset so the hole outlines are drawn in full. The full disk also rotates the coordinate frame
' once per entry of arrWinkel to place its axle holes.
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Math
Imports SellaVia
Imports SellaVia.Language

Partial Public Class cPreview2D_Kreuzverband


	''' <summary>
	''' Builds a closed outline. A base line runs from anchor.X+40s to anchor.X-40s at the anchor's
	''' height, a slanted edge rises to (X-20s, Y-35s), and an arc of radius 20s centred 30s above
	''' the anchor sweeps 210° to 330° over the top. Example: with s=1 and anchor (100,100), the
	''' base spans 140 to 60, the edge ends at (80,65) and the arc peaks at (100,50).
	''' </summary>
	Protected Sub DrawTalvarenSegel(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)


		gs = g.Save()
		path.Reset()

		' p is a shared pen, so its width is set back to 0 at the end of the method.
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
		
		path.AddArc(ptAnchor.X - 20 * s, ptAnchor.Y - 50 * s, 40 * s, 40 * s, 210, 120)
		path.CloseFigure()
		
		Dim segelPath As New Drawing2D.GraphicsPath()
		' A hole of radius 7s centred 35s above the anchor is excluded from the clip, so the fill
		' and outline skip it.
		segelPath.AddEllipse(ptAnchor.X - 7 * s, ptAnchor.Y - 42 * s, 14 * s, 14 * s)
		Dim clipReg As New Region(segelPath)
		g.ExcludeClip(clipReg)
		clipReg.Dispose()

        If bShadowed Then
            ' The gradient runs vertically from white at the top of the rectangle to
            ' ShadowedDarkColor at its bottom. The rectangle starts at the anchor and has the size
            ' sizMuffeOhneSegel times s.
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(ptAnchor.X, ptAnchor.Y, sizMuffeOhneSegel.Width * s, sizMuffeOhneSegel.Height * s), Color.White, ShadowedDarkColor, 90)
            g.FillPath(LinGradBrush, path)
        Else
            Using br As New SolidBrush(FillColor_Brighter)
                g.FillPath(br, path)
            End Using
        End If

		g.DrawPath(p, path)

		' The clip is reset before the hole's outline is drawn, because much of that outline lies
		' inside the excluded area.
		g.ResetClip()
		g.DrawPath(p, segelPath)
		segelPath.Dispose()

		p.Width = 0

		g.Restore(gs)

	End Sub
	
	''' <summary>
	''' Draws a disk 346 units across, centred on the anchor, with a 132-unit centre hole and two
	''' 30-unit axle holes 130 units left and right of the centre, all scaled by s. Example: with
	''' s=0.5 the disk radius is 86.5 and the axles sit at anchor.X ± 65.
	''' </summary>
	Protected Sub DrawTalvarenKreisscheibe_Basic(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)
	
		gs = g.Save()
		path.Reset()

		If bDickeLinie Then
			p.Width = 2
		End If

		Dim sizKreisscheibe As New SizeF(346, 346)
		Dim sizUmfang As New SizeF(132, 132)
		Dim DistAchsen As Single = 260
		Dim sizAchse As New SizeF(30, 30)
		
		Dim AchsePath As New Drawing2D.GraphicsPath()
		AchsePath.AddEllipse(ptAnchor.X - sizUmfang.Width/2*s, ptAnchor.Y - sizUmfang.Height/2*s, sizUmfang.Width * s, sizUmfang.Height * s)
		Dim clipReg As New Region(AchsePath)
		' Each ExcludeClip narrows the clip further, so after the third call the fill skips all
		' three holes.
		g.ExcludeClip(clipReg)
		
		AchsePath.Reset()
		AchsePath.AddEllipse(ptAnchor.X - DistAchsen/2*s - sizAchse.Width/2*s, ptAnchor.Y - sizAchse.Height/2*s, sizAchse.Width * s, sizAchse.Height * s)
		clipReg = New Region(AchsePath)
		g.ExcludeClip(clipReg)
		
		AchsePath.Reset()
		AchsePath.AddEllipse(ptAnchor.X + DistAchsen/2*s - sizAchse.Width/2*s, ptAnchor.Y - sizAchse.Height/2*s, sizAchse.Width * s, sizAchse.Height * s)
		clipReg = New Region(AchsePath)
		g.ExcludeClip(clipReg)
		
		path.Reset()
		
		path.AddEllipse(ptAnchor.X - sizKreisscheibe.Width/2*s, ptAnchor.Y - sizKreisscheibe.Height/2*s, sizKreisscheibe.Width * s, sizKreisscheibe.Height * s)
	
		If bShadowed Then
			LinGradBrush = new Drawing2D.LinearGradientBrush( new RectangleF(ptAnchor.X - sizKreisscheibe.Width/2*s, ptAnchor.Y - sizKreisscheibe.Height/2*s, sizKreisscheibe.Width * s, sizKreisscheibe.Height * s), Color.White, ShadowedDarkColor, 90)
			g.FillPath(LinGradBrush, path)
		else
			g.FillPath(New SolidBrush(FillColor_Darker), path)
		end if

		g.DrawPath(p, path)
	
		g.ResetClip()
		g.DrawEllipse(p, ptAnchor.X - sizUmfang.Width/2*s, ptAnchor.Y - sizUmfang.Height/2*s, sizUmfang.Width * s, sizUmfang.Height * s)
		g.DrawEllipse(p, ptAnchor.X - DistAchsen/2*s - sizAchse.Width/2*s, ptAnchor.Y - sizAchse.Height/2*s, sizAchse.Width * s, sizAchse.Height * s)
		g.DrawEllipse(p, ptAnchor.X + DistAchsen/2*s - sizAchse.Width/2*s, ptAnchor.Y - sizAchse.Height/2*s, sizAchse.Width * s, sizAchse.Height * s)
		
		Dim KontMutterAnchor As New PointF(0,0)
		Dim GabelAnchor As New PointF(0,0)
		' KontMutterAnchor is the centre of the right axle.
		KontMutterAnchor.X = ptAnchor.X + DistAchsen/2*s
		KontMutterAnchor.Y = ptAnchor.Y

		DrawDetanGabel(g, c, KontMutterAnchor, False)
		' Example: with GabelAchseOffset 20, sizGabel.Width 50 and s=1, GabelAnchor lies 30 units
		' right of the axle.
		GabelAnchor.X = KontMutterAnchor.X - GabelAchseOffset*s + sizGabel.Width*s
		GabelAnchor.Y = ptAnchor.Y
		DrawDetanKontMutter(g, c, GabelAnchor, False)
		
		' Each helper runs once with False and once with True, and every False pass finishes
		' before any True pass.
		DrawDetanGabel(g, c, KontMutterAnchor, True)
		DrawDetanKontMutter(g, c, GabelAnchor, True)

		p.Width = 0

		g.Restore(gs)

	End Sub

	''' <summary>
	''' Centres the disk in c and flips the y axis, so positive angles turn counterclockwise on
	''' screen. Axle hole i sits on the circle of diameter DistAchsen at the running sum
	''' arrWinkel(0)+…+arrWinkel(i).
	''' </summary>
	Protected Sub DrawTalvarenKreisscheibe_Full(ByVal g As Graphics, ByVal c As Object, ByVal ptAnchor As PointF)

		gs = g.Save()
		path.Reset()

		If bDickeLinie Then
			p.Width = 2
		End If

		'	Ursprung in die Bildmitte legen
		g.TranslateTransform(c.Width / 2, c.Height / 2)
		'	Kopie des Kontext retten (wegen Hintergrundbild mit Raster)
		Dim gsRaster As Drawing2D.GraphicsState = g.Save()

		g.ScaleTransform(1,-1)
		'	War ja in allen Koordinaten quasi verkehrt herum
		If KreisscheibeDrehen Then g.RotateTransform(-arrWinkel(0)/2)

		Dim gs2 As Drawing2D.GraphicsState = g.Save()
		' mGs2 keeps the transform after the flip and the optional rotation; screen mode returns
		' to it to undo the hole loop's rotations.
		Dim mGs2 As Drawing2D.Matrix = g.Transform

		'	Breite des Rasters bei Bildmitte ist 3 + 1 mm
		'	Bildmitte liegt folgerichtig auf 3/2 bzw. 1/2 mm
		Dim o As Integer = CInt(printRes / 25.4)

		If prevMode = enPrevGraphicsMode.screen Then
			arrDashPattern(0) = 12
			arrDashPattern(1) = 4
			arrDashPattern(2) = 1
			arrDashPattern(3) = 4
		Else
			If printContr = enPrintControllerType.PagePreview Then
				arrDashPattern(0) = 3
				arrDashPattern(1) = 1
				arrDashPattern(2) = 0.5F
				arrDashPattern(3) = 1
			Else
				' With o=24 the pattern becomes 72, 24, 12, 24 printer dots.
				arrDashPattern(0) = 3 * o
				arrDashPattern(1) = 1 * o
				arrDashPattern(2) = 0.5 * o
				arrDashPattern(3) = 1 * o
			End If
		End If

		Dim KreisscheibeDurchmesser As Single = 346
		Dim UmfangDurchmesser As Single = 132
		Dim DistAchsen As Single = 260
		Dim AchsenDurchmesser As Single = 30

		'	Die Achsenbohrungen noch nicht zeichnen!
		Dim AchsePath As New Drawing2D.GraphicsPath()
		AchsePath.AddEllipse(-UmfangDurchmesser / 2 * s, -UmfangDurchmesser / 2 * s, UmfangDurchmesser * s, UmfangDurchmesser * s)

		Dim clipReg As New Region(AchsePath)
		g.ExcludeClip(clipReg)
		clipReg = New Region(AchsePath)
		' clipReg starts as the centre hole. Each pass adds the axle ellipse at DistAchsen/2 on
		' the local x axis and excludes the region under the current, cumulative rotation.
		Dim i As Integer
		For i = 0 To WinkelAnzahl - 1
			g.RotateTransform(arrWinkel(i))

			AchsePath.Reset()
			AchsePath.AddEllipse(DistAchsen / 2 * s - AchsenDurchmesser / 2 * s, -AchsenDurchmesser / 2 * s, AchsenDurchmesser * s, AchsenDurchmesser * s)
			clipReg.Union(AchsePath)
			g.ExcludeClip(clipReg)
		Next

        path.Reset()
        path.AddEllipse(-KreisscheibeDurchmesser / 2 * s, -KreisscheibeDurchmesser / 2 * s, KreisscheibeDurchmesser * s, KreisscheibeDurchmesser * s)

        ' The colours are in reverse order to the basic disk because the flipped y axis makes the
        ' 90° direction point up the screen.
        If bShadowed Then
            LinGradBrush = New Drawing2D.LinearGradientBrush(New RectangleF(-KreisscheibeDurchmesser / 2 * s, -KreisscheibeDurchmesser / 2 * s, KreisscheibeDurchmesser * s, KreisscheibeDurchmesser * s), ShadowedDarkColor, Color.White, 90)
            g.FillPath(LinGradBrush, path)
        Else
            g.FillPath(New SolidBrush(FillColor_Darker), path)
        End If
	
		g.DrawPath(p, path)

		Dim j As Integer
		If prevMode = enPrevGraphicsMode.screen Then
			' Going back to the transform saved with gs2 drops the rotations from the hole loop, so
			' the first pie starts again at the first axle's direction.
			g.Transform = mGs2

			'	Teilwinkel mit Fokus gelb hinterlegen
			For j = 0 To WinkelAnzahl - 1
				If arrTeilWinkelHasFocus(j) Then
					' The pie is inset by 1 pixel so the disk outline stays visible. The clip
					' still excludes the holes, so the yellow does not cover them.
					Dim PieRect As New Rectangle(CInt(-KreisscheibeDurchmesser / 2 * s + 1), CInt(-KreisscheibeDurchmesser / 2 * s + 1), CInt(KreisscheibeDurchmesser * s - 2), CInt(KreisscheibeDurchmesser * s - 2))
					path.Reset()
					path.AddPie(PieRect, 0, arrWinkel(j))
					path.CloseFigure()
					g.FillPath(New SolidBrush(Color.Yellow), path)
				End If
				' Rotating after each sector makes the next sector start where this one ends.
				g.RotateTransform(arrWinkel(j))
			Next
		End If
		' Setting DashPattern gives the shared pen a custom dash, which is why the style is set
		' back to Solid. This circle through the axle centres is still clipped, so it breaks at
		' each hole.
		p.DashPattern = arrDashPattern
		g.DrawEllipse(p, -DistAchsen / 2 * s, -DistAchsen / 2 * s, DistAchsen * s, DistAchsen * s)
		'Wieder auf durchgezogen umschalten
		p.DashStyle = Drawing2D.DashStyle.Solid
		g.ResetClip()

		' Restoring gs2 brings back the flipped frame and the clip from before the hole
		' exclusions. The centre ring and a ring 10 units wider are then drawn in full.
		g.Restore(gs2)
		g.DrawEllipse(p, -UmfangDurchmesser / 2 * s, -UmfangDurchmesser / 2 * s, UmfangDurchmesser * s, UmfangDurchmesser * s)
		Dim UmfangDurchmesserAussen As Single = UmfangDurchmesser + 10
		g.DrawEllipse(p, -UmfangDurchmesserAussen / 2 * s, -UmfangDurchmesserAussen / 2 * s, UmfangDurchmesserAussen * s, UmfangDurchmesserAussen * s)

		For i = 0 To WinkelAnzahl - 1
			
			' This uses the same cumulative rotation as the hole loop, so each outline falls on
			' its hole.
			g.RotateTransform(arrWinkel(i))
			g.DrawEllipse(p, DistAchsen / 2 * s - AchsenDurchmesser / 2 * s, -AchsenDurchmesser / 2 * s, AchsenDurchmesser * s, AchsenDurchmesser * s)

			If Not ShowGabel Then
				p.DashPattern = arrDashPattern
				If prevMode = enPrevGraphicsMode.screen Then
					' The dashed radial line extends past the disk edge by Margin/2 on screen and
					' by 5 units otherwise.
					g.DrawLine(p, 0, 0, KreisscheibeDurchmesser / 2 * s + CSng(Margin / 2), 0)
				Else
					g.DrawLine(p, 0, 0, KreisscheibeDurchmesser / 2 * s + 5, 0)
				End If
				p.DashStyle = Drawing2D.DashStyle.Solid
			End If

		Next

		p.Width = 0

		' Restoring gs also discards the later saves gsRaster and gs2.
		g.Restore(gs)
		
	End Sub

	''' <summary>
	''' Sets only the X values of the anchors. For MuffenAnzahl 2, 3 or any other value, the anchors
	''' stay unchanged.
	''' </summary>
	Protected Sub UpdateSchnittSymbolAnchor(ByVal c As Object)
		'	0 = Schnittsymbol [erkennbar an ShowKreisscheibe True/False]
		'	1 = Schnittsymbol rechts (wenn angefordert)

		Dim DistAchsen As Single = 260
		'	Abstand der Achsen

		Select Case MuffenAnzahl

		' Example: with Margin 10, s=1, GabelAchseOffset 20 and sizBoundBox.Width 400, anchor 0 is
		' 10+20+(200-130-20)/2 = 55. With c.Width 300, anchor 1 mirrors it at 245. Without the
		' disk, only anchor 0 is set.
		Case 0
			'	Fall A und B; ohne Muffen Breite = Gabelbreite + Entfernung der Achsen zum Innendurchmesser (Abstand)
			If ShowKreisscheibe Then
				'	Fall A: Schnittsymbol in der Mitte zwischen Gabel und Ende der Kreisscheibe
				arrSchnittSymbolAnchor(0).X = Margin + (GabelAchseOffset * s) + (((sizBoundBox.Width / 2) - (DistAchsen / 2) - GabelAchseOffset) / 2) * s
				'	Fall B: Überhang rechts = Breite oberer gestrichelter Umriss - Anker X-Pos
				arrSchnittSymbolAnchor(1).X = c.Width - arrSchnittSymbolAnchor(0).X
			Else
				'	Wenn keine Kreisscheibe angefordert wird, kommt sie früher, nämlich gleich nach dem Kontermutter-Abschnitt
				arrSchnittSymbolAnchor(0).X = Margin + (GabelAchseOffset * s) + (systemLaenge / 2) * s
			End If

		' The +sizKontMutter and -sizKontMutter terms cancel, so anchor 0 is
		' Margin+(sizGabel+sizKontMutter)·s plus half of (sizBoundBox/2 - sizMuffeOhneSegel/2 -
		' sizGabel)·s.
		Case 1
			'	Fall C; komplettes System halbiert
			'	Schnitt-Symbol 1 mittig
			arrSchnittSymbolAnchor(0).X = Margin + (sizGabel.Width) *s + (sizKontMutter.Width) *s + (((sizBoundBox.Width / 2) *s - (sizMuffeOhneSegel.Width / 2) *s - (sizKontMutter.Width) *s - (sizGabel.Width) *s + (sizKontMutter.Width) *s) / 2)
			'	Überhang rechts = Breite oberer gestrichelter Umriss - Anker X-Pos
			arrSchnittSymbolAnchor(1).X = c.Width - arrSchnittSymbolAnchor(0).X

		Case 2
			'	Fall D; oberelastige Muffe

		Case 3
			'	Fall E; unterelastige Muffe

		End Select

	End Sub


	
#Region "Test"
	''' <summary>
	''' Marks the current frame: a black dot at the origin, a red 40-unit arrow along +x and a blue
	''' one along +y. For example, under the flipped frame of the full disk the blue arrow points
	''' up.
	''' </summary>
	Private Sub ShowGS(g As Graphics)
		
		Dim pr As New Pen(Color.Red, 0.2F)
		Dim pb As New Pen(Color.Blue, 0.2F)
		
		g.FillEllipse(New SolidBrush(Color.Black), -1, -1, 2, 2)
		
		g.DrawLine(pr, 0, 0, 40, 0)
		g.DrawLine(pr, 40, 0, 33, 5)
		g.DrawLine(pr, 40, 0, 33, -5)
		g.DrawLine(pb, 0, 0, 0, 40)
		g.DrawLine(pb, 0, 40, 5, 33)
		g.DrawLine(pb, 0, 40, -5, 33)
		
	End Sub
#End Region
	
End Class
