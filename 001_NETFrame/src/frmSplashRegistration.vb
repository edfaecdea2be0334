' Shows a registration splash form that reports the licence state, lets the user enter an answer
' key for the displayed request key, and unlocks the program when that key passes. The constructor
' reads the stored answer key and runs a check on the shared registration object, which
' RefreshText and the unlock handler later query for demo state, validity and remaining term.
' Unlocking first makes sure a per-user config folder is writable, then checks the key's check
' digit and expiry, runs the registration object's Check, saves the key to settings, raises UnLock
' and closes the form. Other buttons mail or browse for a code, raise the Start event, or open an
' update dialog, and Timer1 restores the wait cursor they set.
Imports NETFrame.My

Partial Public Class frmSplashRegistration
    ''' <summary>
    ''' The one registration object for the form, built from the program's registration code and
    ''' general key. Field initializers run before the constructor body, so it exists when the
    ''' constructor reads and checks it.
    ''' </summary>
    Private _SoftReg As SellaVia.SoftReg.IHDSoftReg = SellaVia.SoftReg.SRFactory.SoftReg(cSoftReg_DETAN.RegCode, cSoftReg_DETAN.RegGeneralKey)
    ''' <summary>
    ''' Raised through OnUnLock just before the form closes after a key is accepted.
    ''' </summary>
    Public Event UnLock(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised by StartButton. TextChanged disables that button whenever the answer box holds text.
    ''' </summary>
    Public Event Start As EventHandler

    Public Shared myCulture As New System.Globalization.CultureInfo("en-US")

    Private _ProgrammName As String = "DETAN"
    Private _Aborted As Boolean = True
    Private answerKeyBuffer As String = String.Empty
    ''' <summary>
    ''' Tick countdown shared by all three handlers that start Timer1. Each tick lowers it, and
    ''' restarting the timer does not reset it.
    ''' </summary>
    Private _MaxTime As Integer = 5

    ''' <summary>
    ''' Reapplies the localized resources for the culture, then picks one of four label texts from
    ''' the registration state. Branch order matters: valid keys with a term below 1 are tested
    ''' before demo state, so such a key shows the expiry text rather than the day count.
    ''' </summary>
    Public Sub RefreshText(ByVal culture As System.Globalization.CultureInfo)
        Me.Setlanguage(culture.ToString)

        ' For example, IsKeysOk true with RemainingTerm 0 takes this branch. IsKeysOk false,
        ' IsDemoVersion true and a term of 12 takes the next one, with 12 formatted into the text.
        If _SoftReg.IsKeysOk AndAlso _SoftReg.RemainingTerm < 1 Then
            lblRegKey1.Text = My.Resources.Msg_Reg_IsExpired_0 'ACHTUNG - DEMO VERSION LÄUFT AB...
            lblRegKey1_Add.Text = My.Resources.Msg_Reg_IsExpired_1
            lblRegKey1.ForeColor = Color.Red
            lblRegKey1_Add.ForeColor = Color.Red
        ElseIf _SoftReg.IsDemoVersion Then
            lblRegKey1.Text = String.Format(My.Resources.Msg_Reg_IsDemoVersion_0, _SoftReg.RemainingTerm) 'ACHTUNG - DEMO VERSION LÄUFT AB...
            lblRegKey1_Add.Text = My.Resources.Msg_Reg_IsDemoVersion_1
            lblRegKey1.ForeColor = Color.Red
            lblRegKey1_Add.ForeColor = Color.Red
        ElseIf Not _SoftReg.IsKeysOk AndAlso _SoftReg.RemainingTerm < 1 Then
            lblRegKey1.ForeColor = Color.Red
            lblRegKey1_Add.ForeColor = Color.Red
            lblRegKey1.Text = String.Format(My.Resources.Msg_Reg_IsExpired_0, _SoftReg.RemainingTerm) 'ACHTUNG - DEMO VERSION LÄUFT AB...
            lblRegKey1_Add.Text = My.Resources.Msg_Reg_IsExpired_1
        Else
            lblRegKey1.ForeColor = Color.Red
            lblRegKey1_Add.ForeColor = Color.Red
            lblRegKey1.Text = String.Format(My.Resources.Msg_Reg_IsFullVersion_0, _SoftReg.RemainingTerm)
            lblRegKey1_Add.Text = My.Resources.Msg_Reg_IsFullVersion_1
        End If
    End Sub

    Public ReadOnly Property Aborted() As Boolean
        Get
            Return _Aborted
        End Get
    End Property

    ''' <summary>
    ''' Draws a 2-pixel red frame inset by one pixel on each repaint. With a 400x300 client area,
    ''' the rectangle runs from 1,1 to 399,299.
    ''' </summary>
    Private Sub frmSplashRegistration_Paint(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.PaintEventArgs) _
                        Handles Me.Paint
        Dim penBorder As New Pen(Color.Red, 2)
        e.Graphics.DrawRectangle(penBorder, _
         New Rectangle(1, 1, Me.ClientSize.Width - 2, Me.ClientSize.Height - 2))
    End Sub

    ''' <summary>
    ''' Places the status icon next to the answer box and shows the request key the user must send.
    ''' The icon stays hidden until a check result exists, and the update button is disabled if the
    ''' framework check fails.
    ''' </summary>
    Private Sub frmSplashRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PositionLabels()

        RequestKeyTextBox.Text = _SoftReg.Requestkey
        VisualStatus_RegKey.Visible = False

        ToolTip1.IsBalloon = False
        DetectFrameworkVersion()
    End Sub

    ''' <summary>
    ''' Disables the update check and shows the framework message when either the 3.0 or the 3.5
    ''' check reports it missing. Or evaluates both checks.
    ''' </summary>
    Private Sub DetectFrameworkVersion()
        Dim frameVersion As New NetFrameworkVersion

        If Not frameVersion.Framework_3_IsInstalled Or _
            Not frameVersion.Framework_35_IsInstalled Then
            btnCheckUpdate.Enabled = False
            frmMain.Msg_Framework_3_required()
        End If
    End Sub

    ''' <summary>
    ''' Puts the status indicator 30 pixels to the right of the answer box, aligned with its top.
    ''' </summary>
    Private Sub PositionLabels()
        VisualStatus_RegKey.Left = AnswerKeyTextBox.Right + 30
        VisualStatus_RegKey.Top = AnswerKeyTextBox.Top
    End Sub

    ''' <summary>
    ''' Application.Exit closes the message loops, and Environment.Exit(0) then ends the process at
    ''' once with exit code 0, so no code after the splash runs.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        System.Windows.Forms.Application.Exit()
        Environment.Exit(0)
    End Sub

    ''' <summary>
    ''' Returns True at once for the general key and skips verification. Otherwise the library
    ''' verifies the answer against the request key. Only the OK result passes; the "corrupt but
    ''' fixable" result and every other result show an error and return False.
    ''' </summary>
    Private Function Check_CheckDigit(ByVal _RequestKey As String, _
                                     ByVal _AnswerKey As String) As Boolean
        Dim RC As Boolean = False

        If _AnswerKey.Equals(cSoftReg_DETAN.RegGeneralKey) Then
            Return True
        End If

        Dim _Register As New SellaVia.SoftReg.SoftwareRegistration
        Select Case _Register.VerifyRegKey(_RequestKey, _AnswerKey)

            Case SellaVia.SoftReg.SoftwareRegistration.RegKeyVerifikation.KeysCorruptButAbleToFixItSometimes
                MessageBox.Show(My.Resources.Msg_SoftReg_Check_CheckDigit_0 & Environment.NewLine & _
                                My.Resources.Msg_SoftReg_Check_CheckDigit_1, _
                                _ProgrammName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                RC = False
            Case SellaVia.SoftReg.SoftwareRegistration.RegKeyVerifikation.OK
                RC = True
            Case Else
                MessageBox.Show(My.Resources.Msg_SoftReg_Check_Failed & Environment.NewLine & _
                                My.Resources.Msg_SoftReg_Check_CheckDigit_1, _
                                _ProgrammName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                RC = False
        End Select

        Return RC
    End Function

    ''' <summary>
    ''' Asks the library for the days left on the answer key. A negative count means expired: -3
    ''' shows the expiry message with 3 days and returns False, while 0 still passes.
    ''' </summary>
    Private Function Check_Expired(ByVal _AnswerKey As String) As Boolean
        Dim RC As Boolean = False
        Dim _Register As New SellaVia.SoftReg.SoftwareRegistration

        Dim Laufzeit As Integer = _Register.TageRestlaufzeit(_AnswerKey)
        If Laufzeit < 0 Then
            MessageBox.Show(String.Format(My.Resources.Msg_SoftReg_Check_Expired_0, Math.Abs(Laufzeit)) & Environment.NewLine & Environment.NewLine & _
                        My.Resources.Msg_SoftReg_Check_Expired_1 & Environment.NewLine & _
                           My.Resources.Msg_SoftReg_Check_Expired_2, _
                           _ProgrammName, _
                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            RC = False
        Else
            RC = True
        End If

        Return RC
    End Function

    ''' <summary>
    ''' Built up step by step by CheckConfigurationFile. It first holds the folder path and then the
    ''' folder plus the .cfg file name, so after an early failure it holds only the folder or the
    ''' raw app-data path.
    ''' </summary>
    Private _FileName_ConfigurationFile As String
    ''' <summary>
    ''' Set once the permission message has been shown, so that message appears at most once per
    ''' unlock attempt. UnLockButton_Click clears it first.
    ''' </summary>
    Private _ShowMessageUserPermission As Boolean
    ''' <summary>
    ''' Ensures a per-user folder named after the executable exists under local application data and
    ''' that a .cfg file there may be written. Either failure shows the warning and returns False.
    ''' For C:\Apps\Tool.exe the path becomes &lt;LocalAppData&gt;\Tool\Tool.cfg.
    ''' </summary>
    Private Function CheckConfigurationFile(Optional ByVal UserName As String = "") As Boolean
        ' Nothing for a Boolean is False, so an exception caught below leaves the result False.
        Dim RC As Boolean = Nothing

        Try

            Dim FiLocal As New System.IO.FileInfo(System.Windows.Forms.Application.ExecutablePath)

            _FileName_ConfigurationFile = _
            System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData).Trim

            ' Adds a backslash only when one is missing, so the folder name is not joined onto the
            ' last segment. An empty path makes Chars(-1) throw, and the Catch turns that into
            ' False.
            If _FileName_ConfigurationFile.Chars(_FileName_ConfigurationFile.Length - 1) <> "\" Then
                _FileName_ConfigurationFile &= "\"
            End If

            ' The extension is removed with Replace, so "Tool.exe" gives "Tool".
            _FileName_ConfigurationFile &= _
            String.Format("{0}\", FiLocal.Name.Replace(FiLocal.Extension, ""))

            If Not System.IO.Directory.Exists(_FileName_ConfigurationFile) Then
                System.IO.Directory.CreateDirectory(_FileName_ConfigurationFile)
            End If

            ' CanWrite probes the folder itself, before the file name is appended.
            If Not CanWrite(_FileName_ConfigurationFile) Then
                Call Me.ShowMessageUserPermissionFailed(UserName, _FileName_ConfigurationFile)
                RC = False
            Else
                _FileName_ConfigurationFile &= _
                    String.Format("{0}.cfg", FiLocal.Name.Replace(FiLocal.Extension, ""))
                If Not TestIOPermission(_FileName_ConfigurationFile) Then
                    Call Me.ShowMessageUserPermissionFailed(UserName, _FileName_ConfigurationFile)
                    RC = False
                Else
                    RC = True
                End If
            End If

        Catch ex As Exception
            Call Me.ShowMessageUserPermissionFailed(UserName, _FileName_ConfigurationFile)
        End Try

        Return RC
    End Function

    ''' <summary>
    ''' Proves write access by creating and deleting a throwaway file named path plus "_DETAN.cfg".
    ''' Because path ends with a backslash, that file lies inside the folder. Only a
    ''' SecurityException maps to False; other IO exceptions reach the caller's Catch.
    ''' </summary>
    Private Shared Function CanWrite(ByVal path As String) As Boolean
        Dim RC As Boolean
        Try
            Dim fi As IO.FileInfo = New IO.FileInfo(path & "_DETAN.cfg")
            Dim fstream As IO.FileStream = fi.Create()
            fstream.Close()
            fi.Delete()
            RC = True
        Catch ex As Security.SecurityException
            RC = False
        End Try
        Return RC
    End Function

    ''' <summary>
    ''' Demands full file I/O access on the final file path. A SecurityException shows its message
    ''' and returns False, after which the caller also shows the permission warning.
    ''' </summary>
    Private Function TestIOPermission(ByVal File As String) As Boolean
        Dim RC As Boolean
        Dim p As New System.Security.Permissions.FileIOPermission( _
             Security.Permissions.FileIOPermissionAccess.AllAccess, File)
        Try
            p.Demand()
            RC = True
        Catch ex As System.Security.SecurityException
            MessageBox.Show(ex.Message.ToString, _
                            _ProgrammName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            RC = False
        End Try
        Return RC
    End Function

    ''' <summary>
    ''' Builds one warning from five resource lines, with blank lines after the second and third. It
    ''' returns early if the warning was already shown in this attempt. The user named in the text
    ''' is the current Windows account.
    ''' </summary>
    Private Sub ShowMessageUserPermissionFailed(Optional ByVal User As String = "", Optional ByVal Path As String = "")
        If _ShowMessageUserPermission Then Return
        Dim CRLF As String = Environment.NewLine
        Dim Txt1 As String = String.Format(My.Resources.Msg_MessageUserPermissionFailed_0, Environment.UserName)
        Dim Txt2 As String = My.Resources.Msg_MessageUserPermissionFailed_1
        Dim Txt3 As String = String.Format(My.Resources.Msg_MessageUserPermissionFailed_2, Path)
        Dim Txt4 As String = My.Resources.Msg_MessageUserPermissionFailed_3
        Dim Txt5 As String = My.Resources.Msg_MessageUserPermissionFailed_4
        MessageBox.Show(String.Format("{1}{0}{2}{0}{0}{3}{0}{0}{4}{0}{5}", CRLF, Txt1, Txt2, Txt3, Txt4, Txt5), _
                        _ProgrammName, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Warning)
        _ShowMessageUserPermission = True
    End Sub

    ''' <summary>
    ''' Runs the configuration check first. For nine-character keys with a dash, it then checks the
    ''' check digit and expiry before the registration object's own Check. An accepted key is stored
    ''' under ProductKey/AnswerKey for the request key, then UnLock is raised and the form closes.
    ''' </summary>
    Private Sub UnLockButton_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles UnLockButton.Click
        _ShowMessageUserPermission = False
        If Not CheckConfigurationFile() Then
            Return
        End If

        Dim _CurrentAnswerKey As String = AnswerKeyTextBox.Text.ToString
        ' Like "*-*" needs a dash anywhere. With length 9, as in "abcd-efgh", the box text is
        ' upper-cased while the local variable keeps the typed case, and both pre-checks must
        ' pass. Keys of other shapes skip the pre-checks.
        If _CurrentAnswerKey Like "*-*" AndAlso _CurrentAnswerKey.Length = 9 Then
            AnswerKeyTextBox.Text = _CurrentAnswerKey.ToUpper
            If Not Check_CheckDigit(_SoftReg.Requestkey, _CurrentAnswerKey) Then
                Return
            End If
            If Not Check_Expired(_CurrentAnswerKey) Then
                Return
            End If
        End If

        If AnswerKeyTextBox.Text.Length > 4 AndAlso _CurrentAnswerKey Like "*-*" Then
            ' Check receives the upper-cased box text, not the local variable.
            If _SoftReg.Check(AnswerKeyTextBox.Text) Then
                Me.PulseButton_RequestRegCode.Visible = False
                ' Invalidate, Update and Sleep repaint at once and pause, so the user sees the
                ' button disappear and then the positive icon before the form closes. The UI
                ' thread is blocked during the pause.
                Invalidate()
                Update()
                System.Threading.Thread.Sleep(500)

                VisualStatus_RegKey.Status = SellaVia.Windows.VisualStatus.eVisualStatus.Positiv
                VisualStatus_RegKey.Visible = True
                VisualStatus_RegKey.BringToFront()
                Invalidate()
                Update()
                System.Threading.Thread.Sleep(1000)

                ' The key is saved only after Check succeeds, and Save persists it before the
                ' UnLock handlers run.
                SellaVia.Setting.SetValue("ProductKey", "AnswerKey", _SoftReg.Requestkey, AnswerKeyTextBox.Text)
                SellaVia.Setting.Save()

                Call OnUnLock()
                Me.Close()

            Else
                VisualStatus_RegKey.Status = SellaVia.Windows.VisualStatus.eVisualStatus.Negativ
                VisualStatus_RegKey.Visible = True
                VisualStatus_RegKey.BringToFront()
                Invalidate()
                Update()

                ' After a failed Check, a remaining term below 1 selects the expired message;
                ' otherwise the not-valid message is shown.
                If _SoftReg.RemainingTerm < 1 Then
                    MessageBox.Show(My.Resources.frmSplashRegistration_Msg_thisAuthorisationCodeIsExpired, _
                                    My.Resources.msgCaptionSoftwareRegistration, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show(My.Resources.msgSplashRegKeyNotValid, _
                                 My.Resources.msgCaptionSoftwareRegistration, _
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        ElseIf AnswerKeyTextBox.Text.Length = 0 Then
            ' Empty input ends here without any key check.
            MessageBox.Show(My.Resources.Msg_ActivationInputFieldEmpty, _
                            _ProgrammName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            AnswerKeyTextBox.Focus()
        ElseIf AnswerKeyTextBox.Text = cSoftReg_DETAN.RegGeneralKey Then
            ' Input that fails the dash test unlocks only on an exact match with the general key,
            ' and Check is not called. A four-character key such as "ab-c" also ends up here.
            VisualStatus_RegKey.Status = SellaVia.Windows.VisualStatus.eVisualStatus.Positiv
            VisualStatus_RegKey.Visible = True
            VisualStatus_RegKey.BringToFront()
            Invalidate()
            Update()
            System.Threading.Thread.Sleep(1000)
            SellaVia.Setting.SetValue("ProductKey", "AnswerKey", _SoftReg.Requestkey, AnswerKeyTextBox.Text)
            SellaVia.Setting.Save()

            Call OnUnLock()
            Me.Close()
        Else
            ' Any other input, such as "ABC", ends with the invalid-key message.
            MessageBox.Show(My.Resources.Msg_Reg_EnteredMasterKeyNotValid, _
                            _ProgrammName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            AnswerKeyTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' RaiseEvent runs the handlers synchronously, so they finish before the caller's Me.Close
    ''' runs.
    ''' </summary>
    Protected Sub OnUnLock()
        RaiseEvent UnLock(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Starts Timer1 so the wait cursor is reset later, then opens the default mail handler through
    ''' a mailto: URI whose subject and body carry the product name and the request key. A
    ''' Win32Exception, raised for example when no handler is registered, shows the no-mail-client
    ''' message. Disposing the Process object releases only its handle.
    ''' </summary>
    Private Sub EMailLabel_LinkClicked(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EMailLabel.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        With Me.Timer1
            .Enabled = True
            .Interval = 1000
            .Start()
        End With
        Try
            Using Clientteam As New System.Diagnostics.Process
                ' The subject starts with "?" and the body with "&", so both join as query parts
                ' after the address taken from the label text.
                Dim subject As String = String.Format("?subject={0} {1}", My.Resources.Email_RequestAuthorisationCodeFor, _
                                                      System.Windows.Forms.Application.ProductName)
                Dim body As String = String.Format("&body={0} {1}", My.Resources.Email_RequestCode, _
                                                   Me.RequestKeyTextBox.Text)

                With Clientteam
                    .StartInfo.FileName = String.Format("mailto:{0}{1}{2}", Me.EMailLabel.Text, subject, body)
                    .StartInfo.UseShellExecute = True
                    .StartInfo.RedirectStandardOutput = False
                    .Start()
                End With
            End Using
        Catch ex As System.ComponentModel.Win32Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Msg_NoEmailClient()
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MessageBox.Show(ex.Message, _
                            _ProgrammName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Shared Sub Msg_NoEmailClient()
        Dim CRLF As String = Environment.NewLine
        Dim Txt2 As String = My.Resources.Msg_NoEmailClient_1
        Dim Txt3 As String = My.Resources.Msg_NoEmailClient_2
        Dim Txt4 As String = My.Resources.Msg_NoEmailClient_3
        Dim Txt1 As String = My.Resources.Msg_NoEmailClient_0
        Try
            MessageBox.Show(String.Format("{1}{0}{2}{0}{3}", CRLF, Txt2, Txt3, Txt4), _
                            Txt1, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter goes through PerformClick, so it follows exactly the same unlock path as a mouse
    ''' click.
    ''' </summary>
    Private Sub AnswerKeyTextBox_KeyDown(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.KeyEventArgs) Handles AnswerKeyTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            UnLockButton.PerformClick()
        End If
    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles StartButton.Click
        RaiseEvent Start(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Recurses depth-first, so child controls receive their localized properties before their
    ''' parent does. Each lookup uses the control's Name as the resource key.
    ''' </summary>
    Private Sub ApplyRessourcesAllControls(ByVal control As System.Windows.Forms.Control, _
                                           ByVal resManager As System.ComponentModel.ComponentResourceManager, _
                                           ByVal cInfo As System.Globalization.CultureInfo)
        For Each c As System.Windows.Forms.Control In control.Controls
            If c.Controls.Count > 0 Then
                ApplyRessourcesAllControls(c, resManager, cInfo)
            End If
            resManager.ApplyResources(c, c.Name, cInfo)
        Next
    End Sub

    ''' <summary>
    ''' Applies the form's own resources under "$Me" and then those of every child. It sets both
    ''' thread cultures, so later resource lookups and CountryCodeForRegistration follow the chosen
    ''' language. Size and location are saved and restored because the form's resources can carry
    ''' their own.
    ''' </summary>
    Private Sub Setlanguage(ByVal Culture As String)
        Dim MyP As Point = Me.Location
        Dim MyS As Size = Me.Size
        Dim cInfo As New Globalization.CultureInfo(Culture)
        Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType)
        resources.ApplyResources(Me, "$Me", cInfo)

        ApplyRessourcesAllControls(Me, resources, cInfo)

        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(Culture)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(Culture)

        Me.Size = MyS
        Me.Location = MyP
    End Sub

    ''' <summary>
    ''' Start is available only while the answer box is empty, so typing any character leaves only
    ''' the unlock path.
    ''' </summary>
    Private Sub AnswerKeyTextBox_TextChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles AnswerKeyTextBox.TextChanged
        Dim strCurrentAnswerKey As String = AnswerKeyTextBox.Text.ToString
        If strCurrentAnswerKey.Length > 0 Then
            StartButton.Enabled = False
        Else
            StartButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the wait cursor, starts Timer1 and opens the registration site. VisitLink catches
    ''' errors from opening the page itself, so this Catch only sees errors raised before that step,
    ''' such as while building the address.
    ''' </summary>
    Private Sub PulseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PulseButton_RequestRegCode.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        With Me.Timer1
            .Enabled = True
            .Interval = 1000
            .Start()
        End With

        Try
            Me.VisitLink_Dalnono_website()
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MessageBox.Show(My.Resources.Msg_TheRequestedSiteCouldNotBeOpened, _
                            _ProgrammName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the registration page in the default browser with the culture id and the request key
    ''' as query values. UI culture de-DE and request key R give id_lc=49&amp;reqcode=R.
    ''' </summary>
    Private Sub VisitLink_Dalnono_website()
        Dim Url As String = "http://registration-software.example/?id_lc="
        Url &= String.Format("{0}&reqcode={1}", CountryCodeForRegistration, RequestKeyTextBox.Text)
        Try
            System.Diagnostics.Process.Start(Url)
        Catch ex As Exception
            MessageBox.Show(My.Resources.Msg_TheRequestedSiteCouldNotBeOpened, _
                            _ProgrammName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the current UI culture name to a fixed integer id. Only exact names match, so "de-AT"
    ''' or the neutral "de" fall to the default 25, the same value as en-GB.
    ''' </summary>
    Private Shared Function CountryCodeForRegistration() As Integer
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture

        Select Case culture.Name
            Case "de-DE" : Return 49
            Case "en-GB" : Return 25
            Case "fr-FR" : Return 34
            Case "it-IT" : Return 53
            Case "pl-PL" : Return 91
            Case "nl-NL" : Return 85
            Case "cs-CZ" : Return 19
            Case Else : Return 25
        End Select
    End Function

    ''' <summary>
    ''' Reads the stored answer key and then calls Check with no argument, so the registration state
    ''' is evaluated before Load and RefreshText read it.
    ''' </summary>
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        answerKeyBuffer = _SoftReg.Answerkey
        _SoftReg.Check()
    End Sub

    ''' <summary>
    ''' Opens the update dialog with the entry assembly's version. A FileNotFoundException restores
    ''' the cursor and shows the framework message.
    ''' </summary>
    Private Sub PulseButton1_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
    Handles btnCheckUpdate.Click
        Me.Cursor = Cursors.WaitCursor
        With Me.Timer1
            .Enabled = True
            .Interval = 1000
            .Start()
        End With

        Try
            Dim wpUpdateWindow As New SellaVia.Update.WpfDialog.UpdateWindow
            wpUpdateWindow.ShowDialog(Reflection.Assembly.GetEntryAssembly.GetName.Version)
        Catch ex As System.IO.FileNotFoundException
            Me.Cursor = Cursors.Default
            frmMain.Msg_Framework_3_required()
        End Try
    End Sub

    ''' <summary>
    ''' Counts _MaxTime down and restores the default cursor once it reaches 0, which is five
    ''' seconds after the first start at the 1000 ms interval. The timer keeps running, and every
    ''' later tick sets the default cursor again because _MaxTime only falls further.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles Timer1.Tick
        _MaxTime -= 1
        If _MaxTime > 0 Then Return
        Me.Cursor = Cursors.Default
    End Sub
End Class
