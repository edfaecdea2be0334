Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NETFrame

''' <summary>
''' The data list, the parts list and printing, run from the main window's menus as the program
''' joins them, for a project with a design (Pos 1) and a configuration (Pos 2). Printing goes to
''' the default printer, the cups-pdf queue that .ci/run sets up, which writes each job as a PDF
''' into ~/PDF.
''' </summary>
Public Class PrintingTests

    ''' <summary>
    ''' Public, NonPublic and Instance together let M and Invoke reach the form's private controls,
    ''' fields and handlers as well as its public members.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Looks for a property first and then falls back to a field of the same name, so one helper
    ''' serves both. The result is untyped, so callers either cast it or use it late-bound.
    ''' </summary>
    Private Shared Function M(target As Object, name As String) As Object
        Dim p As PropertyInfo = target.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, Flags).GetValue(target)
    End Function

    Private Shared Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        ' Passes args to the method in order and returns its return value, which is Nothing for a
        ' Sub.
        Return target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Function

    ''' <summary>Clicks the menu item and hands each modal window it opens to answer once.</summary>
    Private Shared Sub ClickAnswering(f As frmMain, menuItem As String, answer As Action(Of Form))
        ' Keeps a modal window from being answered again when the timer ticks while the window is
        ' still open.
        Dim answered As New List(Of Form)
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing inside the modal
        ' message loop that PerformClick blocks in. Each tick, every 300 ms, handles at most one
        ' window.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   If d.Modal AndAlso d.Visible AndAlso Not answered.Contains(d) Then
                                       answered.Add(d)
                                       answer(d)
                                       ' Leaves the loop after one answer, because the answer may
                                       ' close a form and change Application.OpenForms while it is
                                       ' being enumerated.
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        ' The timer has to be running before this call, because PerformClick returns only once
        ' every modal window the handler opens has been closed.
        CType(M(f, menuItem), MenuItem).PerformClick()
        t.Stop()
        ' Lets messages queued by the closed windows run before the test goes on to inspect the
        ' state.
        Application.DoEvents()
    End Sub

    ''' <summary>The main window with a new design position, turned into a configuration on the configurator tab.</summary>
    Private Shared Function NewProject() As frmMain
        Dim f As New frmMain
        f.Show()
        Application.DoEvents()
        CType(M(M(f, "wProjectExplorer"), "mnuConNew"), MenuItem).PerformClick()
        ' The enum value is used directly as the tab index to switch to the configurator tab.
        CType(M(f, "tabMain"), TabControl).SelectedIndex = enPositionType.Konfiguration
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Data(f As frmMain) As cDataList
        Return CType(M(f, "_Data"), cDataList)
    End Function

    Private Shared Function Rows(listing As Form, grid As String) As DataRowCollection
        ' Assumes the grid is bound directly to a DataTable and returns that table's live rows.
        Return CType(CType(M(listing, grid), DataGrid).DataSource, DataTable).Rows
    End Function

    <Fact>
    Public Sub DataList_HoldsEachPositionWithItsValues_DoubleClickSelectsIt()
        Using f As frmMain = NewProject()
            ' Element 0 of the data list is the design position, and its values are what the
            ' Bemessung grid row must show.
            Dim design As cDataElement = Data(f)(0)
            Dim bemessung As DataRowCollection = Nothing
            Dim muffenStab As DataRowCollection = Nothing
            ClickAnswering(f, "mnuDataList", Sub(listing)
                                                 bemessung = Rows(listing, "dgListing")
                                                 muffenStab = Rows(listing, "dgList_MuffenStab")
                                                 ' Calls the double-click handler directly with the
                                                 ' grid as sender. The test later expects this to
                                                 ' have made element 0 current.
                                                 Invoke(listing, "dgListing_DoubleClick", M(listing, "dgListing"), EventArgs.Empty)
                                             End Sub)
            Assert.Equal(1, bemessung.Count)
            ' The arrays are compared element by element, so each boxed cell must also match in
            ' type, such as a string to a string or a Double to a Double.
            Assert.Equal({"Pos 1", design.Nz, design.Nd, design.Sl}, {bemessung(0)("Position"), bemessung(0)("Zugkraft"), bemessung(0)("Druckkraft"), bemessung(0)("Systemlaenge")})
            Assert.Equal(1, muffenStab.Count)
            ' The rod size is stored as the string "10", while the system length is the Double
            ' 1000.0.
            Assert.Equal({"Pos 2", "10", 1000.0}, {muffenStab(0)("Position"), muffenStab(0)("Stab"), muffenStab(0)("Systemlaenge")})
            Assert.Equal(0, Data(f).CurrElementIndex)
        End Using
    End Sub

    <Fact>
    Public Sub PartsList_HoldsThePartsOfBothPositions()
        Using f As frmMain = NewProject()
            ' Closing the preview is enough here; the parts are then read straight from the
            ' printing object.
            ClickAnswering(f, "mnuPartsList", Sub(preview) preview.Close())
            ' Each row is a list of strings. Column 0 is the position, column 1 holds the size
            ' text such as M10, and column 3 holds the group code, BEM or KONF.
            Dim parts = CType(Invoke(M(f, "myPrinting"), "GetArtikelStueckliste_short"), List(Of List(Of String)))
            Assert.Contains(parts, Function(p) p(0) = "Pos 1" AndAlso p(3) = "BEM")
            Assert.Contains(parts, Function(p) p(0) = "Pos 2" AndAlso p(3) = "KONF" AndAlso p(1).Contains("M10"))
        End Using
    End Sub

    Private Shared ReadOnly PdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    Private Shared Function Pdfs() As String()
        ' A missing folder gives an empty list, so a first run with no PDFs yet still works.
        Return If(Directory.Exists(PdfFolder), Directory.GetFiles(PdfFolder, "*.pdf"), New String() {})
    End Function

    ''' <summary>The first PDF beside those before that cups-pdf writes within the seconds given, or Nothing.</summary>
    Private Shared Function NewPdf(before As String(), seconds As Integer) As String
        ' Polls every 500 ms, seconds × 2 times, so 30 seconds means up to 60 checks.
        For i As Integer = 1 To seconds * 2
            Threading.Thread.Sleep(500)
            Dim pdf As String = Pdfs().FirstOrDefault(Function(p) Not before.Contains(p))
            If pdf IsNot Nothing Then
                ' Waits one more second after the file appears so that it is complete before it is
                ' returned.
                Threading.Thread.Sleep(1000)
                Return pdf
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Answers frmPrintSelect with the group choice and hands any other window to other.</summary>
    Private Shared Function Choosing(choice As String, other As Action(Of Form)) As Action(Of Form)
        Return Sub(d)
                   If TypeOf d Is frmPrintSelect Then
                       ' The choice is the field name of a radio button on frmPrintSelect, for
                       ' example radBemessung.
                       CType(M(d, choice), RadioButton).Checked = True
                       ' Setting DialogResult on a modal form closes it and lets the menu handler
                       ' go on.
                       d.DialogResult = DialogResult.OK
                   Else
                       other(d)
                   End If
               End Sub
    End Function

    ''' <summary>The dark pixels of each page of the PDF, rendered by pdftoppm, in the middle half of the page, inside its frame.</summary>
    Private Shared Function DarkPixels(pdf As String) As Integer()
        ' Uses a fresh random folder for each call, so only this PDF's pages are counted.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' Renders at 50 dpi to PNG files named from the prefix p. The low resolution keeps the
        ' pixel loop below short.
        Dim info As New Diagnostics.ProcessStartInfo("pdftoppm", "-png -r 50 """ & pdf & """ """ & Path.Combine(folder, "p") & """") With {.UseShellExecute = False}
        Diagnostics.Process.Start(info).WaitForExit()
        ' Sorts the page files by name to keep the page order.
        Return Directory.GetFiles(folder).OrderBy(Function(png) png).Select(Function(png)
                                                                                Using page As New Drawing.Bitmap(png)
                                                                                    Dim w As Integer = page.Width \ 2, h As Integer = page.Height \ 2
                                                                                    ' Counts the pixels in the centre half-size
                                                                                    ' rectangle. For a 400 px wide page, w = 200 and the
                                                                                    ' columns run from 100 to 299. Rows come from i \ w,
                                                                                    ' columns from i Mod w, and a pixel counts as dark
                                                                                    ' when its brightness is below 0.5.
                                                                                    Return Enumerable.Range(0, w * h).Count(Function(i) page.GetPixel(w \ 2 + i Mod w, h \ 2 + i \ w).GetBrightness() < 0.5F)
                                                                                End Using
                                                                            End Function).ToArray()
    End Function

    ''' <summary>
    ''' The arguments are the radio button to pick, the index of the current position, whether to
    ''' add cross bracing, and the expected page count.
    ''' </summary>
    <Theory>
    <InlineData("radBemessung", 0, False, 1)>
    <InlineData("radKonfiguration", 1, False, 1)>
    <InlineData("radKonfiguration", 1, True, 2)>
    <InlineData("radAlles", 1, False, 1)>
    Public Sub PrintGroup_WritesAPdfOfItsPages(choice As String, position As Integer, crossBracing As Boolean, pages As Integer)
        Dim before As String() = Pdfs()
        Using f As frmMain = NewProject()
            If crossBracing Then
                ' Cross bracing, with rod diameter 16 and a 3000 × 4000 panel, recalculated by
                ' Btn_Cal, is the only case where two pages are expected.
                Dim input As Object = M(f, "wInput_Manuell")
                M(input, "cboStabDurchmesser").SelectedItem = "16"
                M(input, "radKreuzverband").PerformClick()
                M(input, "numKV_Breite").Text = "3000"
                M(input, "numKV_Hoehe").Text = "4000"
                M(input, "Btn_Cal").PerformClick()
            End If
            Data(f).CurrElementIndex = position
            ' Any dialog other than the group choice, such as the print dialog, is answered
            ' through its AcceptButton.
            ClickAnswering(f, "mnuPrint", Choosing(choice, Sub(d) d.AcceptButton.PerformClick()))
        End Using
        ' The wait starts only after the form is disposed and allows up to 30 s for the spooler.
        Dim pdf As String = NewPdf(before, 30)
        Assert.NotNull(pdf)
        Dim dark As Integer() = DarkPixels(pdf)
        Assert.Equal(pages, dark.Length)
        ' At least 100 dark pixels per page shows that each page has content.
        Assert.All(dark, Sub(n) Assert.InRange(n, 100, Integer.MaxValue))
    End Sub

    ''' <summary>A preview right after a print shows the page and prints nothing.</summary>
    <Fact>
    Public Sub PageView_AfterAPrint_ShowsThePagesAndPrintsNothing()
        Dim before As String() = Pdfs()
        Using f As frmMain = NewProject()
            Data(f).CurrElementIndex = 0
            ClickAnswering(f, "mnuPrint", Choosing("radBemessung", Sub(d) d.AcceptButton.PerformClick()))
            Assert.NotNull(NewPdf(before, 30))
            ' A new snapshot is taken after the first print, so only a PDF produced by the preview
            ' would count below.
            before = Pdfs()
            Dim pages As Integer = -1
            ClickAnswering(f, "mnuPageView", Choosing("radBemessung", Sub(d)
                                                                          Dim preview As PrintPreviewControl = CType(d, PrintPreviewDialog).PrintPreviewControl
                                                                          ' Repaints the preview so its private page_infos
                                                                          ' array is filled. Its length is then taken as the
                                                                          ' page count.
                                                                          preview.Refresh()
                                                                          pages = CType(M(preview, "page_infos"), Array).Length
                                                                          d.Close()
                                                                      End Sub))
            Assert.Equal(1, pages)
        End Using
        ' A shorter 10 s wait is enough to show that the preview sent nothing to the printer.
        Assert.Null(NewPdf(before, 10))
    End Sub

End Class
