Imports System.Drawing.Drawing2D

Namespace PulseButton

    ''' <summary>
    ''' A round or rounded button filled from ButtonColorTop to ButtonColorBottom with its Image in
    ''' the middle, around which NumberOfPulses rings of PulseColor keep spreading outward and fading,
    ''' PulseSpeed fast, to draw the eye. FocusColor rims the button while it has the focus.
    ''' </summary>
    Public Class PulseButton
        Inherits Button

        ''' <summary>
        ''' Rectangle is drawn with corners rounded by CornerRadius; Ellipse fills the button area.
        ''' </summary>
        Public Enum Shape
            Rectangle
            Ellipse
        End Enum

        Private _ButtonColorTop As Color = Color.CornflowerBlue
        Private _ButtonColorBottom As Color = Color.DodgerBlue
        Private _FocusColor As Color = Color.Orange
        Private _PulseColor As Color = Color.Black
        Private _CornerRadius As Integer = 5
        Private _NumberOfPulses As Integer = 2
        ''' <summary>
        ''' The default 0.3 moves the phase 0.03 each 50 ms tick, so a ring takes about 33 ticks to
        ''' cross the ring space.
        ''' </summary>
        Private _PulseSpeed As Single = 0.3F
        Private _ShapeType As Shape = Shape.Ellipse
        ''' <summary>
        ''' How far the first ring has spread, from 0 at the button's edge to 1 at the control's.
        ''' </summary>
        Private _Phase As Single = 0
        ''' <summary>
        ''' This timer drives the animation; Tick runs on the UI thread, so it can call Invalidate
        ''' directly.
        ''' </summary>
        Private WithEvents _Timer As New Timer With {.Interval = 50}

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property ButtonColorTop As Color
            Get
                Return _ButtonColorTop
            End Get
            Set(ByVal value As Color)
                _ButtonColorTop = value
                Invalidate()
            End Set
        End Property

        Public Property ButtonColorBottom As Color
            Get
                Return _ButtonColorBottom
            End Get
            Set(ByVal value As Color)
                _ButtonColorBottom = value
                Invalidate()
            End Set
        End Property

        Public Property FocusColor As Color
            Get
                Return _FocusColor
            End Get
            Set(ByVal value As Color)
                _FocusColor = value
                Invalidate()
            End Set
        End Property

        Public Property PulseColor As Color
            Get
                Return _PulseColor
            End Get
            Set(ByVal value As Color)
                _PulseColor = value
                Invalidate()
            End Set
        End Property

        Public Property CornerRadius As Integer
            Get
                Return _CornerRadius
            End Get
            Set(ByVal value As Integer)
                ' A negative radius is taken as 0, which draws square corners.
                _CornerRadius = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        Public Property NumberOfPulses As Integer
            Get
                Return _NumberOfPulses
            End Get
            Set(ByVal value As Integer)
                ' A value of 0 stops the phase from moving and draws no rings; negative values are
                ' taken as 0.
                _NumberOfPulses = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        Public Property PulseSpeed As Single
            Get
                Return _PulseSpeed
            End Get
            Set(ByVal value As Single)
                ' No repaint is needed; the next tick uses the new speed.
                _PulseSpeed = value
            End Set
        End Property

        Public Property ShapeType As Shape
            Get
                Return _ShapeType
            End Get
            Set(ByVal value As Shape)
                _ShapeType = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' The animation runs only while the control has a window handle; OnHandleDestroyed
            ' stops it again.
            _Timer.Start()
        End Sub

        Protected Overrides Sub OnHandleDestroyed(ByVal e As EventArgs)
            _Timer.Stop()
            MyBase.OnHandleDestroyed(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _Timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub _Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Timer.Tick
            ' A disabled, hidden or ring-free button keeps its phase, so the rings go on from
            ' where they stopped.
            If Not Enabled OrElse Not Visible OrElse _NumberOfPulses = 0 Then Return
            ' From phase 0.99 with speed 0.3, 0.99 + 0.03 = 1.02, and Mod 1 gives 0.02.
            _Phase = (_Phase + _PulseSpeed * 0.1F) Mod 1.0F
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            ' Everything is drawn here, so the corners outside the shape and the ring space are
            ' cleared to the parent's colour.
            g.Clear(If(Parent IsNot Nothing, Parent.BackColor, BackColor))
            g.SmoothingMode = SmoothingMode.AntiAlias

            ' The button keeps a fifth of the control free on each side for the rings.
            Dim pulseSpace As Single = Math.Min(Width, Height) / 5.0F
            ' A 100 by 60 control gives pulseSpace 12 and a button at (12, 12) that is 75 by 35.
            Dim button As New RectangleF(pulseSpace, pulseSpace, Width - 2 * pulseSpace - 1, Height - 2 * pulseSpace - 1)
            ' A control too small for a button shows only the cleared background, without image or
            ' text.
            If button.Width < 1 OrElse button.Height < 1 Then Return

            If Enabled Then
                For i As Integer = 0 To _NumberOfPulses - 1
                    ' The rings are spread evenly over the cycle; with two rings and phase 0.3
                    ' their spreads are 0.3 and 0.8.
                    Dim spread As Single = (_Phase + CSng(i) / _NumberOfPulses) Mod 1.0F
                    Dim ring As RectangleF = button
                    ' At spread 0 the ring lies on the button's edge; at spread 1 it reaches the
                    ' control's edge.
                    ring.Inflate(spread * pulseSpace, spread * pulseSpace)
                    ' The alpha falls as the ring spreads: spread 0.8 gives 255 × 0.2 = 51.
                    Using pen As New Pen(Color.FromArgb(CInt(255 * (1 - spread)), _PulseColor), 2)
                        g.DrawPath(pen, GetShape(ring))
                    End Using
                Next
            End If

            ' The rings are drawn before the button, so the button hides the parts of them that
            ' fall inside it.
            Using path As GraphicsPath = GetShape(button)
                Using brush As New LinearGradientBrush(button, _ButtonColorTop, _ButtonColorBottom, LinearGradientMode.Vertical)
                    g.FillPath(brush, path)
                End Using
                ' With the focus the rim is FocusColor and 2 pixels wide; otherwise it is a
                ' 1-pixel darker shade of the bottom colour.
                Using pen As New Pen(If(Focused, _FocusColor, ControlPaint.Dark(_ButtonColorBottom)), If(Focused, 2, 1))
                    g.DrawPath(pen, path)
                End Using
            End Using

            If Image IsNot Nothing Then
                ' The image is shrunk to fit 70% of the button and never enlarged; a 64-pixel
                ' square in a 75 by 35 button scales to 24.5 pixels.
                Dim scale As Single = Math.Min(1.0F, Math.Min(button.Width * 0.7F / Image.Width, button.Height * 0.7F / Image.Height))
                Dim w As Single = Image.Width * scale
                Dim h As Single = Image.Height * scale
                If Enabled Then
                    g.DrawImage(Image, button.X + (button.Width - w) / 2, button.Y + (button.Height - h) / 2, w, h)
                Else
                    ControlPaint.DrawImageDisabled(g, Image, CInt(button.X + (button.Width - w) / 2), CInt(button.Y + (button.Height - h) / 2), BackColor)
                End If
            End If
            If Text <> "" Then
                ' The text wraps inside the button rectangle, is drawn over the image, and is grey
                ' while the button is disabled.
                TextRenderer.DrawText(g, Text, Font, Rectangle.Round(button), If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
            End If
        End Sub

        Private Function GetShape(ByVal bounds As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            If _ShapeType = Shape.Ellipse Then
                path.AddEllipse(bounds)
            ElseIf _CornerRadius = 0 Then
                path.AddRectangle(bounds)
            Else
                ' The corner diameter is limited by the shorter side so the arcs do not overlap;
                ' radius 20 on a 35-high button gives d = 35.
                Dim d As Single = Math.Min(2 * _CornerRadius, Math.Min(bounds.Width, bounds.Height))
                ' GraphicsPath joins the four quarter arcs, top-left, top-right, bottom-right,
                ' bottom-left, with straight edges, and CloseFigure adds the last one.
                path.AddArc(bounds.X, bounds.Y, d, d, 180, 90)
                path.AddArc(bounds.Right - d, bounds.Y, d, d, 270, 90)
                path.AddArc(bounds.Right - d, bounds.Bottom - d, d, d, 0, 90)
                path.AddArc(bounds.X, bounds.Bottom - d, d, d, 90, 90)
                path.CloseFigure()
            End If
            Return path
        End Function

    End Class

End Namespace
