' A self-drawn toggle control that paints one of two caller-supplied images centred on its
' surface, with the image's top-left pixel colour treated as transparent. Each paint goes into a
' reused offscreen bitmap, which is then copied to the screen in one step. Pressing the mouse
' draws the image one pixel up and to the left. Releasing the mouse flips the expand state,
' repaints and raises ExpandChanged with the new state.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Public Class ExpandButton

    Inherits Control

    Private _CollapsImage As Image
    Private _ExpandImage As Image
    Private _Transparent As Boolean = True
    Private _bPushed As Boolean = False
    Private _bmpOffscreen As Bitmap
    Private _expand As Boolean = True

    Public Event ExpandChanged As ExpandChangedEventHandler
    Public Delegate Sub ExpandChangedEventHandler(ByVal sender As Object, ByVal e As ExpandChangedEventArgs)

    Public Property CollapsImage() As Image
        Get
            Return _CollapsImage
        End Get
        Set(ByVal value As Image)
            _CollapsImage = value
        End Set
    End Property

    Public Property ExpandImage() As Image
        Get
            Return _ExpandImage
        End Get
        Set(ByVal value As Image)
            _ExpandImage = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the field check in other setters, this repaints and raises ExpandChanged on every
    ''' assignment, even when the value is unchanged.
    ''' </summary>
    Public Property Expand As Boolean
        Get
            Return _expand
        End Get
        Set(value As Boolean)
            _expand = value
            Invalidate()
            OnExpandChanged()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        ' The offscreen bitmap is created at the current client size and reused until that
        ' size changes.
        If _bmpOffscreen Is Nothing OrElse _bmpOffscreen.Width <> ClientSize.Width OrElse _bmpOffscreen.Height <> ClientSize.Height Then
            If _bmpOffscreen IsNot Nothing Then _bmpOffscreen.Dispose()
            _bmpOffscreen = New Bitmap(ClientSize.Width, ClientSize.Height)
        End If
        Dim offGraphics As Graphics = Graphics.FromImage(_bmpOffscreen)
        offGraphics.Clear(BackColor)

        Dim currentImage As Image
        ' While expanded the CollapsImage is shown, and while collapsed the ExpandImage, so each
        ' image shows the state a click leads to.
        If _expand Then
            currentImage = _CollapsImage
        Else
            currentImage = _ExpandImage
        End If

        Dim num As Integer = 0
        If Not _bPushed Then
            num = 1
        End If
        If Not currentImage Is Nothing Then
            ' VB division gives a Double and CInt rounds halves to even. A width of 24 with a
            ' 16-pixel image gives X = 4 + 1 = 5 unpushed and 4 pushed. A width of 25 gives 5.5
            ' unpushed, rounded to 6.
            Dim X As Integer = CInt((((Me.Width - currentImage.Width) / 2) + num))
            Dim Y As Integer = CInt((((Me.Height - currentImage.Height) / 2) + num))
            Dim destRect As New Rectangle(X, Y, currentImage.Width, currentImage.Height)
            Dim imageAttr As New ImageAttributes
            ' Pixels matching the colour at (0, 0) of the image are skipped, so the cleared
            ' BackColor shows through there.
            imageAttr.SetColorKey(Me.BackgroundImageColor(currentImage), Me.BackgroundImageColor(currentImage))
            offGraphics.DrawImage(currentImage, destRect, 0, 0, currentImage.Width, currentImage.Height, GraphicsUnit.Pixel, imageAttr)
            imageAttr.Dispose()

        End If

        offGraphics.Dispose()
        e.Graphics.DrawImage(_bmpOffscreen, 0, 0)
        MyBase.OnPaint(e)
    End Sub


    ''' <summary>
    ''' Left empty so nothing paints underneath; OnPaint clears its bitmap to BackColor itself.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(pevent As PaintEventArgs)
    End Sub


    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        _bPushed = True
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        _bPushed = False
        ' The state flips on release of any mouse button, wherever the pointer is when it is
        ' released.
        _expand = Not _expand
        Invalidate()
        OnExpandChanged()
        MyBase.OnMouseUp(e)
    End Sub

    Private Function BackgroundImageColor(ByVal sourceImage As Image) As Color
        ' The image is copied into a new Bitmap so GetPixel works for any Image; the copy is
        ' disposed on return.
        Using img As New Bitmap(sourceImage)
            Return img.GetPixel(0, 0)
        End Using
    End Function

    Protected Sub OnExpandChanged()
        RaiseEvent ExpandChanged(Me, New ExpandChangedEventArgs(_expand))
    End Sub

End Class
