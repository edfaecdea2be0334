Imports System.Drawing.Drawing2D

Partial Public Class frmBasis
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Vermutung, dass manche Frames im Designer falsch aussehen. '
    'Grund: frmBasis enthält keine Eigenschaften
    'Aufgefallen ist es bei:
    '       frmEntwurfUeberlappung, frmEntwurfNutteile und frmDetanMontagehinweise
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub frmBasis_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Width is kept at 10 px or more so the rectangle is never empty. The gradient runs from
        ' blue to white over the top 100 px.
        Dim rec As New Rectangle(0, 0, Math.Max(Width, 10), 100)
        Using linGrBrush As New LinearGradientBrush(rec, Color.Blue, Color.White, LinearGradientMode.Vertical)
        End Using

    End Sub

    ''' <summary>
    ''' A position name must not be empty nor the name of another position of data; the name of
    ''' another position is refused with a message.
    ''' </summary>
    Protected Shared Function IsPositionNameValid(ByVal data As cDataList, ByVal name As String) As Boolean
        For x As Integer = 0 To data.Count - 1
            If x <> data.CurrElementIndex AndAlso data(x).Position.Equals(name) Then
                MessageBox.Show(My.Resources.frmInput_NameAlreadyExists, "DETAN")
                Return False
            End If
        Next
        Return name <> ""
    End Function

End Class
