Imports SellaVia

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Member "

#End Region
#Region " Documents "

    Private WithEvents wListing As frmListing
    Private WithEvents wInput_Manuell As frmInput_Manuell

#End Region

    Private Sub mnuPartsList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPartsList.Click

        ' The parts list has no printerless path, unlike the data list below, which builds the
        ' listing without printer settings.
        If Not IsPrinterInstalled() Then Return

        SaveInputValuesToDataElement(_Data.LocalDataElement)

        Dim bAsLocalNew As Integer = _Data.ValidateLocalData

        ' A result of 1 from ValidateLocalData means the input fields are restored before listing
        ' and again afterwards, where the restored values are also saved as the begin-edit state.
        If bAsLocalNew = 1 Then
            RestoreInputValues()
        End If

        ' --- Drucken ---
        _Printer.PrintDocument.DefaultPageSettings.Landscape = True

        wListing = New frmListing(_Data, frmListing.enListType.Parts, _Printer, _Printer.PrintDocument.PrinterSettings)
        wListing.PageFrame = _PageFrame
        ' The listing form is never shown here, so its load handler is called directly before its
        ' result pages are read below.
        wListing.frmListing_Load(Me, System.EventArgs.Empty)

        myPrinting.PrintGroup = cPrinting.enPrintGroup.Stueckliste

        myPrinting.PageResult_Bemessung = wListing.PageResult_Bemessung
        myPrinting.Calculation = wListing.PageResult_Bemessung.Calculation

        myPrinting.PageResult_Listing = wListing.PageResult_Listing

        ' ArrayList.Clone is a shallow copy, so later changes to the result form's list do not
        ' change which strings are printed.
        myPrinting.arlResultStrings = CType(wResult.arlResultStrings.Clone(), System.Collections.ArrayList)

        'Set Printer Settings
        PageSetupDialog1.PageSettings.Landscape = True
        SetPrintPage(PageSetupDialog1)

        ' Set language temporarily to the national language; otherwise standard values in print settings dialog is English
        Dim cultureInfoBefore As New System.Globalization.CultureInfo(System.Threading.Thread.CurrentThread.CurrentUICulture.Name)
        ' The previous UI culture is captured by name first so it can be put back once the preview
        ' dialog closes.
        Dim cultureCode As String = meldeFen.cLanguage.Obj.GetCultureCode(meldeFen.cLanguage.Obj.NationalLanguage)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(cultureCode)

        ' External PrintPreviewDialog
        Dim wPrintPreview As New SellaVia.HDPrintPreviewDialog.HDPrintPreviewDialog
        With wPrintPreview
            .Document = PrintDocument1
            .PageSetupDialog = PageSetupDialog1
            .PrintDialog = PrintDialog1
            .ShowDialog()
        End With

        ' reset
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(cultureInfoBefore.Name)

        ' Landscape was forced on for the parts list; turning it off here keeps it from carrying
        ' over to the next print through the shared printer.
        _Printer.PrintDocument.DefaultPageSettings.Landscape = False
        wListing.SetPrinterObj(_Printer, _Printer.PrintDocument)

        ' Same restore as above, now also saved as the begin-edit state, so leaving the dialog
        ' does not count as an edit.
        If bAsLocalNew = 1 Then
            RestoreInputValues()
            SaveInputValuesToDataElement(_Data.LocalDataElementAtBeginEdit)
        End If

        ' Listing may have changed the shared data, so the selection is refreshed and any visible
        ' input form recalculates.
        _Data_IndexChanged()
        If wInput.Visible = True Then wInput.btnCalculation.PerformClick()
        If wInput_Manuell.Visible = True Then wInput_Manuell.Btn_Cal.PerformClick()

    End Sub
    Private Sub mnuDataList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataList.Click

        SaveInputValuesToDataElement(_Data.LocalDataElement)

        Dim bAsLocalNew As Integer = _Data.ValidateLocalData

        If bAsLocalNew = 1 Then
            RestoreInputValues()
        End If

        Dim myPrintDoc As Drawing.Printing.PrintDocument
        myPrintDoc = frmListing.printDoc_Listing

        If IsPrinterInstalled() Then
            wListing = New frmListing(_Data, frmListing.enListType.Data, _Printer, myPrintDoc.PrinterSettings)
        Else
            wListing = New frmListing(_Data, frmListing.enListType.Data)
        End If

        wListing.PageFrame = _PageFrame
        wListing.ShowDialog()

        If bAsLocalNew = 1 Then
            RestoreInputValues()
            SaveInputValuesToDataElement(_Data.LocalDataElementAtBeginEdit)
        End If

        _Data_IndexChanged()
        If wInput.Visible = True Then wInput.btnCalculation.PerformClick()
        If wInput_Manuell.Visible = True Then wInput_Manuell.Btn_Cal.PerformClick()

    End Sub
    Private Sub mnuPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPageSetting.Click
        If Not IsPrinterInstalled() Then Return
        If PageSetupDialog1.ShowDialog() = DialogResult.OK Then SetPrintPage(PageSetupDialog1)
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If Not SetPrintGroup() Then Return
        If PrintDialog1.ShowDialog() = DialogResult.OK Then PrintDocument1.Print()
    End Sub
    Private Sub mnuPageView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPageView.Click
        If Not SetPrintGroup() Then Return
        Dim wPrintPreview As New SellaVia.HDPrintPreviewDialog.HDPrintPreviewDialog
        With wPrintPreview
            .Document = PrintDocument1
            .PageSetupDialog = PageSetupDialog1
            .PrintDialog = PrintDialog1
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Asks what to print (design or configuration of the current position, or all positions as the
    ''' parts list) and hands cPrinting the result pages, the result lines and the previews for it.
    ''' False when no printer is installed or the user cancels.
    ''' </summary>
    Private Function SetPrintGroup() As Boolean
        If Not IsPrinterInstalled() Then Return False
        Using frm As New frmPrintSelect
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return False
            If frm.radBemessung.Checked Then
                myPrinting.PrintGroup = cPrinting.enPrintGroup.AktivePosition_Bemessung
            ElseIf frm.radKonfiguration.Checked Then
                myPrinting.PrintGroup = cPrinting.enPrintGroup.AktivePosition_Konfig
            Else
                myPrinting.PrintGroup = cPrinting.enPrintGroup.Stueckliste
            End If
        End Using
        SaveInputValuesToDataElement(_Data.LocalDataElement)
        _Data.ValidateLocalData()
        ' The results and previews printed are those of the position as kept.
        wProjectExplorer_UpdateResults()

        Dim bParts As Boolean = (myPrinting.PrintGroup = cPrinting.enPrintGroup.Stueckliste)
        If bParts Then
            wListing = New frmListing(_Data, frmListing.enListType.Parts, _Printer, PrintDocument1.PrinterSettings)
        Else
            wListing = New frmListing(_Data, frmListing.enListType.CurrentPosition, _Printer, PrintDocument1.PrinterSettings)
        End If
        wListing.PageFrame = _PageFrame
        If bParts Then
            ' Recalculates every position, as the parts list does.
            wListing.frmListing_Load(Me, System.EventArgs.Empty)
        Else
            wListing.SetPrinterObj(_Printer, _Printer.PrintDocument)
            wListing.SetPageResult_Bemessung()
        End If

        myPrinting.PageResult_Bemessung = wListing.PageResult_Bemessung
        myPrinting.Calculation = wListing.PageResult_Bemessung.Calculation
        myPrinting.PageResult_Listing = wListing.PageResult_Listing
        With myPrinting.PageResult_Listing
            .PreviewType = wVorschau.PreviewType
            .ConfigPreview2D = wVorschau.ConfigPreview2D
            .KreuzverbandPreview2D = wVorschau.KreuzverbandPreview2D
            .KreisscheibePreview2D = wVorschau.KreisscheibePreview2D
            .GabelstueckPreview2D = wVorschau.GabelstueckPreview2D
        End With
        myPrinting.arlResultStrings = CType(wResult.arlResultStrings.Clone(), System.Collections.ArrayList)

        PageSetupDialog1.PageSettings.Landscape = bParts
        SetPrintPage(PageSetupDialog1)
        Return True
    End Function
    Private Sub Splitter_H_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Splitter_H.Paint
        Dim g As Drawing.Graphics = e.Graphics
        g.FillRectangle(New Drawing.SolidBrush(Me.BackColor), e.ClipRectangle)
    End Sub
    Private Sub frmMain_MoveResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move, MyBase.Resize, wProjectExplorer.Load
        If wProjectExplorer IsNot Nothing Then
            wProjectExplorer.MainFormDesktopLocation = Me.DesktopLocation
        End If
    End Sub
    Private Function GetDetanCatalogFileName() As String
        ' Only the first two letters are kept, so "de-DE" gives "detan-de.pdf"; a code shorter
        ' than two characters throws.
        Dim code As String = _Language.GetCultureCode(_Language.NationalLanguage).Substring(0, 2)
        Return "detan-" + code + ".pdf"
    End Function
    Private Sub mnuKatalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDetanCatalog.Click
        Dim code As String = _Language.GetCultureCode(_Language.NationalLanguage).Substring(0, 2)
        Dim wSuffix As String
        ' Only German gets its own page; every other language opens the English brochures page.
        Select Case code
            Case "de"
                wSuffix = "de/641/downloads/druckschriften/?category=20"
            Case Else
                '* Applies for all countries
                wSuffix = "en/641/downloads/brochures/?category=20"
        End Select
        Dim url As String = "www.vendor.example/" + wSuffix
        System.Diagnostics.Process.Start(url)


    End Sub
    Private Sub mnuRegistration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegistration.Click

        Dim softreg As SellaVia.SoftReg.IHDSoftReg = SellaVia.SoftReg.SRFactory.SoftReg(cSoftReg_DETAN.RegCode, cSoftReg_DETAN.RegGeneralKey)


        Dim regWindow As New SellaVia.SoftReg.Auto.RegistrationWindow(softreg, False, False, True, False, "")

        regWindow.ShowDialog()

    End Sub
    ''' <summary>
    ''' Each page is drawn on a bitmap of the sheet as it lies, a pixel for each hundredth of an
    ''' inch as in the print preview, and then put on the page: under Mono a printer's Graphics
    ''' sets text apart from the lines and keeps the page unit of the page before, and the preview
    ''' gives a landscape sheet upright (Drive270 turns it there).
    ''' </summary>
    Private Sub PrintDocument1_PrintPage_1(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim sheet As New SizeF(e.PageSettings.PaperSize.Width, e.PageSettings.PaperSize.Height)
        If e.PageSettings.Landscape Then sheet = New SizeF(sheet.Height, sheet.Width)
        Using bmp As New Bitmap(CInt(sheet.Width), CInt(sheet.Height))
            bmp.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Dim page As New System.Drawing.Printing.PrintPageEventArgs(g, e.MarginBounds, e.PageBounds, e.PageSettings)
                myPrinting.Print(page)
                e.HasMorePages = page.HasMorePages
            End Using
            e.Graphics.PageUnit = GraphicsUnit.Millimeter
            If e.PageSettings.Landscape Then _Printer.Drive270(e.Graphics)
            e.Graphics.DrawImage(bmp, 0, 0, sheet.Width * 0.254F, sheet.Height * 0.254F)
        End Using
    End Sub
    Private Sub mnuWebUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWebUpdate.Click
        Dim com_Path As String = ""
        Dim appName As String = "DALNONO DETAN 4"

        ' The machine-wide uninstall entry is tried first, then the per-user one. A missing key gives
        ' Nothing, which CStr keeps as an empty path.
        com_Path = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & appName, "UninstallString", ""))
        If com_Path = "" Then

            com_Path = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & appName, "UninstallString", ""))
        End If

        If com_Path = "" Then
            MessageBox.Show("Update error", appName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' The uninstall string must start with a quoted path; u(1) is the text inside the
            ' first pair of quotes, so "\"C:\a\setup.exe\" /x" gives C:\a\setup.exe.
            Dim u As String() = com_Path.Split(""""c)
            com_Path = u(1)
            Dim startinfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo()
            startinfo.FileName = com_Path
            startinfo.ErrorDialog = True
            startinfo.Arguments = "/update"
            Try
                System.Diagnostics.Process.Start(startinfo)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub
    Private Sub mnuCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckUpdate.Click
        Dim u = New SellaVia.Update.WpfDialog.UpdateWindow
        ' The running executable's version is passed, so the check compares against the version of
        ' this program.
        u.ShowDialog(System.Reflection.Assembly.GetEntryAssembly.GetName.Version)
    End Sub
    Private Sub mnuLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLog.Click

        Dim culture As String = System.Threading.Thread.CurrentThread.CurrentCulture.ToString

        Dim sLog As String

        ' The match uses CurrentCulture and is exact, so "de-AT" or "de-CH" gets the English log.
        Select Case culture
            Case "de-DE"
                sLog = "Log\Log-DETAN_DE.rtf"
            Case Else
                sLog = "Log\Log-DETAN_EN.rtf"
        End Select

        Using frm As New frmLog

            ' The log path is resolved against the program folder, not the working directory.
            frm.Display(IO.Path.Combine(Application.StartupPath, sLog))

        End Using
    End Sub
    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        Using frm As New frmOptions
            frm.ShowDialog()
        End Using
    End Sub
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        Help.ShowHelp(Me, _Language.HelpFile)
    End Sub
    Private Sub mnuContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContact.Click
        Using frm As New frmContact
            frm.ShowDialog()
        End Using
    End Sub
    Private Sub mnuEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEMail.Click
        Try
            'neuen Email-Client starten
            System.Diagnostics.Process.Start("mailto:" & My.Resources.frmContact_lblCC_Zeile4)
        Catch Exp As ComponentModel.Win32Exception
            frmSplashRegistration.Msg_NoEmailClient()
        End Try
    End Sub
    Private Sub mnuWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWeb.Click
        Try
            System.Diagnostics.Process.Start("www.vendor.example")
        Catch ex As Exception
            MessageBox.Show(My.Resources.Msg_TheRequestedSiteCouldNotBeOpened, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub mnuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfo.Click
        Using frm As New frmAbout
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The margins of the last page setup, in hundredths of an inch; the listings print with
    ''' them. Until the first page setup they are one inch on each side.
    ''' </summary>
    Public Shared PrintPageMargins As New Drawing.Printing.Margins

    ''' <summary>
    ''' The full version of the program, e.g. "4.2.0.0", as the about box shows it.
    ''' </summary>
    Public Shared Function GetApplicationVersion() As String
        Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
    End Function

    ''' <summary>
    ''' Tells the user that the update needs the .NET Framework 3.0 and 3.5.
    ''' </summary>
    Public Shared Sub Msg_Framework_3_required()
        Dim CRLF As String = Environment.NewLine
        Dim Txt0 As String = My.Resources.Msg_Software_Registration.Msg_Framework_3_required_0
        Dim Txt1 As String = My.Resources.Msg_Software_Registration.Msg_Framework_3_required_1
        Dim Txt2 As String = My.Resources.Msg_Software_Registration.Msg_Framework_3_required_2
        Dim Txt3 As String = My.Resources.Msg_Software_Registration.Msg_Framework_3_required_3
        Dim Txt4 As String = My.Resources.Msg_Software_Registration.Msg_Framework_3_required_4
        Dim Txt5 As String = My.Resources.Msg_Software_Registration.Msg_Framework_3_required_5
        Dim Txt6 As String = My.Resources.Msg_Software_Registration.Msg_Framework_3_required_6
        MessageBox.Show(String.Format("{1}{0}{2}{0}{3}{0}{4}{0}{5}{0}{6}{0}{7}", CRLF, Txt0, Txt1, Txt2, Txt3, Txt4, Txt5, Txt6),
                        My.Resources.Msg_Software_Registration.Msg_Framework_3_required_Caption,
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' True when at least one printer is installed; printing and the parts list need one.
    ''' </summary>
    Private Function IsPrinterInstalled() As Boolean
        Return Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0
    End Function

    ''' <summary>
    ''' Takes the page of the page setup dialog for the prints: its settings become those of the
    ''' print document and its margins PrintPageMargins.
    ''' </summary>
    Private Sub SetPrintPage(ByVal dlg As PageSetupDialog)
        PrintDocument1.DefaultPageSettings = dlg.PageSettings
        PrintPageMargins = CType(dlg.PageSettings.Margins.Clone(), Drawing.Printing.Margins)
    End Sub

    ''' <summary>
    ''' True when the current position is a configuration, which frmInput_Manuell edits; any
    ''' other position is edited in frmInput.
    ''' </summary>
    Private Function IsKonfigurationCurrent() As Boolean
        Return _Data.CurrElement IsNot Nothing AndAlso _Data.CurrElement.PositionType = enPositionType.Konfiguration
    End Function

    ''' <summary>
    ''' Writes the values of the input form of the current position into localDataElement.
    ''' </summary>
    Private Sub SaveInputValuesToDataElement(ByRef localDataElement As cDataElement)
        If IsKonfigurationCurrent() Then
            wInput_Manuell.SaveInputValuesToDataElement(localDataElement)
        Else
            wInput.SaveInputValuesToDataElement(localDataElement)
        End If
    End Sub

    ''' <summary>
    ''' Puts the values of the current position back into its input form, dropping unsaved input.
    ''' </summary>
    Private Sub RestoreInputValues()
        If IsKonfigurationCurrent() Then
            wInput_Manuell.RestoreInputValuesFromCurrElement()
        Else
            wInput.RestoreInputValuesFromCurrElement()
        End If
    End Sub

    ''' <summary>
    ''' Another position became current: the tab of its type shows its input form (each input
    ''' form restores the position's values on the same event) and the position is selected in
    ''' the project explorer.
    ''' </summary>
    Private Sub _Data_IndexChanged() Handles _Data.IndexChanged
        If _Data.CurrElement Is Nothing Then Return
        tabMain.SelectedIndex = _Data.CurrElement.PositionType
        wProjectExplorer.SelectPosition(_Data.CurrElementIndex)
    End Sub

End Class
