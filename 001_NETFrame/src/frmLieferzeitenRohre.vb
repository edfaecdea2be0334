''' <summary>
''' Tube delivery: which of the tube sizes (D / t in mm) that frmInput offers can be had in steel
''' and in stainless steel; the delivery times themselves are given on request.
''' </summary>
Partial Public Class frmLieferzeitenRohre

    Private Sub frmLieferzeitenRohre_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType)
        lvwRohre.BeginUpdate()
        ' frmInput's tube lists, without "auto" (first) and the special D / t tube (last).
        For i As Integer = 1 To frmInput.arrRohrAbmessungen_Stahl.Length - 2
            Dim rohr As String = frmInput.arrRohrAbmessungen_Stahl(i)
            Dim item As ListViewItem = lvwRohre.Items.Add(rohr)
            item.SubItems.Add(resources.GetString("Lieferbar"))
            item.SubItems.Add(If(Array.IndexOf(frmInput.arrRohrAbmessungen_Edelstahl, rohr) >= 0, resources.GetString("Lieferbar"), "–"))
        Next
        lvwRohre.EndUpdate()
    End Sub

End Class
