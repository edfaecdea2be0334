''' <summary>
''' The options dialog: which address the printed page frame shows (section "Options" of the
''' settings store, read by cPageFrame) and whether the PLUS tools are active.
''' </summary>
Partial Public Class frmOptions

    ''' <summary>
    ''' The PLUS tools flag that frmStabGewinde holds, under the name frmInput and frmListing read.
    ''' </summary>
    Public Shared ReadOnly Property IsPlusToolsActive As Boolean
        Get
            Return frmStabGewinde.IsPlusToolsActive
        End Get
    End Property

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The stored value is the name of the checked radio button.
        Dim addressOnPrintout As String = CStr(SellaVia.Setting.GetValue("Options", "AddressOnPrintout", rbStandard.Name))
        For Each rb As RadioButton In {rbStandard, rbNewMarkets_Portugal, rbNewMarkets_Spain, rbAlternative}
            rb.Checked = (rb.Name = addressOnPrintout)
        Next
        txtNewMarkets_Portugal.Text = CStr(SellaVia.Setting.GetValue("Options", "NewMarkets_Portugal", ""))
        txtNewMarkets_Spain.Text = CStr(SellaVia.Setting.GetValue("Options", "NewMarkets_Spain", ""))
        txtAlternative.Text = CStr(SellaVia.Setting.GetValue("Options", "Alternative", ""))

        If IsPlusToolsActive Then
            lblPlusTools.Text = My.Resources.PLUSToolsIsActivated
        Else
            lblPlusTools.Text = My.Resources.PLUSToolsIsNOTActivated
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        For Each rb As RadioButton In {rbStandard, rbNewMarkets_Portugal, rbNewMarkets_Spain, rbAlternative}
            If rb.Checked Then SellaVia.Setting.SetValue("Options", "AddressOnPrintout", rb.Name)
        Next
        SellaVia.Setting.SetValue("Options", "NewMarkets_Portugal", txtNewMarkets_Portugal.Text)
        SellaVia.Setting.SetValue("Options", "NewMarkets_Spain", txtNewMarkets_Spain.Text)
        SellaVia.Setting.SetValue("Options", "Alternative", txtAlternative.Text)
        SellaVia.Setting.Save()
    End Sub

End Class
