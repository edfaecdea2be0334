''' <summary>
''' Class to draw a preview of a bitmap-file 
''' the output-device is a graphics-object like a printer or a picturebox
''' </summary>
Public Class cPreview2D_Zubehor
    Inherits cPreview2D_Gabelstueck
    ''' <summary>
    ''' Shared, so every instance of this class and of any class inheriting it uses the same
    ''' accessory; DrawPreview reads it through its backing field to pick the caption.
    ''' </summary>
    Public Shared Property Zubehorteil As enZubehorteil
    ''' <summary>
    ''' Holds the image itself, not a path. It must be set before DrawPreview runs: if it is
    ''' Nothing, reading its Width throws, and the Catch below swallows the exception, so nothing
    ''' further is drawn.
    ''' </summary>
    Public Shared Property ZubehorteilBitmapFileName As Bitmap

    ''' <summary>
    ''' The argument c is late-bound and needs Width and Height members. The method draws the image
    ''' centred at a third of its size, then a bold caption under the centre. Any exception ends the
    ''' drawing silently.
    ''' </summary>
    Public Sub DrawPreview(ByVal g As Graphics, ByVal c As Object)
        Dim drawPoint As New PointF(0, 0)
        Try
            ' UpdateScale is inherited. When it returns False, the method returns before touching
            ' the graphics state or drawing anything.
            If UpdateScale(c) = False Then
                Exit Sub
            End If
            UpdateBoundingBox(g, c)

            Dim gState As System.Drawing.Drawing2D.GraphicsState
            ' save the original state
            gState = g.Save()
            'calculate relative new coordinates
            Dim imagefile As Image
            imagefile = ZubehorteilBitmapFileName

            ' Subtracting a sixth of the image size (half of the drawn third) centres the image.
            ' For example, with c.Width 300 and an image 600 wide, the drawn width is 200 and X =
            ' 150 - 100 = 50.
            drawPoint.X = c.Width / 2 - (imagefile.Width / 6)
            drawPoint.Y = c.Height / 2 - (imagefile.Height / 6)

            ' The destination rectangle scales the image to one third of its pixel size in each
            ' direction.
            g.DrawImage(imagefile, New RectangleF(drawPoint.X, drawPoint.Y, (imagefile.Width / 3), (imagefile.Height / 3)))

            ' a Text is displayed with the g-Object at the correct location
            Dim NameBitmap As String = String.Empty
            Dim myFont As Font

            ' The enum value's name, as text, selects the resource caption, so renaming an enum
            ' member without updating its Case string leaves that caption empty.
            Select Case _Zubehorteil.ToString()

                Case "AnschlussSet_Linksgewinde"
                    NameBitmap = My.Resources.frmInput_Manuell_AnschlussSet_Linksgewinde
                Case "AnschlussSet_Rechtsgewinde"
                    NameBitmap = My.Resources.frmInput_Manuell_AnschlussSet_Rechtsgewinde
                Case "MuffenSet_OhneSegel"
                    NameBitmap = My.Resources.frmInput_Manuell_MuffenSet
                Case "MuffenSet_MitSegel"
                    NameBitmap = My.Resources.frmInput_Manuell_MuffenSet_MitSegel
                Case "MuffenSet_Vorspannmuffe"

                    NameBitmap = My.Resources.frmInput_Manuell_MuffenSet_Vorspannmuffe
                Case "KreuzmuffenSet"
                    NameBitmap = My.Resources.frmInput_Manuell_KreuzMuffenSet
                Case "Hakenschluessel"
                    NameBitmap = My.Resources.frmInput_Manuell_Hakenschluessel
                Case "Bolzen"
                    NameBitmap = My.Resources.frmInput_Manuell_Pin
                Case "Kontermutter_Linksgewinde"
                    NameBitmap = My.Resources.frmInput_Manuell_Kontermutter_Linksgewinde
                Case "Kontermutter_Rechtsgewinde"
                    NameBitmap = My.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde
                Case "Kontermutter_Linksgewinde_Lang"
                    NameBitmap = My.Resources.frmInput_Manuell_Kontermutter_Linksgewinde_Lang
                Case "Kontermutter_Rechtsgewinde_Lang"
                    NameBitmap = My.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde_Lang
                Case "Dichtung_Flachdichtung"
                    NameBitmap = My.Resources.frmInput_Manuell_Flachdichtung
                Case "Dichtung_Runddichtung"
                    NameBitmap = My.Resources.frmInput_Manuell_Runddichtung
                Case "Sicherungsring"
                    NameBitmap = My.Resources.frmInput_Manuell_Sicherungsring

                '======================Muffen==================================
                Case "Muffe_OhneSegel"
                    NameBitmap = My.Resources.frmInput_Manuell_Muffe_OhneSegel
                Case "Muffe_MitSegel"
                    NameBitmap = My.Resources.frmInput_Manuell_Muffe_MitSegel
                Case "Muffe_Vorspannmuffe"
                    NameBitmap = My.Resources.frmInput_Manuell_Vorspannmuffe
                Case "Kreuzmuffe"
                    NameBitmap = My.Resources.frmInput_Manuell_Kreuzmuffe
                Case "Gabelstueck_Linksgewinde"
                    NameBitmap = My.Resources.frmInput_Manuell_Gabelstueck_Linksgewinde
                Case "Gabelstueck_Rechtsgewinde"
                    NameBitmap = My.Resources.frmInput_Manuell_Gabelstueck_Rechtsgewinde

                Case "Zugstab"
                    NameBitmap = My.Resources.frmInput_Manuell_Zugstab
                Case "Kreisscheibe"
                    NameBitmap = My.Resources.frmInput_Manuell_radKreisscheibe
                Case "Spaten"
                    NameBitmap = My.Resources.frmInput_Manuell_Spaten
                Case "Isolierscheibe"
                    NameBitmap = My.Resources.frmInput_Manuell_Isolierscheibe

                ' Unmatched values keep NameBitmap empty, so the caption drawn below has no
                ' visible text.
                Case Else
            End Select

            myFont = New Drawing.Font("Arial", 10, FontStyle.Bold)
            ' Centres the caption horizontally on its measured width. For example, with c.Width
            ' 300 and a text 80 wide, X = 150 - 40 = 110.
            drawPoint.X = c.Width / 2 - (g.MeasureString(NameBitmap, myFont).Width / 2)
            ' Places the caption a twelfth of the image height plus one measured text line below
            ' the vertical centre. For example, with c.Height 200, image height 600 and a 16-high
            ' line, Y = 100 + 50 + 16 = 166.
            drawPoint.Y = c.Height / 2 + (imagefile.Height / 12) + g.MeasureString(NameBitmap, myFont).Height
            g.DrawString(NameBitmap, myFont, System.Drawing.Brushes.Black, drawPoint.X, drawPoint.Y)
            ' The font is created on every call, so it is disposed here. The shared black brush is
            ' not disposed.
            myFont.Dispose()

            ' restore original state
            g.Restore(gState)
        Catch ex As Exception
        End Try
    End Sub

End Class
