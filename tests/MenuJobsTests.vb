Imports System.Reflection
Imports System.Windows.Forms
Imports NETFrame

''' <summary>
''' The jobs of the Extras and ? menus and of the design input's special tube button, run from the
''' program's window.
''' </summary>
Public Class MenuJobsTests

    ''' <summary>
    ''' Looks for a property first and then a field. A name that is neither ends in a
    ''' NullReferenceException.
    ''' </summary>
    Private Shared Function M(target As Object, name As String) As Object
        Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim p As PropertyInfo = target.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, flags).GetValue(target)
    End Function

    ''' <summary>Runs action and hands the first modal window it opens to answer, which closes it.</summary>
    Private Shared Function Answering(action As Action, answer As Action(Of Form)) As Form
        ' Stays Nothing if no modal window appears while the action runs.
        Dim dialog As Form = Nothing
        ' A Windows Forms timer ticks on the UI thread. While the action blocks in a modal window,
        ' that window's message loop keeps pumping, so Tick still fires and can answer it.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   If d.Modal Then
                                       ' Stopping first means the answer runs only once, even if
                                       ' the window is still open at the next tick.
                                       t.Stop()
                                       dialog = d
                                       answer(d)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            ' Stopped even if the action throws, so the timer cannot answer a window opened later.
            t.Stop()
        End Try
        Return dialog
    End Function

    Private Shared Function Field(d As Form, name As String) As Control
        ' Searches all nested controls and takes the first match. No match throws on the index.
        Return d.Controls.Find(name, True)(0)
    End Function

    Private Shared Function NewMain() As frmMain
        Dim f As New frmMain
        ' Showing the window and pumping messages lets its Load handling run before the tests
        ' reach its members through reflection.
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Chooses a tube with the special D / t entry and clicks the button beside it.</summary>
    Private Shared Function ClickSpecialTube(f As frmMain, answer As Action(Of Form)) As Form
        Dim input As Object = M(f, "wInput")
        CType(M(input, "cboStabTyp"), ComboBox).SelectedIndex = 1
        Dim rohr As ComboBox = CType(M(input, "cboRohr"), ComboBox)
        ' Count - 1 selects the last entry of the tube list.
        rohr.SelectedIndex = rohr.Items.Count - 1
        ' PerformClick returns only once the opened window closes, so the answer comes from the
        ' timer.
        Return Answering(Sub() CType(M(input, "btnRohrDt"), Button).PerformClick(), answer)
    End Function

    <Fact>
    Public Sub SpecialTube_WithoutPlusTools_ShowsOnlyTheMessage()
        ' The flag is set through frmStabGewinde and read back through frmOptions, so the test
        ' expects both to see one shared value.
        frmStabGewinde.IsPlusToolsActive = False
        Using f As frmMain = NewMain()
            Dim calc As cCalculation_Bemessung = CType(M(f, "_Calculation"), cCalculation_Bemessung)
            ' Closing the message without any entry is expected to leave D_extra at 0.
            Dim dialog As Form = ClickSpecialTube(f, Sub(d) d.Close())
            Assert.False(frmOptions.IsPlusToolsActive)
            Assert.NotNull(dialog)
            Assert.IsNotType(Of frmRohrCombo)(dialog)
            Assert.Equal(0.0, calc.D_extra)
        End Using
    End Sub

    <Fact>
    Public Sub SpecialTube_DAndTOfTheDialog_ReachTheCalculation()
        frmStabGewinde.IsPlusToolsActive = True
        Try
            Using f As frmMain = NewMain()
                Dim calc As cCalculation_Bemessung = CType(M(f, "_Calculation"), cCalculation_Bemessung)
                Dim dialog As Form = ClickSpecialTube(f, Sub(d)
                                                             ' D and t are typed into the dialog before OK, which
                                                             ' is expected to pass them to the calculation as 90
                                                             ' and 4.
                                                             CType(Field(d, "numAussenDurchmesser"), SellaVia.Windows.NumEdit).Value = "90"
                                                             CType(Field(d, "numWandstarke"), SellaVia.Windows.NumEdit).Value = "4"
                                                             CType(Field(d, "btnOK"), Button).PerformClick()
                                                         End Sub)
                Assert.IsType(Of frmRohrCombo)(dialog)
                Assert.Equal(90.0, calc.D_extra)
                Assert.Equal(4.0, calc.t_extra)
            End Using
        Finally
            ' Reset in Finally so later tests start without plus tools even when this one fails.
            frmStabGewinde.IsPlusToolsActive = False
        End Try
    End Sub

    <Fact>
    Public Sub Info_ShowsTheProgramsVersion()
        Using f As frmMain = NewMain()
            Dim shown As String = Nothing
            Answering(Sub() CType(M(f, "mnuInfo"), MenuItem).PerformClick(),
                      Sub(d)
                          ' The label is read before Close.
                          shown = Field(d, "lblProgVersion_full").Text
                          d.Close()
                      End Sub)
            ' The shown text must match the full version of the program's assembly.
            Assert.Equal(GetType(frmMain).Assembly.GetName().Version.ToString(), shown)
        End Using
    End Sub

    ''' <summary>
    ''' Extras / change log shows the log of the program's culture: German under de-DE, English
    ''' under any other.
    ''' </summary>
    <Fact>
    Public Sub ChangeLog_ShowsTheGermanRtf()
        ' The thread culture is saved and restored in Finally, since the loop below changes it.
        Dim before As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Using f As frmMain = NewMain()
            Try
                Dim shown As String = Nothing
                For Each culture As String In {"de-DE", "en-GB"}
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
                    Answering(Sub() CType(M(f, "mnuLog"), MenuItem).PerformClick(),
                              Sub(d)
                                  ' Shown starts as Nothing, which &= treats as an empty string.
                                  ' Each pass appends the first line and a separator, so one
                                  ' assertion checks both logs in loop order.
                                  shown &= CType(Field(d, "rtbLog"), RichTextBox).Lines(0) & "|"
                                  d.Close()
                              End Sub)
                Next
                Assert.Equal("DETAN 4 - Änderungsprotokoll|DETAN 4 - Change log|", shown)
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = before
            End Try
        End Using
    End Sub

End Class
