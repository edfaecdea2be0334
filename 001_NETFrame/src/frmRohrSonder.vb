' Shared fields carry the combo box selection across form instances: each load restores it, and
' only clicking OK saves it back.
Partial Public Class frmRohrSonder
    Public Shared RohrSonder_ComboBox_SelectedIndex As Integer = 0
    Public Shared RohrSonder_ComboBox_ItemsCount As Integer = 0

    Private Sub frmListSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RohrSonder_ComboBox.SelectedIndex = RohrSonder_ComboBox_SelectedIndex
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        RohrSonder_ComboBox_SelectedIndex = RohrSonder_ComboBox.SelectedIndex
    End Sub

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        RohrSonder_ComboBox_ItemsCount = RohrSonder_ComboBox.Items.Count

    End Sub

End Class
