' Startup splash form that restores the saved language, checks the software registration and
' stamps two logos onto its background before the user goes on. When registration fails or is near
' expiry, the Start button is hidden and a hosted registration control is shown instead; its
' confirm and cancel events go to the same start and close handlers. Changing the language combo
' switches the thread cultures, reloads control captions from resources and updates the beta
' notice. Start saves the chosen language and closes the form with DialogResult.OK.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Drawing2D
Imports SellaVia.SoftReg
Imports SellaVia.SoftReg.Auto
Imports System.Globalization
Imports System.Threading
Imports System.Drawing
Imports SellaVia
Imports meldeFen
Imports System.Net.NetworkInformation

Partial Public Class frmSplash
    Public Sub New()
        ' Dieser Aufruf ist fuer den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    ''' <summary>
    ''' Created by a field initializer, so it already exists when Load calls CheckVersionLimit.
    ''' </summary>
    Dim _SoftReg As IHDSoftReg = SellaVia.SoftReg.SRFactory.SoftReg(cSoftReg_DETAN.RegCode, cSoftReg_DETAN.RegGeneralKey)
    Dim _frmSplashRegistration As frmSplashRegistration
    Dim _HeaderText As String = "DETAN Stabsysteme"
    Dim _StartButtonText As String = "Start"
    ''' <summary>
    ''' Threshold in days: fewer days left than this forces the registration panel even when the
    ''' check passes.
    ''' </summary>
    Dim _LimitRemainingDays As Integer = 30
    ''' <summary>
    ''' Captured once in Load, so every later repositioning starts from the designer position and
    ''' the 50 px shift never adds up.
    ''' </summary>
    Dim picBetaVersionOriginalLocationY As Integer

    ''' <summary>
    ''' Shared so that the shared DisplayMessage_RequestViaWebservice can read the result of the
    ''' last ping.
    ''' </summary>
    Private Shared _IsOnline As Boolean
    Dim IP_AdressDalnonoWebsite As String = My.Settings.IP_AdressDalnonoWebsite
    Private myCulture As CultureInfo
    Dim OS_CulturCode As String
    ''' <summary>
    ''' Image order fixes the indexes the combo items use. For example, Italiano uses index 6
    ''' (Italien) because index 5 holds a flag that has no combo entry.
    ''' </summary>
    Public Function BuildImageListFromResources_NationalFlags() As ImageList
        Dim imgList As ImageList = New ImageList()
        With imgList.Images
            .Add(My.Resources.Deutschland)
            .Add(My.Resources.Grossbritannien)
            .Add(My.Resources.Frankreich)
            .Add(My.Resources.Polen)
            .Add(My.Resources.Niederlande)
            .Add(My.Resources.Tschechien)
            .Add(My.Resources.Italien)
            .Add(My.Resources.Spanien)
            .Add(My.Resources.Schweden)
            .Add(My.Resources.denmark)
            .Add(My.Resources.finland)
            .Add(My.Resources.leere_flagge)
        End With
        Return imgList
    End Function
    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        panRegistration.Size = New Size(770, 446)
        panRegistration.Location = New Point(12, 62)

        cboLanguages.ImageList = BuildImageListFromResources_NationalFlags()

        'To get either the user interface culture or the inheriting thread culture,
        'declare a CultureInfo object and assign the CultureInfo object returned by the CultureInfo.CurrentCulture property to it.
        OS_CulturCode = CultureInfo.CurrentCulture.Name

        ' Sets up help from the Help folder under the application start path.
        cLanguage.Obj.InitHelp(Application.StartupPath & "\Help\", "Help-DETAN")

        ' Centers the taller Start button on the combo. For example, heights 30 and 20 give a
        ' difference of 5, so the button top sits 5 px above the combo top.
        If btnStart.Height > cboLanguages.Height Then
            Dim halbeDifferenz As Single = (btnStart.Height - cboLanguages.Height) / 2
            btnStart.Location = New Point(btnStart.Location.X, cboLanguages.Location.Y - halbeDifferenz)
        End If

        picBetaVersionOriginalLocationY = PicBetaVersion.Location.Y
        InitializePicBetaVersion()

        Text = [Global].ProductName()
        ' Sizes the client area to the background image that the logos are drawn onto below.
        ClientSize = BackgroundImage.Size

        Dim Recent_Language_String As String
        SellaVia.Setting.Load()

        Recent_Language_String = SellaVia.Setting.GetValue("MainForm", cLanguage.BeschriftungKeySettingSave, cLanguage.eLanguage.Deutsch.ToString())

        Dim isUSA As Boolean = False
        ' A saved "USA" value is parsed as English, and the flag makes sure the English combo
        ' entry is selected.
        If (Recent_Language_String = "USA") Then
            Recent_Language_String = "English"
            isUSA = True
        End If
        ' Enum.Parse ignores case here; a saved value that is not an eLanguage name throws.
        cLanguage.Obj.SetLanguage([Enum].Parse(GetType(cLanguage.eLanguage), Recent_Language_String, True), False)

        CheckVersionLimit()

        '################################
        '      GRAFIK IMPRINT
        '################################
        Dim buffer As Image = BackgroundImage
        Dim ImgDalnono As Bitmap = New Bitmap(My.Resources.DALNONO_logo)
        Dim gr As Graphics = Graphics.FromImage(buffer)

        Dim imgAttr As New Imaging.ImageAttributes()

        ' The top-left pixel colour of the first logo becomes transparent. The same attributes are
        ' reused for the second logo, so that colour is keyed out there too.
        Dim trans = ImgDalnono.GetPixel(0, 0)
        imgAttr.SetColorKey(trans, trans)

        Dim Zoom_Factor = 0.19
        ' Scales the logo to 19% and places it 20 px from the left and bottom edges. For example,
        ' a 500 px high logo on a 600 px background gets height 95 and top 600-95-20=485.
        Dim dest As Rectangle = New Rectangle(20, buffer.Height - ImgDalnono.Height * Zoom_Factor - 20, ImgDalnono.Width * Zoom_Factor, ImgDalnono.Height * Zoom_Factor)
        gr.DrawImage(ImgDalnono, dest, 0, 0, ImgDalnono.Width, ImgDalnono.Height, GraphicsUnit.Pixel, imgAttr)

        Dim ImgMeldator As Bitmap = New Bitmap(My.Resources.Meldator)
        Zoom_Factor = 0.1
        ' Same placement in the bottom-right corner at 10% scale.
        Dim dest2 As Rectangle = New Rectangle(buffer.Width - ImgMeldator.Width * Zoom_Factor - 20, buffer.Height - ImgMeldator.Height * Zoom_Factor - 20, ImgMeldator.Width * Zoom_Factor, ImgMeldator.Height * Zoom_Factor)
        gr.DrawImage(ImgMeldator, dest2, 0, 0, ImgMeldator.Width, ImgMeldator.Height, GraphicsUnit.Pixel, imgAttr)
        '################################

        gr.Dispose()
        ImgDalnono.Dispose()
        ImgMeldator.Dispose()
        imgAttr.Dispose()

        ' The second argument is the flag image index, and the tag is the language that Start and
        ' the culture change read.
        cboLanguages.Items.Add(New ImageComboItem("Deutsch", 0, cLanguage.eLanguage.Deutsch))
        cboLanguages.Items.Add(New ImageComboItem("English", 1, cLanguage.eLanguage.USA))
        cboLanguages.Items.Add(New ImageComboItem("Français", 2, cLanguage.eLanguage.Français))
        cboLanguages.Items.Add(New ImageComboItem("Polski", 3, cLanguage.eLanguage.Polish))
        cboLanguages.Items.Add(New ImageComboItem("Nederlands", 4, cLanguage.eLanguage.Niederlande))
        cboLanguages.Items.Add(New ImageComboItem("Italiano", 6, cLanguage.eLanguage.Italian))

        If isUSA Then
            cboLanguages.SelectedItem = cboLanguages.Items(1)
        Else
            For Each cbi As ImageComboItem In cboLanguages.Items
                If cbi.Tag = cLanguage.Obj.NationalLanguage Then
                    cboLanguages.SelectedItem = cbi
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Embeds a form as a child that fills the container. TopLevel must be False before the form is
    ''' added to Controls.
    ''' </summary>
    Friend Shared Sub DockWinInControl(ByVal wForm As Form, _
        ByVal Cont As Control)
        wForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        wForm.TopLevel = False
        wForm.Dock = DockStyle.Fill
        Cont.Controls.Add(wForm)
    End Sub

    Private Sub CheckVersionLimit()
        ' Or evaluates both sides. For example, a valid registration with 12 days left still shows
        ' the panel because 12 < 30.
        If _SoftReg.CheckFromSettings = False Or _SoftReg.RemainingTerm < _LimitRemainingDays Then
            _IsOnline = IsOnline(IP_AdressDalnonoWebsite)
            btnStart.Visible = False

            ' ElementHost hosts the registration control inside this WinForms panel.
            Dim host As System.Windows.Forms.Integration.ElementHost = New System.Windows.Forms.Integration.ElementHost()
            host.Dock = DockStyle.Fill
            panRegistration.Controls.Add(host)

            Dim registrationControl As RegistrationControl = New RegistrationControl(Me._SoftReg, True, False, True, False, "")
            registrationControl.InitializeComponent()

            host.Child = registrationControl

            panRegistration.Visible = True
            panRegistration.BringToFront()
            ' Confirming in the control runs the normal start path (save language, close with OK).
            ' Cancelling quits the application.
            AddHandler registrationControl.OkStart, AddressOf btnStart_Click
            AddHandler registrationControl.Canceling, AddressOf Cancel_Click
        End If
    End Sub

    Private Shared Sub DisplayMessage_RequestViaWebservice()
        ' The message appears only when the last ping failed.
        If Not _IsOnline Then
            MessageBox.Show(String.Format(My.Resources.frmSplash_PleaseRequestRegistrationViaWebservice, Environment.NewLine), Application.ProductName & " - Software Registrierung", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Reverses what CheckVersionLimit did: the panel is hidden and Start is shown again.
    ''' </summary>
    Private Sub SplashRegistration_UnLock(sender As Object, e As EventArgs)
        panRegistration.Visible = False
        btnStart.Visible = True
        _frmSplashRegistration = Nothing
        Invalidate()
    End Sub

    Private Function IsOnline(ByVal _TargetWebAdress As String) As Boolean
        Try
            Dim test_xxxx = My.Computer.Network
            ' Ping returns False if the host does not answer. With no network at all it throws
            ' InvalidOperationException, which is handled below.
            Return My.Computer.Network.Ping(_TargetWebAdress)
        Catch ex As System.InvalidOperationException
            IsOnline = False
            MessageBox.Show(String.Format(My.Resources.frmSplash_NoNetworkAdapter_1, Environment.NewLine), Application.ProductName & My.Resources.frmSplash_NoNetworkAdapter_0, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName & " Network", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        ' The True argument here differs from the False passed during Load.
        cLanguage.Obj.SetLanguage(CType(CType(cboLanguages.SelectedItem, ImageComboItem).Tag, cLanguage.eLanguage), True)
        If CType(cboLanguages.SelectedItem, ImageComboItem).Text = "USA" Then
            Setting.SetValue("MainForm", cLanguage.BeschriftungKeySettingSave, "USA")
        Else
            Setting.SetValue("MainForm", cLanguage.BeschriftungKeySettingSave, cLanguage.Obj.NationalLanguage.ToString())
        End If

        ' Writes the settings loaded in Load, so the language is restored on the next start.
        Setting.Save()

        ' frmStartup checks this result to decide whether to open the main form.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Click(sender As Object, e As EventArgs)
        ' Exit follows Close, so cancelling from the registration control ends the whole
        ' application.
        Me.Close() : Application.Exit()
    End Sub
    Private Sub frmSplash_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        Dim FontSize As Integer
        g.SmoothingMode = SmoothingMode.HighQuality
        Using fnt As New Font("Arial", 24, FontStyle.Bold)
            Dim textPoint As New Point(10, 27)
            FontSize = -3
            ' Draws the header four times, each 1 px further up and left: dark gray at (10,27),
            ' gray, black, then white at (7,24). The white copy ends on top, which gives a raised
            ' look.
            g.DrawString(_HeaderText, fnt, Brushes.DarkGray, textPoint)

            g.DrawString(_HeaderText, fnt, Brushes.Gray, textPoint.X - 1, textPoint.Y - 1)
            g.DrawString(_HeaderText, fnt, Brushes.Black, textPoint.X - 2, textPoint.Y - 2)
            g.DrawString(_HeaderText, fnt, Brushes.White, textPoint.X + FontSize, textPoint.Y + FontSize)
        End Using

        g.SmoothingMode = SmoothingMode.Default
    End Sub
    Private Sub RefreshText(ByVal culture As CultureInfo)
        ' Combo entries are added at the end of Load, so changes made before then do nothing here.
        If cboLanguages.SelectedItem Is Nothing Then Exit Sub
        Dim temp As New Resources.ResourceManager("NETFrame.frmSplash", GetType(frmSplash).Assembly)

        For Each ctl As Control In Me.Controls
            ' Text boxes and the language combo are skipped so their content is not replaced.
            ' Every other control gets the resource "<Name>.Text" for the culture.
            If TypeOf ctl Is TextBox Then
            ElseIf TypeOf ctl Is ImageCombo Then
            Else
                ctl.Text = temp.GetString(String.Format("{0}.Text", ctl.Name), culture)

            End If
        Next

        ' Taken after the refresh, so the painted header follows the new language in upper case.
        _HeaderText = lblHeaderText.Text.ToUpper()

        Invalidate()
    End Sub

    Private Sub cboLanguages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLanguages.SelectedIndexChanged
        ' The culture must change first: RefreshText uses myCulture, and the beta notice reads the
        ' thread culture.
        ChangeCuture()

        RefreshText(myCulture)

        InitializePicBetaVersion()
    End Sub
#Region "Language"
    Private Sub ChangeCuture()
        Dim CurrentCultureCode As String = cLanguage.Obj.GetCultureCode(CType(CType(cboLanguages.SelectedItem, ImageComboItem).Tag, cLanguage.eLanguage))
        ' Any "zh-" code uses zh-CN for formatting, while the UI culture keeps the exact code.
        If CurrentCultureCode.StartsWith("zh-") Then
            Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-CN")
        Else
            Thread.CurrentThread.CurrentCulture = New CultureInfo(CurrentCultureCode)
        End If
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(CurrentCultureCode)
        myCulture = New CultureInfo(CurrentCultureCode)
        ' Passes the culture on to the registration form through its shared field.
        frmSplashRegistration.myCulture = myCulture
    End Sub
#End Region
    Private Sub PicBetaVersion_Click(sender As Object, e As EventArgs) Handles PicBetaVersion.Click
        PicBetaVersion.Visible = False
    End Sub
    Private Sub InitializePicBetaVersion()
        If isBeta Then
            Dim currentCultureCode = Threading.Thread.CurrentThread.CurrentCulture.ToString
            ' German and Austrian cultures get the German notice 50 px above the original
            ' position. All others get the default notice at the original position.
            Select Case currentCultureCode
                Case "de-DE", "de-AT"
                    PicBetaVersion.Image = My.Resources.Hinweis_BETA_DE
                    PicBetaVersion.Location = New Point(PicBetaVersion.Location.X, picBetaVersionOriginalLocationY - 50)
                Case Else
                    PicBetaVersion.Image = My.Resources.Note_BETA
                    PicBetaVersion.Location = New Point(PicBetaVersion.Location.X, picBetaVersionOriginalLocationY)
            End Select
            PicBetaVersion.Visible = True
            PicBetaVersion.BringToFront()
        End If
    End Sub
End Class
''' <summary>
''' Registration code and general key passed to the registration factory when frmSplash is
''' constructed.
''' </summary>
Public Class cSoftReg_DETAN
    Public Shared RegCode As String = "E43"
    Public Shared RegGeneralKey As String = "YOUR_REG_GENERAL_KEY"
End Class
