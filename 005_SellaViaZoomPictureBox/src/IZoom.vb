Imports System.Drawing.Drawing2D
Imports System.Drawing

''' <summary>
''' Is used internal in both the ZoomPictureBox and the PictureBoxZoomEnhancement
''' </summary>
Public Interface IZoom
    ReadOnly Property TransformationMatrix As Matrix

    Property MaxScale As Double

    Property MinScale As Double

    Function GetWorldPoint(ByVal p As PointF) As PointF

    ''' <summary>
    ''' Only the sign of deltaZoom matters: positive zooms in, zero or negative zooms out.
    ''' </summary>
    Sub ZoomAtPoint(ByVal point As PointF, ByVal deltaZoom As Double)

    ''' <summary>
    ''' Call StartMove before Move. EndMove stops Move from changing the matrix.
    ''' </summary>
    Sub StartMove(ByVal startPoint As PointF)
    Sub Move(ByVal point As PointF)
    Sub EndMove()

    Sub SetDefault()
End Interface
