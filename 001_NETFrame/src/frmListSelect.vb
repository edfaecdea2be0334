' Partial class that handles its base class's Load event without doing any work.
Partial Public Class frmListSelect

    Private Sub frmListSelect_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
