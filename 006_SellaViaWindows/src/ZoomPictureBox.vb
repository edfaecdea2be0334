' A PictureBox that zooms with the mouse wheel about the cursor, pans by left-button dragging,
' copies the current view with Ctrl+C and resets with F2. All of this works through one transform
' matrix, mat, which is applied when drawing the image at the origin. The matrix is used only
' while SizeMode is Normal; in other modes the base class paints. The control takes focus when the
' mouse enters, so wheel and key events reach it.
Imports System.Drawing.Drawing2D

Partial Public Class ZoomPictureBox
    Inherits System.Windows.Forms.PictureBox

    Private mat As New Matrix
    ''' <summary>
    ''' A snapshot of mat taken when a drag starts; each mouse move rebuilds mat from this snapshot.
    ''' </summary>
    Private matBase As Matrix

    Private _scale As Single = 1
    Private _MaxScale As Single = 50
    Private _MinScale As Single = 0.01
    '用于平移的变量
    Private _IsMoving As Boolean = False
    Private _P As New PointF

    Public Property MaxScale() As Single
        Get
            Return _MaxScale
        End Get
        Set(ByVal value As Single)
            ' Out-of-range values are ignored without error, keeping MaxScale between MinScale and
            ' 100.
            If value >= _MinScale And value <= 100 Then
                _MaxScale = value
            End If
        End Set
    End Property

    Public Property MinScale() As Single
        Get
            Return _MinScale
        End Get
        Set(ByVal value As Single)
            If value >= 0.01 And value < _MaxScale Then
                _MinScale = value
            End If
        End Set
    End Property

    Public Property Scale() As Single
        Get
            Return _scale
        End Get
        Set(ByVal value As Single)
            If value >= _MinScale And value <= _MaxScale Then
                _scale = value
                ' This replaces mat with a pure scale, so any earlier pan or zoom centre is
                ' discarded.
                mat = New Matrix
                mat.Scale(_scale, _scale)
                Me.Invalidate()
            End If
        End Set
    End Property

    '重写OnPaint事件
    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        If Me.SizeMode <> PictureBoxSizeMode.Normal Then
            MyBase.OnPaint(pe)
            Exit Sub
        End If
        pe.Graphics.Clear(Me.BackColor)
        If Me.Image Is Nothing Then Return
        pe.Graphics.Transform = mat
        pe.Graphics.DrawImage(Me.Image, 0, 0)
    End Sub

    '重写OnMouseWheel事件
    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If Me.Image Is Nothing Then Return '如果没有图片则退出
        Dim factor As Single
        Dim p As PointF  '以鼠标所在位置为中心缩放,求出相对坐标
        If e.Delta > 0 Then
            factor = 1.1
            ' The factor is clamped so _scale lands exactly on the limit. At 49.5 with MaxScale
            ' 50, a factor of 1.1 would give 54.45, so the factor becomes 50 / 49.5 and _scale
            ' ends at 50.
            If _scale * factor > _MaxScale Then factor = _MaxScale / _scale
        Else
            factor = 0.9
            If _scale * factor < _MinScale Then factor = _MinScale / _scale
        End If
        _scale = factor * _scale
        p = New PointF(e.X, e.Y)

        '将p变换到原坐标系
        If mat.IsInvertible() Then
            ' Prepending a translation to the cursor onto the inverse of mat leaves the cursor's
            ' image-space position as the matrix offset.
            Dim mtemp As Matrix = mat.Clone
            mtemp.Invert()
            Dim mat2 As New Matrix
            mat2.Translate(p.X, p.Y)
            mtemp.Multiply(mat2)
            p.X = mtemp.OffsetX
            p.Y = mtemp.OffsetY
        Else
            Exit Sub
        End If
        ' These three calls are prepended, so the image point p is moved to the origin, scaled and
        ' moved back before mat applies. As a result, the image point under the cursor stays under
        ' it.
        mat.Translate(p.X, p.Y)
        mat.Scale(factor, factor)
        mat.Translate(-p.X, -p.Y)

        Me.Invalidate()
    End Sub

    '重写OnMouseEnter事件
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        If Me.Focused = False Then
            Me.Focus()
        End If
    End Sub

    '重写OnMouseDown并且处理鼠标平移
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)

        If e.Button <> MouseButtons.Left Or Me.Image Is Nothing Then Return

        '设置平移的变量
        _IsMoving = True
        _P.X = e.X
        _P.Y = e.Y
        matBase = mat.Clone
        ' _P becomes the image point under the cursor, found by the same inverse mapping as the
        ' wheel zoom.
        If mat.IsInvertible Then
            Dim mtemp As Matrix = mat.Clone
            mtemp.Invert()
            Dim mat2 As New Matrix
            mat2.Translate(_P.X, _P.Y)
            mtemp.Multiply(mat2)
            _P.X = mtemp.OffsetX
            _P.Y = mtemp.OffsetY
        Else
            Exit Sub
        End If
    End Sub

    '重写OnMouseUp
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        _IsMoving = False
    End Sub


    '重写OnMouseMove,并且处理鼠标平移
    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If _IsMoving Then
            ' mat3 ends with an offset equal to the image point now under the cursor, measured
            ' through matBase, minus _P. Prepending that translation to matBase keeps the grabbed
            ' image point under the cursor.
            Dim mat2 As New Matrix
            mat2.Translate(e.X, e.Y)
            Dim mat3 As New Matrix
            mat3.Translate(_P.X, _P.Y)
            mat3.Invert()
            Dim mat4 As Matrix
            mat4 = matBase.Clone
            mat4.Invert()

            mat4.Multiply(mat2)
            mat3.Multiply(mat4)
            mat2.Dispose()
            mat4.Dispose()

            mat.Dispose()
            mat = matBase.Clone
            mat.Translate(mat3.OffsetX, mat3.OffsetY)
            mat3.Dispose()
            Me.Invalidate()
        End If

    End Sub

    '重写OnKeyDown事件,处理CTRL+C,F2
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.Control Then  'control键
            Select Case e.KeyCode
                Case Keys.C  'c
                    If Me.Image Is Nothing Then Exit Sub
                    ' The copy is the visible view at the control's size with the current
                    ' transform, not the whole source image. Passing True keeps it on the
                    ' clipboard after the application exits.
                    Dim bmp As New Bitmap(Me.Width, Me.Height)
                    Dim g As Graphics
                    g = Graphics.FromImage(bmp)
                    g.Transform = mat
                    g.DrawImage(Me.Image, 0, 0)
                    g.Dispose()
                    If Not bmp Is Nothing Then
                        Clipboard.SetDataObject(bmp, True)
                    End If
            End Select
        Else
            ' F2 is handled only without Ctrl; it restores the identity transform and a scale of
            ' 1.
            Select Case e.KeyCode
                Case Keys.F2
                    mat = New Matrix
                    _scale = 1
                    Me.Invalidate()
            End Select

        End If
    End Sub

End Class
