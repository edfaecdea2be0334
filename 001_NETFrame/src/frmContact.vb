' On load, hides the second city line and the sales block when their labels are blank, and shrinks
' the form to close the gap.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Math
Partial Public Class frmContact

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmContact_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetFormsStrings()
    End Sub

    Private Sub SetFormsStrings()
        ' Blank means empty or a single space; the internet label then moves up to fill the freed
        ' position.
        If (Me.lblStadt2.Text = String.Empty) Or (Me.lblStadt2.Text = " ") Then
            Me.lblStadt2.Visible = False
            Me.lblInternet.Location = New System.Drawing.Point(16, 85)
        End If

        If Me.lblVertrieb.Visible = False Or (Me.lblVertrieb.Text = String.Empty) Or (Me.lblVertrieb.Text = " ") Then
            Me.lblVertrieb.Visible = False
            Me.lblSalesPhone.Visible = False
            Me.lblSalesFax.Visible = False
            Me.lblSalesInfo.Visible = False
            ' The height always drops by a fixed 108 pixels (87 + 21).
            Dim hmass As Integer = 87 + 21
            Me.Size = New System.Drawing.Size(Me.Width, Me.Height - hmass)
        End If

    End Sub
End Class
