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
        Dim linGrBrush As New LinearGradientBrush(rec, Color.Blue, Color.White, LinearGradientMode.Vertical)

    End Sub
End Class
