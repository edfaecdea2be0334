Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>
''' Round button: a circle shaded from ColorUp1 to ColorUp2, filled with ColorDown while pressed,
''' edged with ColorLine, with its Image centred on it.
''' </summary>
Public Class RoundButton

    Inherits Control

    Private _Image As Image
    Private _ColorDown As Color = Color.LightSteelBlue
    Private _ColorLine As Color = Color.Blue
    Private _ColorUp1 As Color = Color.White
    Private _ColorUp2 As Color = Color.SkyBlue
    ''' <summary>
    ''' Set only between a left-button press and the next button release; OnPaint uses it to choose
    ''' the ColorDown fill over the gradient.
    ''' </summary>
    Private _Pressed As Boolean = False

    Sub New()
        ' With UserPaint and AllPaintingInWmPaint, OnPaint draws the whole control into a double
        ' buffer; ResizeRedraw repaints on every resize, so the circle follows the size.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property Image() As Image
        Get
            Return _Image
        End Get
        Set(ByVal value As Image)
            _Image = value
            ' Each setter repaints so the change shows at once.
            Invalidate()
        End Set
    End Property

    Public Property ColorDown() As Color
        Get
            Return _ColorDown
        End Get
        Set(ByVal value As Color)
            _ColorDown = value
            Invalidate()
        End Set
    End Property

    Public Property ColorLine() As Color
        Get
            Return _ColorLine
        End Get
        Set(ByVal value As Color)
            _ColorLine = value
            Invalidate()
        End Set
    End Property

    Public Property ColorUp1() As Color
        Get
            Return _ColorUp1
        End Get
        Set(ByVal value As Color)
            _ColorUp1 = value
            Invalidate()
        End Set
    End Property

    Public Property ColorUp2() As Color
        Get
            Return _ColorUp2
        End Get
        Set(ByVal value As Color)
            _ColorUp2 = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' A right or middle press clears the pressed look instead of setting it.
        _Pressed = (e.Button = MouseButtons.Left)
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' Any button's release ends the pressed look.
        _Pressed = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        ' One pixel is taken off each side so the pen's outline stays inside the client area, e.g.
        ' a 30×30 control gives bounds 0,0 to 29,29.
        Dim circle As New Rectangle(0, 0, Width - 1, Height - 1)
        ' A control 1 pixel or less in either size would give an empty rectangle, which the
        ' gradient brush cannot take; then only the image is drawn.
        If circle.Width > 0 AndAlso circle.Height > 0 Then
            If _Pressed Then
                Using b As New SolidBrush(_ColorDown)
                    g.FillEllipse(b, circle)
                End Using
            Else
                Using b As New LinearGradientBrush(circle, _ColorUp1, _ColorUp2, LinearGradientMode.Vertical)
                    g.FillEllipse(b, circle)
                End Using
            End If
            Using p As New Pen(_ColorLine)
                g.DrawEllipse(p, circle)
            End Using
        End If
        If _Image IsNot Nothing Then
            ' Integer division centres the image at its own size, e.g. width 40 and image 16 give
            ' x = 12; a larger image gets a negative offset and is clipped.
            g.DrawImage(_Image, (Width - _Image.Width) \ 2, (Height - _Image.Height) \ 2, _Image.Width, _Image.Height)
        End If
        ' The base call raises Paint, so handlers draw on top of the button.
        MyBase.OnPaint(e)
    End Sub

End Class
