' Wraps the given PictureBox in a zoom enhancement, returned only through its public interface.
Imports System.Windows.Forms

Public Class PictureBoxZoomEnhancementFactory

    Public Shared Function GetNewPictureBoxZoomEnhancement(ByVal pictureBox As PictureBox) As IPictureBoxZoomEnhancement

        Return New PictureBoxZoomEnhancement(pictureBox)

    End Function

End Class
