' Runs the About dialog. On load it shows the product name from [Global] and the full version from
' frmMain. Its link labels pass their own text to the shell, either as a web address or prefixed
' with mailto:, so the label text itself must be a usable target.
Imports System.ComponentModel

Partial Public Class frmAbout

    Private strDalnonoFullName As String = String.Empty

    Private Sub frmAbout_Load(ByVal sender As System.Object,
                              ByVal e As System.EventArgs
                             ) Handles MyBase.Load
        lblProgVersion_short.Text = [Global].ProductName()
        lblProgVersion_full.Text = frmMain.GetApplicationVersion()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object,
                               ByVal e As System.EventArgs
                              ) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel_Web_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start(sender.text)
    End Sub

    Private Sub LinkLabel_Mail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("mailto:" & sender.text)
    End Sub

    Private Sub SetFormsStrings()

    End Sub

    Private Sub linkWeb_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkWeb.LinkClicked
        'neuen Browser starten
        System.Diagnostics.Process.Start(CType(sender, LinkLabel).Text)
    End Sub

    Private Sub linkEMail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkEMail.LinkClicked
        ' A Win32Exception from Process.Start, as when no program handles mailto:, gets its own
        ' message through frmSplashRegistration; any other error shows its message in a box titled
        ' DETAN.
        Try
            'neuen Email-Client starten
            System.Diagnostics.Process.Start("mailto:" & CType(sender, LinkLabel).Text)
        Catch Exp As ComponentModel.Win32Exception
            frmSplashRegistration.Msg_NoEmailClient()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DETAN", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
