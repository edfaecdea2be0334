' Keeps a world-to-screen matrix for panning and zooming and maps screen points back to world
' points through its inverse. Zooming scales about the world point under the cursor and tracks a
' cumulative scale clamped between MinScale and MaxScale. Panning expects StartMove, then Move
' calls, then EndMove: StartMove snapshots the matrix and the world point under the cursor, and
' each Move rebuilds the matrix from that snapshot so that point follows the cursor without drift.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Class Zoom
    Implements IZoom

    Private _transformationMatrix As New Drawing2D.Matrix

    Private _matBase As Drawing2D.Matrix

    Private _scale As Double = 1

    Private _IsMoving As Boolean = False
    Private _P As New PointF

    Private _MaxScale As Double = 50
    Private _MinScale As Double = 0.01

    Public ReadOnly Property TransformationMatrix As Matrix Implements IZoom.TransformationMatrix
        Get
            ' The live instance is returned; Move and SetDefault swap in a new object, so a held
            ' reference goes stale.
            Return _transformationMatrix
        End Get
    End Property

#Region " Properties "

    Public Property MaxScale As Double Implements IZoom.MaxScale
        Get
            Return _MaxScale
        End Get
        Set(ByVal value As Double)
            _MaxScale = value
        End Set
    End Property

    Public Property MinScale As Double Implements IZoom.MinScale
        Get
            Return _MinScale
        End Get
        Set(ByVal value As Double)
            _MinScale = value
        End Set
    End Property

    Public Function GetWorldPoint(ByVal p As PointF) As PointF Implements IZoom.GetWorldPoint

        ' The product's offset is the inverse applied to p, e.g. scale 2 and offset (10, 20) take
        ' screen (30, 40) to world (10, 10); a singular matrix yields Nothing, the default PointF
        ' (0, 0).
        If (_transformationMatrix.IsInvertible) Then

            Dim mInv As Matrix = _transformationMatrix.Clone
            mInv.Invert()

            Dim mTranslate As New Matrix
            mTranslate.Translate(p.X, p.Y)
            mInv.Multiply(mTranslate)

            p.X = mInv.OffsetX
            p.Y = mInv.OffsetY

            Return p
        Else
            Return Nothing
        End If

    End Function

    Public Sub ZoomAtPoint(ByVal point As PointF, ByVal deltaZoom As Double) Implements IZoom.ZoomAtPoint

        Dim currentScale As Single
        If deltaZoom > 0 Then

            currentScale = 1.1
            ' Clamp so _scale lands on the limit: with _scale 48, 48 * 1.1 = 52.8 exceeds 50, so
            ' the factor becomes 50 / 48.
            If (_scale * currentScale > _MaxScale) Then
                currentScale = _MaxScale / _scale
            End If

        Else

            currentScale = 0.9
            If (_scale * currentScale < _MinScale) Then
                currentScale = _MinScale / _scale
            End If

        End If

        _scale = currentScale * _scale

        Dim worldPoint As PointF? = GetWorldPoint(New PointF(point.X, point.Y))
        If worldPoint Is Nothing Then
            Return
        End If

        ' Under the default prepend order these calls scale about worldPoint, so it keeps its
        ' screen position.
        _transformationMatrix.Translate(worldPoint.Value.X, worldPoint.Value.Y)
        _transformationMatrix.Scale(currentScale, currentScale)
        _transformationMatrix.Translate(-worldPoint.Value.X, -worldPoint.Value.Y)

    End Sub
#End Region

#Region " Move "

    Public Sub StartMove(ByVal startPoint As PointF) Implements IZoom.StartMove

        _IsMoving = True

        _matBase = _transformationMatrix.Clone

        Dim worldPoint As PointF? = GetWorldPoint(startPoint)
        If worldPoint Is Nothing Then
            Return
        End If

        _P.X = worldPoint.Value.X
        _P.Y = worldPoint.Value.Y

    End Sub

    Public Sub Move(ByVal point As PointF) Implements IZoom.Move

        If _IsMoving Then

            Using mT As New Matrix
                mT.Translate(point.X, point.Y)

                Using mBase As New Matrix
                    mBase.Translate(_P.X, _P.Y)

                    If mBase.IsInvertible = False Then
                        Exit Sub
                    End If

                    mBase.Invert()

                    If _matBase.IsInvertible = False Then
                        Exit Sub
                    End If

                    Using matBase_inv As Matrix = _matBase.Clone
                        matBase_inv.Invert()

                        ' mBase's offset becomes the world shift from _P to the cursor under the
                        ' snapshot; e.g. identity snapshot, start (100, 100), cursor (130, 110)
                        ' gives (30, 10).
                        matBase_inv.Multiply(mT)
                        mBase.Multiply(matBase_inv)

                        _transformationMatrix = _matBase.Clone
                        _transformationMatrix.Translate(mBase.OffsetX, mBase.OffsetY)
                    End Using
                End Using
            End Using

        End If

    End Sub

    Public Sub EndMove() Implements IZoom.EndMove

        _IsMoving = False

    End Sub
#End Region

#Region " Set to default "

    Public Sub SetDefault() Implements IZoom.SetDefault

        _transformationMatrix = New Matrix
        _matBase = New Drawing2D.Matrix
        _IsMoving = False
        _scale = 1

    End Sub
#End Region

End Class
