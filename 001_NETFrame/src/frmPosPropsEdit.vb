' Wires a handler to this form's own Load event through Handles MyBase.Load; the handler runs no
' statements.
Partial Public Class frmPosPropsEdit
    Private Sub frmListSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
