Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NETFrame

''' <summary>
''' The jobs of the main window, run through its menus, toolbar and child windows as the program
''' joins them. The window is created directly, behind the licence gate of the start.
''' </summary>
Public Class MainWindowTests

    ''' <summary>A member of a window or control that is not public (controls, WithEvents fields).</summary>
    Private Shared Function M(target As Object, name As String) As Object
        Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim p As PropertyInfo = target.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, flags).GetValue(target)
    End Function

    ''' <summary>Runs action and answers the first modal window it opens (message box or dialog).</summary>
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

    Private Shared Sub Click(target As Object, name As String)
        CType(M(target, name), MenuItem).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The program's window, as DETAN.exe runs it: the .DET file names its version attribute and
    ''' its positions after the program's assembly, which under the test runner is not the entry one.
    ''' </summary>
    Private Shared Function NewMain() As frmMain
        Dim program As Assembly = GetType(frmMain).Assembly
        Dim app As Object = program.GetType("NETFrame.My.MyProject").GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        GetType(Microsoft.VisualBasic.ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(app, New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(program))
        Dim f As New frmMain
        ' A message box or dialog that no test answers is closed, so a broken job fails instead of
        ' waiting for a user.
        Dim unanswered As New Timer With {.Interval = 4000}
        AddHandler unanswered.Tick, Sub()
                                        For Each d As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                            If d.Modal Then d.DialogResult = DialogResult.Cancel
                                        Next
                                    End Sub
        AddHandler f.Disposed, Sub() unanswered.Dispose()
        unanswered.Start()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Data(f As frmMain) As cDataList
        Return CType(M(f, "_Data"), cDataList)
    End Function

    Private Shared Function PositionNodes(f As frmMain) As TreeNodeCollection
        Return CType(M(M(f, "wProjectExplorer"), "TreeView_List"), TreeView).Nodes(0).Nodes(1).Nodes
    End Function

    Private Shared Function SaveAs(f As frmMain) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".DET")
        Data(f).FileName = file
        Click(f, "mnuSave")
        Return file
    End Function

    ''' <summary>Opens file through its entry in the File menu's recent files (File/Open asks in a dialog).</summary>
    Private Shared Sub OpenRecent(f As frmMain, file As String)
        CType(M(f, "mnuFile"), MenuItem).MenuItems.Cast(Of MenuItem)().First(Function(i) file.Equals(i.Tag)).PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub NewProject_HasOnePosition()
        Using f As frmMain = NewMain()
            Click(M(f, "wProjectExplorer"), "mnuConNew")
            Assert.Equal(2, Data(f).Count)
            SaveAs(f)
            Click(f, "mnuNew")
            Assert.Equal(1, Data(f).Count)
            Assert.Equal("Pos 1", PositionNodes(f)(0).Text)
            Assert.Equal(1, PositionNodes(f).Count)
        End Using
    End Sub

    <Fact>
    Public Sub SavedProject_OpensWithSamePositionsAndValues()
        Using f As frmMain = NewMain()
            Click(M(f, "wProjectExplorer"), "mnuConNew")
            Data(f)(1).Nz = 123.5
            Data(f)(1).Anzahl = 7
            Data(f)(0).Bemerkung = "Dach"
            Dim file As String = SaveAs(f)
            Click(f, "mnuNew")
            OpenRecent(f, file)
            ' The remark of the position shown after opening is in its field.
            Assert.Equal("Dach", CType(M(M(f, "wInput"), "txtBemerkung"), TextBox).Text)
            Assert.Equal(2, Data(f).Count)
            Assert.Equal({"Pos 1", "Pos 2"}, {PositionNodes(f)(0).Text, PositionNodes(f)(1).Text})
            Assert.Equal(123.5, Data(f)(1).Nz)
            Assert.Equal(7, Data(f)(1).Anzahl)
        End Using
    End Sub

    ''' <summary>
    ''' A steel tube for 40 kN compression over 2000 mm: the smallest tube that carries it, with
    ''' its buckling utilisation, and its fork; the preview shows the tube.
    ''' </summary>
    <Fact>
    Public Sub DesignCalculation_FillsResultsAndPreview()
        Using f As frmMain = NewMain()
            Dim wInput As Object = M(f, "wInput")
            CType(M(wInput, "cboStabTyp"), ComboBox).SelectedIndex = 1
            CType(M(wInput, "numNd_Druckkraft"), Control).Text = "40"
            CType(M(wInput, "numSysLaenge"), Control).Text = "2000"
            CType(M(wInput, "btnCalculation"), Button).PerformClick()
            Application.DoEvents()
            Dim results As List(Of String) = CType(M(M(f, "wResult"), "listboxResults"), ListBox).Items.Cast(Of Object).Select(Function(o) o.ToString()).ToList()
            Dim tube As Integer = results.IndexOf("Stahlrohr : ØD = 54.00 mm ; t = 2.60 mm")
            Assert.True(tube > 0)
            Assert.Equal("Auslastung : 73.88 %", results(tube + 1))
            Assert.Contains("Gabel : M20 ; ØDT = 20 mm", results)
            Dim wVorschau As frmVorschau = CType(M(f, "wVorschau"), frmVorschau)
            Assert.Equal(1, wVorschau.StabTyp)
            Assert.Equal(enPreviewType.Bemessung_StabRohr, wVorschau.PreviewType)

            ' A steel tension rod goes to the order system with the steel table.
            CType(M(wInput, "radZugstab"), RadioButton).PerformClick()
            CType(M(wInput, "cboMaterialNorm"), ComboBox).SelectedIndex = 0
            CType(M(wInput, "numNz_Zugkraft"), Control).Text = "40"
            CType(M(wInput, "btnCalculation"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains(New DictionaryEntry("DTT95", "S460"), CType(M(wInput, "_Calculation"), cCalculation_Bemessung).MovexConfig(0))
        End Using
    End Sub

    <Fact>
    Public Sub AdoptPosition_AddsItToTheExplorer()
        Using f As frmMain = NewMain()
            CType(M(M(f, "wInput"), "btnAdoptPosition"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal(2, Data(f).Count)
            Assert.Equal(2, PositionNodes(f).Count)
            Assert.Equal("Pos 2", PositionNodes(f)(1).Text)
            Assert.Equal(1, Data(f).CurrElementIndex)
        End Using
    End Sub

    <Fact>
    Public Sub RenameAndDeletePositions()
        Using f As frmMain = NewMain()
            Dim explorer As Object = M(f, "wProjectExplorer")
            Click(explorer, "mnuConNew")
            ' The Delete key on the project node deletes no position.
            Dim tree As TreeView = CType(M(explorer, "TreeView_List"), TreeView)
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            Answering(Sub() explorer.GetType().GetMethod("TreeView_List_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(explorer, {tree, New KeyEventArgs(Keys.Delete)}),
                      Sub(d) d.DialogResult = DialogResult.Yes)
            Assert.Equal(2, Data(f).Count)
            tree.SelectedNode = PositionNodes(f)(1)
            Answering(Sub() Click(explorer, "mnuConRename"),
                      Sub(d)
                          CType(M(d, "txtPositionsName"), TextBox).Text = "Dach"
                          d.DialogResult = DialogResult.OK
                      End Sub)
            Assert.Equal("Dach", Data(f)(1).Position)
            Assert.Equal("Dach", PositionNodes(f)(1).Text)
            Assert.Equal("Dach", CType(M(M(f, "wInput"), "txtPositionName"), TextBox).Text)

            Answering(Sub() Click(explorer, "mnuConDelete"), Sub(d) d.DialogResult = DialogResult.Yes)
            Assert.Equal(1, Data(f).Count)
            Assert.Equal("Pos 1", PositionNodes(f)(0).Text)
        End Using
    End Sub

    ''' <summary>A position dragged onto another in the explorer takes that one's place.</summary>
    <Fact>
    Public Sub DraggedPosition_TakesThePlaceOfTheTarget()
        Using f As frmMain = NewMain()
            Dim explorer As Object = M(f, "wProjectExplorer")
            Click(explorer, "mnuConNew")
            Click(explorer, "mnuConNew")
            Dim tree As TreeView = CType(M(explorer, "TreeView_List"), TreeView)
            Dim target As Drawing.Point = tree.PointToScreen(PositionNodes(f)(1).Bounds.Location + New Drawing.Size(2, 2))
            explorer.GetType().GetMethod("TreeView_List_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(explorer, {tree, New DragEventArgs(New DataObject(PositionNodes(f)(0)), 0, target.X, target.Y, DragDropEffects.Move, DragDropEffects.Move)})
            Application.DoEvents()
            Assert.Equal({"Pos 2", "Pos 1", "Pos 3"}, {Data(f)(0).Position, Data(f)(1).Position, Data(f)(2).Position})
            Assert.Equal({"Pos 2", "Pos 1", "Pos 3"}, {PositionNodes(f)(0).Text, PositionNodes(f)(1).Text, PositionNodes(f)(2).Text})
        End Using
    End Sub

    <Fact>
    Public Sub ProjectData_FromProjectForm_AreSavedInTheFile()
        Using f As frmMain = NewMain()
            Click(f, "mnuProjectEdit")
            Dim wProject As frmProject = CType(M(f, "wProject"), frmProject)
            Assert.True(wProject.Visible)
            CType(M(wProject, "Project_1"), Control).Text = "Halle ""3"" & Co's <Anbau> 5 > 3"
            Dim file As String = SaveAs(f)
            Click(f, "mnuNew")
            Assert.Equal("", Data(f).Project.BP(0))
            OpenRecent(f, file)
            Assert.Equal("Halle ""3"" & Co's <Anbau> 5 > 3", Data(f).Project.BP(0))
        End Using
    End Sub

    ''' <summary>
    ''' An emptied number field stands for its last valid value: the parts list, chosen while the
    ''' design's system length is empty, takes that value and the field shows it again.
    ''' </summary>
    <Fact>
    Public Sub EmptiedSystemLength_PartsListTakesItsLastValue()
        Using f As frmMain = NewMain()
            Dim length As Control = CType(M(M(f, "wInput"), "numSysLaenge"), Control)
            Dim before As String = length.Text
            length.Text = ""
            Answering(Sub() Click(f, "mnuPartsList"), Sub(d) d.DialogResult = DialogResult.Cancel)
            Assert.Equal(CDbl(before), Data(f).LocalDataElement.Sl)
            Assert.Equal(before, length.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The configurator's bracing height left empty is checked and calculated as its last valid
    ''' value.
    ''' </summary>
    <Fact>
    Public Sub EmptiedBracingHeight_LeftAndCalculatedAsItsLastValue()
        Using f As frmMain = NewMain()
            CType(M(f, "tabMain"), TabControl).SelectedIndex = enPositionType.Konfiguration
            Dim wInput As frmInput_Manuell = CType(M(f, "wInput_Manuell"), frmInput_Manuell)
            CType(M(wInput, "radKreuzverband"), RadioButton).PerformClick()
            CType(M(wInput, "cboKV_KreuzVerbindung"), ComboBox).SelectedIndex = enKreuzVerbindung.Kreuzmuffe
            Dim height As Control = CType(M(wInput, "numKV_Hoehe"), Control)
            Dim before As String = height.Text
            height.Focus()
            Application.DoEvents()
            height.Text = ""
            CType(M(wInput, "numKV_Breite"), Control).Focus()
            Application.DoEvents()
            Assert.Equal(before, height.Text)
            height.Text = ""
            CType(M(wInput, "Btn_Cal"), Button).PerformClick()
            Assert.Equal(CSng(before), CType(M(wInput, "_Calculation"), cCalculation_DetanKonfig).PositionData.DetanConfig.Kreuzverband.Hoehe)
        End Using
    End Sub

    ''' <summary>
    ''' A name typed in the design input renames the position in the explorer and the data; the
    ''' name of another position is refused and the last name put back.
    ''' </summary>
    <Fact>
    Public Sub DesignInputPositionName_RenamesThePosition()
        Using f As frmMain = NewMain()
            Click(M(f, "wProjectExplorer"), "mnuConNew")
            Dim name As TextBox = CType(M(M(f, "wInput"), "txtPositionName"), TextBox)
            Dim rename = Sub(text As String)
                             name.Focus()
                             Application.DoEvents()
                             name.Text = text
                             CType(M(M(f, "wInput"), "numSysLaenge"), Control).Focus()
                             Application.DoEvents()
                         End Sub
            rename("Dach")
            Assert.Equal("Dach", Data(f)(1).Position)
            Assert.Equal("Dach", PositionNodes(f)(1).Text)
            Assert.Equal("Dach", CType(M(M(f, "wInput_Manuell"), "txtPositionName"), TextBox).Text)
            Answering(Sub() rename("Pos 1"), Sub(d) d.DialogResult = DialogResult.OK)
            Assert.Equal("Dach", name.Text)
            Assert.Equal("Dach", Data(f)(1).Position)
            Assert.Equal("Pos 1", PositionNodes(f)(0).Text)
        End Using
    End Sub

End Class
