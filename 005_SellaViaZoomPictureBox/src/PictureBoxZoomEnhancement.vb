' Attaches pan, wheel zoom and F2 reset to an existing PictureBox by subscribing to its events and
' forwarding them to a private Zoom instance. A mouse press records the drag start, left-button
' moves pan, the wheel zooms about the cursor, and each change invalidates the box so it repaints.
' The matrix is only exposed, never applied to drawing here, so the box's paint code has to use
' TransformationMatrix itself.
Imports System.Windows.Forms

Class PictureBoxZoomEnhancement
    Implements IPictureBoxZoomEnhancement

    Private myZoom As IZoom = New Zoom()

    Private _pictureBox As PictureBox

    Sub New(ByVal pictureBox As PictureBox)

        ' With no box, no handlers are attached and the instance only answers matrix and point
        ' queries.
        If pictureBox Is Nothing Then
            Return
        End If
        _pictureBox = pictureBox

        AddHandler pictureBox.MouseEnter, AddressOf pictureBox_MouseEnter

        AddHandler pictureBox.MouseDown, AddressOf pictureBox_MouseDown

        AddHandler pictureBox.MouseUp, AddressOf pictureBox_MouseUp

        AddHandler pictureBox.MouseMove, AddressOf pictureBox_MouseMove

        AddHandler pictureBox.MouseWheel, AddressOf pictureBox_MouseWheel

        AddHandler pictureBox.KeyDown, AddressOf pictureBox_KeyDown
    End Sub

    Public ReadOnly Property TransformationMatrix As Drawing2D.Matrix Implements IPictureBoxZoomEnhancement.TransformationMatrix
        Get
            Return myZoom.TransformationMatrix
        End Get
    End Property

#Region " Coordinates Calculation "

    ''' <summary>
    ''' Calculates corresponding world coordinates to the given point.
    ''' </summary>
    ''' <param name="p"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetWorldPoint(ByVal p As PointF) As PointF Implements IPictureBoxZoomEnhancement.GetWorldPoint

        Return myZoom.GetWorldPoint(p)

    End Function

#End Region

#Region " Handlers "

    Private Sub pictureBox_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)

        ' Keyboard input goes to the focused control, so focusing on entry lets F2 reach the
        ' KeyDown handler.
        If _pictureBox.Focused = False Then
            _pictureBox.Focus()
        End If

    End Sub

    Private Sub pictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        myZoom.StartMove(e.Location)

    End Sub

    Private Sub pictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        myZoom.EndMove()

    End Sub

    Private Sub pictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Equals needs exactly the left button, so a drag with another button also held does not
        ' pan.
        If e.Button.Equals(MouseButtons.Left) Then
            myZoom.Move(e.Location)
            _pictureBox.Invalidate()
        End If

    End Sub

    Private Sub pictureBox_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        myZoom.ZoomAtPoint(e.Location, e.Delta)
        _pictureBox.Invalidate()

    End Sub

    Private Sub pictureBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyData = Keys.F2 Then

            myZoom.SetDefault()
            _pictureBox.Invalidate()

        End If

    End Sub
#End Region

End Class
