''' <summary>
''' Shrinks label fonts whose text would overflow. CheckLabels walks a control tree recursively,
''' skipping nested Forms, or takes a given list of labels. CheckLabelText then measures each
''' label's text and switches it to an 8-point font of the same family when the text exceeds 90% of
''' the label width, unless the font height is already below 9.
''' </summary>
Public Class cUtilities

    Private Sub CheckLabelText(ByVal myLabel As Label)
        Dim myGraphics As Graphics = myLabel.CreateGraphics()
        If Not (myLabel.Font.Height < 9) Then
            Dim textWidth As Single = myGraphics.MeasureString(myLabel.Text, myLabel.Font).Width
            If textWidth > 0.9 * myLabel.Width Then myLabel.Font = New Font(myLabel.Font.FontFamily, 8)
        End If
        myGraphics.Dispose()
    End Sub

    Public Sub CheckLabels(ByVal ParentControl As Control)
        For Each myControl As Control In ParentControl.Controls
            If Not TypeOf myControl Is Form Then
                CheckLabels(myControl)
                If TypeOf myControl Is Label Then CheckLabelText(CType(myControl, Label))
            End If
        Next
    End Sub

    Public Sub CheckLabels(ByVal labels As List(Of Label))
        For Each myLabel As Label In labels
            CheckLabelText(myLabel)
        Next
    End Sub

End Class
