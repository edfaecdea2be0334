' Lets the user unlock the software by entering an answer key for the displayed request key, in
' the language chosen in the application's settings. Load switches the thread culture, translates
' the controls and reads the current keys from the registration object. The unlock button checks
' the entered key, saves it on success and closes with OK. Any other close restores the answer key
' buffered at load, and every close restores the thread's earlier culture. Two links open a
' registration web page or a mail message that carry the request key.
Option Strict On
Option Explicit On

Imports SR = SellaVia.SoftReg
Imports System.Threading
Imports System.Reflection
Imports System.Globalization
Imports SellaVia
Imports meldeFen

Partial Public Class frmRegistration

    ''' <summary>
    ''' One registration object per form instance; every key read and check, and the restore on
    ''' closing, goes through it.
    ''' </summary>
    Private _SoftReg As SellaVia.SoftReg.IHDSoftReg = SellaVia.SoftReg.SRFactory.SoftReg(cSoftReg_DETAN.RegCode, cSoftReg_DETAN.RegGeneralKey)
    ''' <summary>
    ''' Answer key as it stood at load; Closing compares against it to undo a key that was not
    ''' confirmed.
    ''' </summary>
    Dim AnswerKeyBuffer As String = String.Empty
    Dim myCulture As CultureInfo
    Dim OS_CulturCode As String = CultureInfo.CurrentCulture.Name

    Sub RefreshText(ByVal culture As CultureInfo)
        ' Looks up each control's text under "<control name>.Text"; text boxes are skipped so the
        ' keys they show are left alone.
        Dim resources As New System.Resources.ResourceManager("NETFrame.frmRegistration", GetType(frmRegistration).Assembly)
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is TextBox Then

            Else
                ctl.Text = resources.GetString(String.Format("{0}.Text", ctl.Name), culture)
            End If
        Next
        SetFormTitel()
    End Sub
    Private Sub SetFormTitel()
        ' Reads myCulture, so Load must set it before calling RefreshText.
        Me.Text = String.Format(" {0} - {1} ", "Software Registration", myCulture.NativeName)
    End Sub

    Dim _ProgrammName As String = "DETAN"
    Private Sub frmRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim s_CultureCode As String = cLanguage.Obj.GetCultureCode(cLanguage.Obj.NationalLanguage)
        myCulture = New CultureInfo(s_CultureCode)
        ' Captured before the thread culture is replaced, so Closing can restore it.
        OS_CulturCode = CultureInfo.CurrentCulture.Name
        ' Both cultures are switched so that resource lookups and the expiration date text follow
        ' the chosen language.
        Thread.CurrentThread.CurrentCulture = New CultureInfo(myCulture.Name)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(myCulture.Name)

        Call RefreshText(myCulture)

        Try
            AnswerKeyBuffer = _SoftReg.Answerkey

            Call RefreshValues()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            UnLockButton.Enabled = False
        End Try
        ' Placed directly right of lblRegKey7, after its text was refreshed.
        lblWeb_Link.Left = lblRegKey7.Left + lblRegKey7.Width
    End Sub

    Private Sub UnLockButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnLockButton.Click
        ' An empty entry is ignored and the status indicator is left unchanged.
        If AnswerKeyTextBox.Text = String.Empty Then
            Exit Sub
        End If
        If _SoftReg.Check(AnswerKeyTextBox.Text) = True Then
            VisualStatus_RegKey.Status = SellaVia.Windows.VisualStatus.eVisualStatus.Okey
            VisualStatus_RegKey.Visible = True
            VisualStatus_RegKey.BringToFront()
            'set Answerkey and RequestsKey from Frame one
            SellaVia.Setting.SetValue("ProductKey", "AnswerKey", _SoftReg.Requestkey, _SoftReg.Answerkey)
            Call RefreshValues()

            ' Forces the OK indicator to paint now, because the two-second sleep blocks the
            ' message loop; the pause lets the user see it before the dialog closes.
            Me.Invalidate()
            Me.Update()
            Thread.Sleep(2000)
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Else
            VisualStatus_RegKey.Status = SellaVia.Windows.VisualStatus.eVisualStatus.NotOkey
            VisualStatus_RegKey.Visible = True
            VisualStatus_RegKey.BringToFront()
            Me.Invalidate()
            Me.Update()
            MessageBox.Show(My.Resources.msgSplashRegKeyNotValid, My.Resources.msgCaptionSoftwareRegistration, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub RefreshValues()
        'Get all values
        Me.RequestKeyTextBox.Text = _SoftReg.Requestkey
        Me.ExpirationDateLabel.Text = _SoftReg.ExpirationDate.ToShortDateString
        Me.RemainingTermLabel.Text = _SoftReg.RemainingTerm.ToString
    End Sub

    Private Sub frmRegistration_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' On any close other than a successful unlock, the buffered answer key is put back and
        ' checked again.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then
            If _SoftReg.Answerkey <> AnswerKeyBuffer Then
                _SoftReg.Answerkey = AnswerKeyBuffer
                _SoftReg.Check()
            End If
        End If
        Thread.CurrentThread.CurrentCulture = New CultureInfo(OS_CulturCode)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(OS_CulturCode)
    End Sub

    Private Sub AnswerKeyTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnswerKeyTextBox.LostFocus
        VisualStatus_RegKey.Visible = False
    End Sub

    Private Sub lblWeb_Link_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWeb_Link.LinkClicked
        Try
            Call VisitLink_Dalnono_website()
        Catch ex As Exception
            MessageBox.Show(My.Resources.WebLink_UnableToOpenLinkThatWasClicked, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Function CountryCodeForRegistration() As Integer
        Dim myCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture
        ' Uses the UI culture set in Load; "de-DE" returns 49, and any culture not listed returns
        ' 25, the same as "en-GB".
        Select Case myCulture.Name.ToString
            Case "de-DE" : Return 49
            Case "en-GB" : Return 25
            Case "fr-FR" : Return 34
            Case "it-IT" : Return 53
            Case "pl-PL" : Return 91
            Case "nl-NL" : Return 85
            Case "cs-CZ" : Return 19
            Case Else
                Return 25 'England !!!
        End Select
    End Function

    Private Sub VisitLink_Dalnono_website()
        Dim myLink As String = "http://registration-software.example/?id_lc="
        ' For German the link ends in "?id_lc=49&reqcode=" followed by the request key.
        myLink = myLink & Me.CountryCodeForRegistration.ToString & "&reqcode=" & Me.RequestKeyTextBox.Text.ToString

        Process.Start(myLink)
    End Sub

    Private Sub EMailLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EMailLabel.LinkClicked
        Try
            Dim strSubject As String = "?subject=" & My.Resources.Email_RequestAuthorisationCodeFor & " " & My.Application.Info.ProductName
            Dim strBody As String = "&body=" & My.Resources.Email_RequestCode & " " & Me.RequestKeyTextBox.Text.ToString

            Using Proc As New Process()
                ' The label text is the address, with subject and body appended; shell execution
                ' lets the system's mail handler open the URI.
                Proc.StartInfo.FileName = "mailto:" & Me.EMailLabel.Text.ToString & strSubject & strBody
                Proc.StartInfo.UseShellExecute = True
                Proc.StartInfo.RedirectStandardOutput = False
                Proc.Start()
            End Using

        Catch Win32Exc As System.ComponentModel.Win32Exception
            ' Expected exception to occur under certain log on circumstances 
            ' A display name for the currently logged on user cannot be found.[MSDN]
            Me.Cursor = Cursors.Default
            ' A Win32Exception here is reported as having no usable mail client.
            Call frmSplashRegistration.Msg_NoEmailClient()
        Catch exc As Exception
            Me.Cursor = Cursors.Default
            System.Windows.Forms.MessageBox.Show(exc.Message, _ProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
