' Stand-in for the outside WPF online update dialog SellaVia.Update.WpfDialog.UpdateWindow, which
' can't be had here (WPF doesn't run under Mono, and no update server is called). It tells the
' user that no update check is possible and which version is installed.
Namespace SellaVia.Update.WpfDialog

    Public Class UpdateWindow

        Public Function ShowDialog(currentVersion As Version) As Boolean?
            MessageBox.Show("Die Online-Aktualisierung ist hier nicht verfügbar." & Environment.NewLine & "Installierte Version: " & currentVersion.ToString,
                            "Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Function
    End Class

End Namespace
