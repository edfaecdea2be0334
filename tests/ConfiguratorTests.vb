Imports System.Reflection
Imports System.Windows.Forms
Imports NETFrame

''' <summary>
''' The configurator input frmInput_Manuell with cCalculation_DetanKonfig, joined as frmMain joins
''' them: a system is chosen and entered, Berechnen calculates it against the catalogue, and the
''' inputs the code checks are refused with their message.
''' </summary>
Public Class ConfiguratorTests

    Private Shared Function M(target As Object, name As String) As Object
        Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim p As PropertyInfo = target.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, flags).GetValue(target)
    End Function

    ''' <summary>A text of the program's resources (messages), in the current language.</summary>
    Private Shared Function Text(key As String) As String
        Return New Resources.ResourceManager("NETFrame.Resources", GetType(frmMain).Assembly).GetString(key)
    End Function

    ''' <summary>Sets what the user chooses or types: the index of a list, the text of a field.</summary>
    Private Shared Sub Enter(f As frmInput_Manuell, name As String, value As Object)
        Dim c As Control = CType(M(f, name), Control)
        If TypeOf c Is ComboBox Then CType(c, ComboBox).SelectedIndex = CInt(value) Else c.Text = CStr(value)
        Application.DoEvents()
    End Sub

    Private Shared Sub Click(f As frmInput_Manuell, name As String)
        M(f, name).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Runs action and answers the first modal window it opens.</summary>
    Private Shared Sub Answering(action As Action, answer As Action(Of Form))
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   If d.Modal Then
                                       t.Stop()
                                       answer(d)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        action()
        t.Stop()
    End Sub

    ''' <summary>Runs action, answers the message box it shows with OK and returns its text.</summary>
    Private Shared Function Message(action As Action) As String
        Dim shown As String = Nothing
        Answering(action, Sub(d)
                              ' Mono's message box keeps its text in a field of its own.
                              For Each fi As FieldInfo In d.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                                  If fi.FieldType Is GetType(String) Then shown &= CStr(fi.GetValue(d)) & vbLf
                              Next
                              d.DialogResult = DialogResult.OK
                          End Sub)
        Return shown
    End Function

    ''' <summary>The configurator of a project with one position, steel, 16 mm.</summary>
    Private Shared Function NewInput(ByRef calc As cCalculation_DetanKonfig, Optional positions As Integer = 1) As frmInput_Manuell
        Dim data As New cDataList
        For i As Integer = 1 To positions
            data.Add().Position = "Pos " & i
        Next
        data.CurrElementIndex = 0
        calc = New cCalculation_DetanKonfig
        Dim f As New frmInput_Manuell
        f.Display(data, calc)
        f.Show()
        Application.DoEvents()
        CType(M(f, "cboStabDurchmesser"), ComboBox).SelectedItem = "16"
        Return f
    End Function

    <Fact>
    Public Sub RodWithSleeves_GivesArticleNumberWithPartLengths()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc)
            Click(f, "radStab")
            Enter(f, "cboMaterialAusfuehrung", 1)
            Enter(f, "numMS_SystemLaenge", "6000")
            Enter(f, "cboMS_Muffen", 2)
            Click(f, "Btn_Cal")
            Assert.True(f.ValidResults)
            Assert.Equal("0802.500 *DETAN-S-FV-M16-STAB-6000 (GS-2000-MO-2000-MO-2000-GS)*", calc.arlArtikelNummer(0))
            Assert.Empty(calc.liFehlerMeldungen)
            ' A rolled bright rod with a circular plate: the plate's article has the rod's finish.
            Enter(f, "cboMS_Kreuzverbindung", 1)
            Enter(f, "cboMaterialAusfuehrung", 0)
            Click(f, "Btn_Cal")
            Assert.Equal("0815.020 *DETAN-S-WB-M16-KS (180-180)*", calc.arlArtikelNummer(2))
        End Using
    End Sub

    ''' <summary>
    ''' A rod without forks gets its thread ends in frmStabGewinde, preset with the catalogue's
    ''' thread lengths for its size; the threads chosen there go into the article.
    ''' </summary>
    <Fact>
    Public Sub RodThreadEnds_TakeTheCatalogueLengths()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc)
            Try
                Click(f, "radStab")
                Enter(f, "cboMS_Gabel", enGabelConfig.Keine)
                Answering(Sub() Click(f, "btnStabGewinde"), Sub(d)
                                                                 M(d, "btnSetDefaults").PerformClick()
                                                                 M(d, "btnOK").PerformClick()
                                                             End Sub)
                Assert.Equal(32, frmStabGewinde.GewMinLaenge)
                Click(f, "Btn_Cal")
                Assert.EndsWith("(LH = 32 mm Standard / RH = 32 mm Standard)", CStr(calc.arlArtikelNummer(0)))
            Finally
                frmStabGewinde.GewTyp_Links = enGewindetyp.ohne
                frmStabGewinde.GewTyp_Rechts = enGewindetyp.ohne
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CrossBracing_GivesTwoDiagonalRods()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc)
            Click(f, "radKreuzverband")
            Enter(f, "numKV_Breite", "3000")
            Enter(f, "numKV_Hoehe", "4000")
            Click(f, "Btn_Cal")
            Assert.Equal(2, calc.arlArtikelNummer.Count)
            Assert.All(calc.arlArtikelNummer.Cast(Of String), Sub(a) Assert.Equal("0802.500 *DETAN-S-WB-M16-STAB-5000 (GS-5000-GS)*", a))
        End Using
    End Sub

    ''' <summary>
    ''' A new position starts at M10, a size the catalogue holds: no message, no error, each part
    ''' with its material.
    ''' </summary>
    <Fact>
    Public Sub StartSize_FindsItsPartsInTheCatalogue()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc)
            Enter(f, "cboStabDurchmesser", 0)
            Click(f, "radKreuzverband")
            Assert.Null(Message(Sub() Click(f, "Btn_Cal")))
            Assert.Empty(calc.liFehlerMeldungen)
            Assert.All(calc.liDetanKomponenten, Sub(k) Assert.NotEmpty(k.Material))
        End Using
    End Sub

    ''' <summary>The bracing preview draws its diagonals at the angle of the size it is given.</summary>
    <Fact>
    Public Sub BracingPreview_DrawsTheAngleOfItsSize()
        Dim preview As New cPreview2D_Kreuzverband With {.sizKreuzverband = New SizeF(3000, 4000)}
        Using bmp As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(bmp)
            preview.DrawWinkelInfo(g, New Rectangle(0, 0, 400, 300))
            Assert.Equal(106.26, preview.arrWinkel(0), 2)
            preview.sizKreuzverband = New SizeF(4000, 3000)
            preview.DrawPreview(g, bmp)
            Assert.Equal(73.74, preview.arrWinkel(0), 2)
        End Using
    End Sub

    <Fact>
    Public Sub CircularPlate_GivesItsAnglesAndBoltCircle()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc)
            Click(f, "radKreisscheibe")
            Enter(f, "numKS_LoecherAnzahl", "3")
            Click(f, "Btn_Cal")
            Assert.Equal("0815.020 *DETAN-S-FV-M16-KS (120-120-120)*", calc.arlArtikelNummer(0))
            Assert.Equal(140.0F, calc.KS_Lochkreis_fi_bei40)
        End Using
    End Sub

    <Fact>
    Public Sub Accessory_GivesTheCatalogueArticle()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc)
            Click(f, "radZubehor")
            Enter(f, "cboZubehorGruppe", enZubehorGruppe.MuffenSet)
            Click(f, "Btn_Cal")
            Assert.StartsWith("S-MSOS-M16 ", CStr(calc.arlArtikelNummer(0)))
        End Using
    End Sub

    <Fact>
    Public Sub AccessoryDiameters_FollowGroupAndOption()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc)
            Dim offered = Function() String.Join(" ", CType(M(f, "cboStabDurchmesser"), ComboBox).Items.Cast(Of String))
            Click(f, "radZubehor")
            Enter(f, "cboZubehorGruppe", enZubehorGruppe.Hakenschluessel)
            Assert.StartsWith("16 20 ", offered())
            Enter(f, "cboZubehorGruppe", enZubehorGruppe.Kontermutter)
            Enter(f, "cboZubehorOption", 2)
            Assert.Equal("30 36 42 48 52 56 60", offered())
        End Using
    End Sub

    ''' <summary>
    ''' A rod with a cross sleeve shorter than the catalogue allows is refused with the lengths
    ''' on offer and set to the shortest; its short rods are noted in the results.
    ''' </summary>
    <Fact>
    Public Sub CrossSleeveRodTooShort_IsSetToTheCatalogueMinimum()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc)
            Click(f, "radStab")
            Enter(f, "cboMS_Kreuzverbindung", 2)
            Enter(f, "numMS_SystemLaenge", "100")
            Dim shown As String = Message(Sub() Click(f, "Btn_Cal"))
            Assert.Contains("Min = 756 mm", shown)
            Assert.Equal("756", CType(M(f, "numMS_SystemLaenge"), Control).Text)
            Assert.Contains("(GS-378-KRZ-378-GS)", CStr(calc.arlArtikelNummer(0)))
            Assert.Equal(2, calc.liFehlerMeldungen.Count)
        End Using
    End Sub

    ''' <summary>
    ''' A cross sleeve or a circular plate needs 40° to 140° between the diagonals: a flatter or
    ''' steeper bracing is refused and not calculated; the calculation itself notes a bracing
    ''' without height.
    ''' </summary>
    <Fact>
    Public Sub CrossBracingAngles_AreChecked()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc)
            Click(f, "radKreuzverband")
            Enter(f, "cboKV_KreuzVerbindung", 2)
            Enter(f, "numKV_Hoehe", "200")
            Dim shown As String = Message(Sub() Click(f, "Btn_Cal"))
            Assert.Contains(Text("frmInput_Manuell_MsgBox_KV_Kreuzmuffe_ErrorMinWinkel"), shown)
            Assert.False(f.ValidResults)
            Assert.False(calc.IsMovexConfigValid)
            Enter(f, "cboKV_KreuzVerbindung", 1)
            Enter(f, "numKV_Hoehe", "3000")
            Assert.Contains(Text("frmInput_Manuell_MsgBox_ErrorMinAngle"), Message(Sub() Click(f, "Btn_Cal")))

            Enter(f, "cboKV_KreuzVerbindung", 0)
            Enter(f, "numKV_Hoehe", "0")
            Click(f, "Btn_Cal")
            Assert.Contains(Text("frmResult_cdcFehler_KV_HoeheNull"), calc.liFehlerMeldungen.Select(Function(e) e.ErrorMessage))
        End Using
    End Sub

    <Fact>
    Public Sub PositionName_EmptyOrTakenIsRefused()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc, 2)
            Dim txt As TextBox = CType(M(f, "txtPositionName"), TextBox)
            Dim rename = Sub(name As String)
                             txt.Focus()
                             Application.DoEvents()
                             txt.Text = name
                             CType(M(f, "Btn_Cal"), Control).Focus()
                             Application.DoEvents()
                         End Sub
            Assert.Contains(Text("frmInput_NameAlreadyExists"), Message(Sub() rename("Pos 2")))
            Assert.Equal("Pos 1", txt.Text)
            rename("")
            Assert.Equal("Pos 1", txt.Text)
            rename("Stütze")
            Assert.Equal("Stütze", CType(M(f, "_Data"), cDataList).CurrElement.Position)
        End Using
    End Sub

    ''' <summary>
    ''' A position shows its own part-length locks, and keeps them, when it is chosen while the form
    ''' shows other locks.
    ''' </summary>
    <Fact>
    Public Sub PartLengthLocks_AreRestoredWithThePosition()
        Dim calc As cCalculation_DetanKonfig = Nothing
        Using f = NewInput(calc, 2)
            Dim data As cDataList = CType(M(f, "_Data"), cDataList)
            With data(1).DetanConfig.Einzelstabsystem
                .TeilLaengenVerteilung = enVerteilungsTyp.Frei
                .TeillaengenAnzahl = 3
                .arrTeillaengenSperre(1) = True
            End With
            data.CurrElementIndex = 1
            Application.DoEvents()
            Assert.True(data(1).DetanConfig.Einzelstabsystem.arrTeillaengenSperre(1))
            Assert.True(CType(M(f, "chkMS_TeilLaenge_B"), CheckBox).Checked)
        End Using
    End Sub

    ''' <summary>
    ''' In the main window both input forms follow every position: choosing another position after
    ''' a change on the configurator asks to keep it, and Yes keeps the configurator's values.
    ''' </summary>
    <Fact>
    Public Sub ChangedConfiguration_IsKeptWhenAnotherPositionIsChosen()
        Using main As New frmMain
            main.Show()
            Application.DoEvents()
            CType(M(main, "tabMain"), TabControl).SelectedIndex = enPositionType.Konfiguration
            Dim f As frmInput_Manuell = CType(M(main, "wInput_Manuell"), frmInput_Manuell)
            Enter(f, "numAnzahl", "5")
            Answering(Sub() M(M(main, "wProjectExplorer"), "mnuConNew").PerformClick(), Sub(d) d.DialogResult = DialogResult.Yes)
            Dim data As cDataList = CType(M(main, "_Data"), cDataList)
            Assert.Equal(1, data.CurrElementIndex)
            Assert.Equal(5, data(0).Anzahl)
        End Using
    End Sub

End Class
