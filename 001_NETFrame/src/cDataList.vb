Imports SellaVia.StringExtensions
Imports SellaVia.Data

Public Class cDataList

    'Vars
    Private _Elementliste As ArrayList
    Private _Changed As Boolean
    Private _CurrElementIndex As Integer
    Private _FileName As String
    Private _Error As Byte
    Private _Locked As Boolean = False
    ''' <summary>
    ''' WithEvents is required for the Handles clause on _Project_Changed.
    ''' </summary>
    Private WithEvents _Project As StructureProject
    Private _BasicDataChanged As Boolean = False
    ' "Konstanten"
    Public Shared CurrFileVersion As cFileVersion

    '== Events =========================
    'Index has changed
    Public Event IndexChanged()
    'Before Index has changed 
    Public Event BeforeIndexChanged()
    Public Event BeforeSaved()
    Public IsPositionIndexChanging As Boolean = False
    'Result of SaveValues-Methode: SaveType 0=by user abnd successfull, 1 = by user and aborted, 2 = not by user and successfull
    Public Event SaveValuesResult(userAnswer As Boolean)

    'Variables
    Public LocalDataElementAtBeginEdit As New cDataElement
    Public LocalDataElement As New cDataElement

    Public htClassStrings As New Hashtable

#Region "Properties"
    'Current Element, read-only
    Public ReadOnly Property CurrElement() As cDataElement
        Get
            ' Index -1 or any other out-of-range value yields Nothing instead of an exception.
            Try
                Return _Elementliste.Item(_CurrElementIndex)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    'Element tbd., read-only
    Default Public ReadOnly Property Element(Index As Integer) As cDataElement
        Get
            ' Unlike CurrElement, this throws for an index outside the list.
            Return _Elementliste.Item(Index)
        End Get
    End Property
    'prj-Infos
    Public ReadOnly Property Project As StructureProject
        Get
            Return _Project
        End Get
    End Property
    'Index of Current Element
    Public Property CurrElementIndex As Integer
        Get
            Return _CurrElementIndex
        End Get
        Set(Value As Integer)
            ' -2 is a sentinel that refreshes the current position: Update and IndexChanged run
            ' but the index stays unchanged. Setting the current value again does nothing and
            ' raises no events.
            If Value = -2 Then
                Call Update()
                RaiseEvent IndexChanged()
            ElseIf _CurrElementIndex = Value Then
            Else
                ' Update runs before the new index is stored, so BeforeIndexChanged handlers still
                ' see the old position. The result of ValidateLocalData is not used here: the
                ' index changes whether the user answers Yes or No, and the answer reaches
                ' listeners only through SaveValuesResult.
                Call Update()
                _CurrElementIndex = Value
                RaiseEvent IndexChanged()
            End If
        End Set
    End Property
    'Count of elements inside class, read.only
    Public ReadOnly Property Count() As Integer
        Get
            Return _Elementliste.Count
        End Get
    End Property
    'Filename and path to prj
    Public Property FileName As String
        Get
            Return _FileName
        End Get
        Set(Value As String)
            _FileName = Value
        End Set
    End Property
    Public Property PrjRemark As String
    'Changes within the datalist
    Public Property Changed() As Boolean
        Get
            Return _Changed
        End Get
        Set(Value As Boolean)
            _Changed = Value
        End Set
    End Property
    'Changes within the basic data
    Public Property BasicDataChanged() As Boolean
        Get
            Return _BasicDataChanged
        End Get
        Set(Value As Boolean)
            _BasicDataChanged = Value
        End Set
    End Property
    'Sperrung erfolgt via Remote durch einen anderen User
    Public Property Locked() As Boolean
        Get
            Return _Locked
        End Get
        Set(Value As Boolean)
            _Locked = Value
        End Set
    End Property
#End Region

#Region "Methods"
    'Constructor
    Public Sub New()
        _Elementliste = New ArrayList
        _Project = New StructureProject
        Call Me.clear()
    End Sub

    'Clear
    Public Sub clear()
        'Remove all elements
        Dim i As Integer
        ' 0 means no error; a failed LoadXML sets 100.
        _Error = 0
        'Dispose back all elements
        For i = 0 To _Elementliste.Count - 1
            ' Each element is disposed before the list is emptied.
            CType(_Elementliste.Item(i), cDataElement).Dispose()
            _Elementliste.Item(i) = Nothing
        Next i
        'Carry on
        _Elementliste.Clear()
        'Just to be sure the index is below 0
        _CurrElementIndex = -1
        'Reset Remark
        _PrjRemark = ""
        'Misc. Stuff
        _Changed = False
    End Sub

    'Add Element (create new cDataElement)
    Public Function Add() As cDataElement
        'Delare
        Dim tmpElement As New cDataElement
        'Add element to ArrayList
        _Elementliste.Add(tmpElement)
        ' The new element goes to the end and the current index stays unchanged.
        Add = tmpElement
        _Changed = True
    End Function

    'Add Element (Add existing cDataElement)
    Public Sub Add(Element As cDataElement)
        'Add element to ArrayList
        _Elementliste.Add(Element)
        _Changed = True
    End Sub

    'Insert new
    Public Sub Insert(Index As Integer)
        'Declare
        Dim tmpElement As New cDataElement
        'Insert elment
        _Elementliste.Insert(Index, tmpElement)
        _Changed = True
    End Sub

    'Add copy
    Public Sub InsertCopy(ByRef Element As cDataElement, Optional Index As Integer = -1)
        If Element Is Nothing Then Exit Sub
        ' An index outside 0..Count-1 appends instead. Only a clone is stored, never the passed
        ' instance. The list is not marked as changed.
        If Index < 0 Or Index > Me.Count - 1 Then
            _Elementliste.Add(Element.Clone)
        Else
            _Elementliste.Insert(Index, Element.Clone)
        End If
    End Sub

    'Remove Element
    Public Sub Remove(Index As Integer)
        'Remove Element from list and dispose
        CType(_Elementliste.Item(Index), cDataElement).Dispose()
        _Elementliste.Item(Index) = Nothing
        _Elementliste.RemoveAt(Index)
        ' After removal the element that moved into the freed slot becomes current, or the new
        ' last one, or -1 when the list is empty. If the removed index was the current one and a
        ' following element exists, the setter sees an equal value and raises no events.
        If Index < _Elementliste.Count Then
            Me.CurrElementIndex = Index
        Else
            Me.CurrElementIndex = _Elementliste.Count - 1
        End If
        _Changed = True
    End Sub

    'Move Element
    Public Sub MoveTo(FromIndex As Integer, ToIndex As Integer)
        'Move
        Dim tmpElement As cDataElement
        ' Indexes outside the list throw from Item before any change is made. The current index is
        ' reset to -1 directly, without events, and _Changed is not set.
        If (FromIndex <> ToIndex) And (_Elementliste.Item(FromIndex) IsNot Nothing) And (_Elementliste.Item(ToIndex) IsNot Nothing) Then
            'Get current datalement at from index
            tmpElement = CType(_Elementliste.Item(FromIndex), cDataElement)
            'Move down
            If ToIndex < FromIndex Then
                _Elementliste.RemoveAt(FromIndex)
                _Elementliste.Insert(ToIndex, tmpElement)
            Else 'Move up
                ' When moving up, inserting first leaves FromIndex untouched, and the removal then
                ' shifts the element one place back, so it is inserted after ToIndex. Moving 0 to 2
                ' in A,B,C,D gives B,C,A,D; moving down (3 to 1) gives A,D,B,C. Either way the
                ' element ends exactly at ToIndex.
                _Elementliste.Insert(ToIndex + 1, tmpElement)
                _Elementliste.RemoveAt(FromIndex)
            End If
            _CurrElementIndex = -1
        End If
    End Sub

    'Loading
    Public Sub LoadXML()

        'Declarations
        Dim XML As New Xml.XmlDocument
        Dim cNode, cNodeChild As Xml.XmlNode
        Dim cNodeList As Xml.XmlNodeList
        Dim i As Integer
        Dim tmpCalculationElement As cDataElement
        Const tmpCalculation As String = "NETFrame_CALCULATION"

        Try
            'Clear data
            Call Me.clear()
            'XML-Document laden
            XML.Load(_FileName)
            'Falls kein Fehler
            'Cancel if nothing is there
            If XML.OuterXml = "" Then Exit Sub
            'Position of Header
            cNode = XML.DocumentElement.SelectSingleNode("HEADER")
            'Version
            Dim tmpPrjVersion As String = cNode.SelectSingleNode("Version").Attributes("DETAN").Value
            ' CurrFileVersion is Shared, so the file loaded last sets it for every instance.
            CurrFileVersion = New cFileVersion(tmpPrjVersion)
            ' An unsupported version only produces a warning; loading carries on.
            If Not CurrFileVersion.IsFileVersionValid() Then
                Dim message As String = My.Resources.frmInput_FileToOpenFromLaterVersionLine1 & vbCrLf & vbCrLf
                message &= My.Resources.frmInput_FileToOpenFromLaterVersionLine2 & vbCrLf
                MessageBox.Show(message, "DETAN", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            'Projektabgleich
            cNode = cNode.SelectSingleNode("Project")
            'Project-BPs
            DirectCast(_Project, DataElement).Load(cNode)
            'Read-in Projectremark
            If Not cNode.SelectSingleNode("Remark") Is Nothing Then
                ' The remark is taken from the first attribute whatever its name, which matches
                ' the single value attribute written by GetXML.
                _PrjRemark = cNode.SelectSingleNode("Remark").Attributes(0).Value
            End If
            'Position of Calculations
            cNode = XML.DocumentElement.SelectSingleNode("CALCULATION_LIST")

            'Create elements
            For i = 0 To cNode.ChildNodes.Count - 1
                'Load all Datatypes
                If cNode.ChildNodes(i).Name = cDataElement.Data_TAG Or cNode.ChildNodes(i).Name = tmpCalculation Then
                    'Do Load
                    tmpCalculationElement = Me.Add()
                    tmpCalculationElement.LoadXML(cNode.ChildNodes(i))
                End If
            Next i

            'MovexConfig in XML from position of Header
            cNode = XML.DocumentElement.SelectSingleNode("MOVEX_CONFIG")

            'Mcf-Config in Einzelnen Positionen setzen
            For i = 0 To cNode.ChildNodes.Count - 1
                If cNode.ChildNodes(i).Name = "POSITION" Then
                    ' The i-th child of MOVEX_CONFIG is applied to the i-th loaded element. Its
                    ' POSITION nodes must therefore come in the same order as the CALCULATION_LIST
                    ' entries. A child with another name still uses up an index.
                    CType(_Elementliste.Item(i), cDataElement).LoadXML_MovexConfig(cNode.ChildNodes(i))
                End If
            Next

            'Als erste Position aufrufen, denn diese Position ist im Layout generell die 
            '"Ankerposition" fuer die Parameterkonfigurationen! Änderungen zu heute am 07.05.2020
            If Count > 0 Then
                'Bei der Abarbeitung der ersten Position werden die Layouteinstellungen aktualisiert
                'und ihre Orginalparameter in den Projektkonfigurationen hinterlegt. Stellt sich heraus,
                'dass ein kompletter Datenaustausch verhindert werden soll, werden die Layouteinstellungen
                'verworfen und stattdessen wieder die Parameter aus der ersten Position geladen.
                'Dabei hilft diese Vorgehensweise am Beginn einer Projektdatei diese genannten Layoutparameter
                'durch das Laden der ersten Position auf die des tatsächlichen Projektes zu initialisieren.
                '-------------------------------------------------------------------------------------
                Dim firstPosition As cDataElement = _Elementliste.Item(0)
                'Initialisierung des Layouts durch Aufruf des Elements 0
                Dim tmpListList As New List(Of List(Of DictionaryEntry))
                ' layoutList references the first position's own configuration list rather than a
                ' copy, so every change made through it lands in that position. The entries are
                ' saved in tmpListList before the index switch and written back into the same list
                ' object afterwards, so the first position keeps the layout configuration read
                ' from the file whatever the IndexChanged handlers did to it.
                Dim layoutList As List(Of List(Of DictionaryEntry))
                'Temporäre Liste der Liste anlegen
                If firstPosition.PositionType = enPositionType.Bemessung Then
                    layoutList = firstPosition.MovexConfig
                Else
                    layoutList = firstPosition.DetanConfig.MovexConfig
                End If
                For Each plist As List(Of DictionaryEntry) In layoutList
                    tmpListList.Add(plist)
                Next
                'Erste Position laden
                CurrElementIndex = 0
                layoutList.Clear()
                'Temporäre Liste erneut belegen
                For Each plist As List(Of DictionaryEntry) In tmpListList
                    layoutList.Add(plist)
                Next
                'Gleichstellen des referenzierten Listes mit der temporären -> Slbst geswapped
            End If

            'Mark as unchanged
            _Changed = False

        Catch
            ' Any failure during loading (such as a missing HEADER, Project, CALCULATION_LIST or
            ' MOVEX_CONFIG node) ends up here. Elements added before the failure stay in the list
            ' and _Changed is not reset.
            MsgBox("Error loading file!", MsgBoxStyle.Critical)
            _Error = 100
        Finally

        End Try

    End Sub

    'Saving
    Public Sub Save()
        'Declarations
        RaiseEvent BeforeSaved()
        Dim XML As New Xml.XmlDocument
        XML.LoadXml(GetXML)
        'Latest data from dataelement
        XML.Save(_FileName)
        ' The flags are cleared only after a successful write. If GetXML or Save throws, they stay
        ' set.
        _Changed = False
        ' Only Save resets BasicDataChanged; clear and LoadXML leave it as it is.
        _BasicDataChanged = False
    End Sub

    'Updating current dataelement
    Public Sub Update()
        RaiseEvent BeforeIndexChanged()
        Me.ValidateLocalData()
    End Sub

    'Get XML Content of Datalist
    Private Function GetXML() As String
        ' XmlDocument.Save writes the file in the encoding named in this declaration.
        GetXML = "<?xml version='1.0' encoding='ISO-8859-1'?><DOCUMENT >"
        'Document header
        GetXML = GetXML & "<HEADER>"
        'Version
        GetXML = GetXML & "<Version " & My.Application.Info.AssemblyName.Trim.Replace(" ", "_").EscapeXMLChars() & "='" & My.Application.Info.Version.ToString.EscapeXMLChars() & "'/>"
        'Project-BPs
        GetXML = GetXML & "<Project>"
        GetXML = GetXML & "<BP_0 value='" & _Project.BP(0).EscapeXMLChars() & "' />"
        GetXML = GetXML & "<BP_1 value='" & _Project.BP(1).EscapeXMLChars() & "' />"
        GetXML = GetXML & "<BP_2 value='" & _Project.BP(2).EscapeXMLChars() & "' />"
        'Project-Adr
        GetXML = GetXML & "<Adr_0 value='" & _Project.Adr(0).EscapeXMLChars() & "' />"
        GetXML = GetXML & "<Adr_1 value='" & _Project.Adr(1).EscapeXMLChars() & "' />"
        'Data
        GetXML = GetXML & "<PrNr value='" & _Project.PrNr.EscapeXMLChars() & "' />"
        GetXML = GetXML & "<Remark value='" & _PrjRemark.EscapeXMLChars() & "' />"
        'Close
        GetXML = GetXML & "</Project>"
        GetXML = GetXML & "</HEADER>"
        'Exchange ' for " to protect and ensure validity
        GetXML = Replace(GetXML, "'", Chr(34))
        'Make sure, XML tag is also containing CALCULATIONS-Tag to provide expected structure
        If Count = 0 Then
            GetXML = GetXML & "<CALCULATION_LIST></CALCULATION_LIST>"
            GetXML = GetXML & "<MOVEX_CONFIG></MOVEX_CONFIG>"
        Else
            'Open tag for calculations
            GetXML = GetXML & "<CALCULATION_LIST>"
            'Export Data
            For i As Integer = 0 To Me.Count - 1
                GetXML = GetXML & CType(_Elementliste.Item(i), cDataElement).GetXML()
            Next i
            'Close tag calculation
            GetXML = GetXML & "</CALCULATION_LIST>"
            'Export preconfigured layout data from movex
            GetXML = GetXML & "<MOVEX_CONFIG>"
            For i As Integer = 0 To Me.Count - 1
                GetXML = GetXML & CType(_Elementliste.Item(i), cDataElement).GetXML_MovexConfig()
            Next i
            'Close tag calculation
            GetXML = GetXML & "</MOVEX_CONFIG>"
        End If
        GetXML = GetXML & "</DOCUMENT>"
    End Function

    'Changes within the Project
    Private Sub _Project_Changed() Handles _Project.ProjectChanged  'Datalist-changed-Flag
        ' Any change to the project header marks the whole list as changed.
        _Changed = True
    End Sub

    'Evaluates, if a control value is still inside the setted tolerance range
    Public Function ValidateLocalData() As Integer

        ' Compares the snapshot taken at the start of editing with the current input. Each later
        ' group is checked only while no difference has been found, because one difference is
        ' enough to ask the user.
        Dim bChange As Boolean = False
        Dim i As Integer
        With LocalDataElementAtBeginEdit
            If .PositionType <> LocalDataElement.PositionType Or .Anzahl <> LocalDataElement.Anzahl Or .KdnPraegung <> LocalDataElement.KdnPraegung Then
                bChange = True
            End If
            If .Nz <> LocalDataElement.Nz Or
               .Nd <> LocalDataElement.Nd Or
               .Sl <> LocalDataElement.Sl Or
               .gamma_f <> LocalDataElement.gamma_f Or
               .gamma_m <> LocalDataElement.gamma_m Or
               .Gabel <> LocalDataElement.Gabel Or
               .Stab <> LocalDataElement.Stab Or
               .Rohr <> LocalDataElement.Rohr Or
               .Mat <> LocalDataElement.Mat Or
               .MatAusfuehrung <> LocalDataElement.MatAusfuehrung Or
               .D_extra <> LocalDataElement.D_extra Or
               .t_extra <> LocalDataElement.t_extra Or
               .CalculationNorm <> LocalDataElement.CalculationNorm Or
               .gamma_M0 <> LocalDataElement.gamma_M0 Or
               .gamma_M1 <> LocalDataElement.gamma_M1 Or
               .gamma_M2 <> LocalDataElement.gamma_M2 Then
                bChange = True
            End If
            'DetanConfig unterteilen
            If Not bChange Then
                With .DetanConfig
                    If .ConfigType <> LocalDataElement.DetanConfig.ConfigType Then
                        bChange = True
                    End If
                End With
                'Einzelstabsystem
                With .DetanConfig.Einzelstabsystem
                    If .Material <> LocalDataElement.DetanConfig.Einzelstabsystem.Material Or
                        .MatAusfuehrung <> LocalDataElement.DetanConfig.Einzelstabsystem.MatAusfuehrung Or
                        .StabDurchmesser <> LocalDataElement.DetanConfig.Einzelstabsystem.StabDurchmesser Or
                        .SysLaenge <> LocalDataElement.DetanConfig.Einzelstabsystem.SysLaenge Or
                        .GabelKonfig <> LocalDataElement.DetanConfig.Einzelstabsystem.GabelKonfig Or
                       .Gewindetyp_1 <> LocalDataElement.DetanConfig.Einzelstabsystem.Gewindetyp_1 Or
                        .GewindelaengeModus_1 <> LocalDataElement.DetanConfig.Einzelstabsystem.GewindelaengeModus_1 Or
                        .Gewindelaenge_1 <> LocalDataElement.DetanConfig.Einzelstabsystem.Gewindelaenge_1 Or
                        .Gewindetyp_2 <> LocalDataElement.DetanConfig.Einzelstabsystem.Gewindetyp_2 Or
                        .GewindelaengeModus_2 <> LocalDataElement.DetanConfig.Einzelstabsystem.GewindelaengeModus_2 Or
                        .Gewindelaenge_2 <> LocalDataElement.DetanConfig.Einzelstabsystem.Gewindelaenge_2 Or
                        .MitKreisscheibe <> LocalDataElement.DetanConfig.Einzelstabsystem.MitKreisscheibe Or
                        .MitKreuzmuffe <> LocalDataElement.DetanConfig.Einzelstabsystem.MitKreuzmuffe Or
                        .MuffenAnzahl <> LocalDataElement.DetanConfig.Einzelstabsystem.MuffenAnzahl Or
                        .arrMuffentyp(0) <> LocalDataElement.DetanConfig.Einzelstabsystem.arrMuffentyp(0) Or
                        .arrMuffentyp(1) <> LocalDataElement.DetanConfig.Einzelstabsystem.arrMuffentyp(1) Or
                        .arrMuffentyp(2) <> LocalDataElement.DetanConfig.Einzelstabsystem.arrMuffentyp(2) Or
                        .TeilLaengenVerteilung <> LocalDataElement.DetanConfig.Einzelstabsystem.TeilLaengenVerteilung Then
                        bChange = True
                    End If
                    If Not bChange Then
                        ' The loops run over the snapshot's array lengths, so the current
                        ' element's arrays must be at least as long.
                        For i = 0 To .arrTeillaengen.GetLength(0) - 1
                            If .arrTeillaengen(i) <> LocalDataElement.DetanConfig.Einzelstabsystem.arrTeillaengen(i) Then
                                bChange = True
                            End If
                        Next
                        For i = 0 To .arrTeillaengenSperre.GetLength(0) - 1
                            If .arrTeillaengenSperre(i) <> LocalDataElement.DetanConfig.Einzelstabsystem.arrTeillaengenSperre(i) Then
                                bChange = True
                            End If
                        Next
                    End If
                End With
                'Kreuzverband
                If Not bChange Then
                    With .DetanConfig.Kreuzverband
                        If .Material <> LocalDataElement.DetanConfig.Kreuzverband.Material Or
                            .MatAusfuehrung <> LocalDataElement.DetanConfig.Kreuzverband.MatAusfuehrung Or
                            .StabDurchmesser <> LocalDataElement.DetanConfig.Kreuzverband.StabDurchmesser Or
                            .Hoehe <> LocalDataElement.DetanConfig.Kreuzverband.Hoehe Or
                            .Breite <> LocalDataElement.DetanConfig.Kreuzverband.Breite Or
                            .KreuzVerbindung <> LocalDataElement.DetanConfig.Kreuzverband.KreuzVerbindung Or
                            .MuffenAnzahl <> LocalDataElement.DetanConfig.Kreuzverband.MuffenAnzahl Or
                            .Muffentyp <> LocalDataElement.DetanConfig.Kreuzverband.Muffentyp Then
                            bChange = True
                        End If

                    End With
                End If
                'Kreisscheibe
                If Not bChange Then
                    With .DetanConfig.Kreisscheibe
                        If .Material <> LocalDataElement.DetanConfig.Kreisscheibe.Material Or
                            .MatAusfuehrung <> LocalDataElement.DetanConfig.Kreisscheibe.MatAusfuehrung Or
                            .StabDurchmesser <> LocalDataElement.DetanConfig.Kreisscheibe.StabDurchmesser Or
                            .LoecherAnzahl <> LocalDataElement.DetanConfig.Kreisscheibe.LoecherAnzahl Or
                            .WinkelVerteilung <> LocalDataElement.DetanConfig.Kreisscheibe.WinkelVerteilung Then
                            bChange = True
                        End If
                        If Not bChange Then
                            For i = 0 To .arrWinkel.GetLength(0) - 1
                                If .arrWinkel(i) <> LocalDataElement.DetanConfig.Kreisscheibe.arrWinkel(i) Then
                                    bChange = True
                                End If
                            Next
                            For i = 0 To .arrWinkel.GetLength(0) - 1
                                If .arrWinkelSperre(i) <> LocalDataElement.DetanConfig.Kreisscheibe.arrWinkelSperre(i) Then
                                    bChange = True
                                End If
                            Next
                        End If
                    End With
                End If
                'Zubehör
                If Not bChange Then
                    With .DetanConfig.Zubehor
                        If .Material <> LocalDataElement.DetanConfig.Zubehor.Material Or
                            .MatAusfuehrung <> LocalDataElement.DetanConfig.Zubehor.MatAusfuehrung Or
                            .StabDurchmesser <> LocalDataElement.DetanConfig.Zubehor.StabDurchmesser Or
                            .ZubehorGruppe <> LocalDataElement.DetanConfig.Zubehor.ZubehorGruppe Or
                            .ZubehorOption <> LocalDataElement.DetanConfig.Zubehor.ZubehorOption Or
                            .Zubehorteil <> LocalDataElement.DetanConfig.Zubehor.Zubehorteil Then
                            bChange = True
                        End If
                    End With
                End If
            End If
        End With
        ' With an empty list no question is shown. Returns 0 for Yes, 1 for No, and 2 when nothing
        ' differs or the list is empty. Values are neither copied nor reset here.
        If bChange And Me.Count > 0 Then
            If MessageBox.Show(My.Resources.frmInput_InputValueChanged, "DETAN", MessageBoxButtons.YesNo, MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                'User wants to keep and proceed
                RaiseEvent SaveValuesResult(True)
                Return 0
            Else
                'User wants to abort
                RaiseEvent SaveValuesResult(False)
                Return 1
            End If
        Else
            'Nothing to save, nothing "could be" lost but you never know for sure...
            Return 2
        End If
    End Function

    Public Function SetUniquePositionName() As String
        Dim tmpNum As Integer = 1
        Dim tmpName As String = "Pos " & tmpNum
        For i As Integer = 0 To Me.Count - 1
            If Me.Element(i).Position.Equals(tmpName) Then
                tmpNum = tmpNum + 1
                tmpName = "Pos " & tmpNum.ToString
                ' Setting i to -1 restarts the scan at 0 after Next, so each candidate is checked
                ' against every element. Existing "Pos 1" and "Pos 3" give "Pos 2". The lowest
                ' free number is always returned, and the comparison is case-sensitive.
                i = -1
            End If
        Next
        Return tmpName
    End Function
#End Region

End Class
