Partial Class frmInput_Manuell
    Inherits NETFrame.frmBasis

    Friend WithEvents cboMS_Muffe1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblMuffentyp3 As System.Windows.Forms.Label
    Friend WithEvents lblMuffentyp2 As System.Windows.Forms.Label
    Friend WithEvents cboMS_Muffe3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboMS_Muffe2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblKreuzVerb_Muffentyp As System.Windows.Forms.Label
    Friend WithEvents cboKV_Muffentyp As System.Windows.Forms.ComboBox
    Friend WithEvents cboKV_KreuzVerbindung As System.Windows.Forms.ComboBox

End Class
