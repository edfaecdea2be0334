' Provides a form whose Load handler is empty, so loading adds no behavior of its own.
Partial Public Class frmRohrCombo
    Private Sub frmListSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

End Class
