Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D

''' <summary>
''' Can be used to convert a Picturebox to a PictureBox with zoom functions
''' </summary>
Public Interface IPictureBoxZoomEnhancement
    ''' <summary>
    ''' Returns the zoom's own matrix, not a copy. A drag or an F2 reset replaces it, so read it
    ''' again on every paint.
    ''' </summary>
    ReadOnly Property TransformationMatrix As Drawing2D.Matrix

    ''' <summary>
    ''' Calculates corresponding coordinates to the given point in the picture.
    ''' </summary>
    ''' <param name="p"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetWorldPoint(ByVal p As PointF) As PointF

End Interface
