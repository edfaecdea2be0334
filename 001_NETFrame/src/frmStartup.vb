' Hidden host form that shows the splash modally, opens the main form only on DialogResult.OK,
' shows any exception, then closes itself.
Partial Public Class frmStartup
	Public Sub New()
		InitializeComponent()
	End Sub
	Private Sub frmStartup_Load(sender As Object, e As EventArgs) Handles Me.Load
		Try
			Me.Visible = False
			Dim _frmSplash As New frmSplash()
			If _frmSplash.ShowDialog() = DialogResult.OK Then
				Dim _frmMain As New frmMain
				_frmMain.ShowDialog()
			End If
		Catch ex As Exception
			MessageBox.Show(ex.ToString)
		Finally
			Me.Close()
		End Try

	End Sub
End Class
