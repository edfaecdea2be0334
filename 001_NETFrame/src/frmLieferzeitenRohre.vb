''' <summary>
''' Tube delivery: which of the tube sizes (D / t in mm) that frmInput offers can be had in steel
''' and in stainless steel; the delivery times themselves are given on request.
''' </summary>
Partial Public Class frmLieferzeitenRohre

    ''' <summary>
    ''' The tube sizes of frmInput's tube lists, without "auto" and the special D / t tube.
    ''' </summary>
    Private _RohrAbmessungen_Stahl() As String = {"42,4 / 2,6", "54,0 / 2,6", "60,3 / 2,9", "76,1 / 2,9",
                                                  "88,9 / 3,2", "114,3 / 3,6", "139,7 / 4,0",
                                                  "168,3 / 4,5", "219,1 / 5,0", "273,0 / 6,3",
                                                  "323,9 / 7,1", "355,6 / 7,1", "406,4 / 7,1",
                                                  "457,0 / 7,1", "508,0 / 7,1", "610,0 / 7,1"}
    Private _RohrAbmessungen_Edelstahl() As String = {"42,4 / 2,6", "54,0 / 2,6", "60,3 / 2,9",
                                                      "76,1 / 2,9", "88,9 / 3,2", "114,3 / 3,6", "139,7 / 4,0",
                                                      "168,3 / 4,5", "219,1 / 5,0"}

    Private Sub frmLieferzeitenRohre_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType)
        lvwRohre.BeginUpdate()
        For Each rohr As String In _RohrAbmessungen_Stahl
            Dim item As ListViewItem = lvwRohre.Items.Add(rohr)
            item.SubItems.Add(resources.GetString("Lieferbar"))
            item.SubItems.Add(If(Array.IndexOf(_RohrAbmessungen_Edelstahl, rohr) >= 0, resources.GetString("Lieferbar"), "–"))
        Next
        lvwRohre.EndUpdate()
    End Sub

End Class
