' PictureBox subclass with built-in pan and zoom: mouse overrides feed the same Zoom calls as the
' enhancement class and invalidate, and OnPaint sets the matrix as the Graphics transform. Because
' the transform is set before the base paint, the Image is drawn zoomed, and the ZoomPaint
' callback then draws in world coordinates on that same Graphics.
Imports System.Windows.Forms
Imports System.Drawing

Public Class ZoomPictureBox
    Inherits PictureBox

    Private myZoom As IZoom = New Zoom()

#Region " Properties/Event "

    ''' <summary>
    ''' Fires if OnPaint happens,
    ''' thus we can draw graphics with applied Transformation
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="pe"></param>
    ''' <remarks></remarks>
    Public Delegate Sub ZoomPaintHandler(ByVal sender As Object, ByVal pe As System.Windows.Forms.PaintEventArgs)

    ''' <summary>
    ''' A single delegate rather than an event, so assigning it replaces any earlier handler.
    ''' </summary>
    Private _ZoomPaint As ZoomPaintHandler
    ''' <summary>
    ''' Fires if OnPaint happens,
    ''' thus we can draw graphics with applied Transformation
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ZoomPaint() As ZoomPaintHandler
        Get
            Return _ZoomPaint
        End Get
        Set(ByVal value As ZoomPaintHandler)
            _ZoomPaint = value
        End Set
    End Property
#End Region

#Region " Coordinates Calculation "

    ''' <summary>
    ''' Calculates corresponding world coordinates to the given point.
    ''' </summary>
    ''' <param name="p"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetWorldPoint(ByVal p As PointF) As PointF

        Return myZoom.GetWorldPoint(p)

    End Function

#End Region

#Region " Handlers "

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)

        MyBase.OnMouseEnter(e)
        ' Keyboard input goes to the focused control, so this lets F2 reach OnKeyDown.
        If Focused = False Then
            Me.Focus()
        End If

    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)

        MyBase.OnMouseDown(e)
        myZoom.StartMove(e.Location)

    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)

        MyBase.OnMouseUp(e)
        myZoom.EndMove()

    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)

        MyBase.OnMouseMove(e)
        ' Exact match on the left button; pressing any button still starts a move, but only left
        ' drags pan.
        If e.Button.Equals(MouseButtons.Left) Then
            myZoom.Move(e.Location)
            Invalidate()
        End If

    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)

        MyBase.OnMouseWheel(e)
        myZoom.ZoomAtPoint(e.Location, e.Delta)
        Invalidate()

    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)

        pe.Graphics.Transform = myZoom.TransformationMatrix

        MyBase.OnPaint(pe)

        If Not _ZoomPaint Is Nothing Then
            _ZoomPaint.Invoke(Me, pe)
        End If

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' KeyData must be exactly F2, so Shift+F2 and similar do not reset the view; MinScale and
        ' MaxScale survive the reset.
        If e.KeyData = Keys.F2 Then

            myZoom.SetDefault()
            Invalidate()

        End If

        MyBase.OnKeyDown(e)

    End Sub
#End Region

End Class
