' Holds the display side of the manual input form for one position. It declares the events the
' form raises to redraw a preview, invalidate or refresh results, adopt the position and report a
' rename. It lays out the adopt and calculate buttons for three variants and attaches or detaches
' the configuration control handlers as one block. Display stores the shared data list and
' calculation that the handlers below read. After each calculation the Movex configuration is
' copied into the local element. The name box renames the position live and puts the old name back
' when the new one is refused.
#Region "Imports"
Imports DetanCalculation
Imports DetanCalculation.Validation
Imports SellaVia.Windows.NumEdit
Imports NETFrame.ObjektBaum
Imports NETFrame.PositionManuellAnordnungService
Imports NETFrame.Resources
#End Region 'Imports

Partial Public Class frmInput_Manuell
    Inherits frmBasis

#Region "Events"
    ''' <summary>
    ''' Only the preview delegate carries an argument, which names the preview to redraw, e.g.
    ''' enPreviewType.Konfig_Kreisscheibe from the circular plate options below.
    ''' </summary>
    Delegate Sub InvalidatePreviewEventHandler(ByVal PreviewType As enPreviewType)
    Delegate Sub InvalidateResultsEventHandler()
    Delegate Sub UpdateResultsEventHandler()
    Delegate Sub AdoptPositionEventHandler()
    Delegate Sub PositionStringChangedEventHandler()
    Delegate Sub UpdateResultsTitleEventHandler()
    ''' <summary>
    ''' Below, InvalidatePreview is raised by the circular plate options, AdoptPosition by the adopt
    ''' button and PositionStringChanged on each live rename of the position.
    ''' </summary>
    Public Event InvalidatePreview As InvalidatePreviewEventHandler
    Public Event InvalidateResults As InvalidateResultsEventHandler
    Public Event UpdateResults As UpdateResultsEventHandler
    Public Event AdoptPosition As AdoptPositionEventHandler
    Public Event PositionStringChanged As PositionStringChangedEventHandler
    Public Event UpdateResultsTitle As UpdateResultsTitleEventHandler
#End Region 'Events

#Region "Properties"
    ''' <summary>
    ''' Plain wrapper around _bRenameMode; setting it changes no control.
    ''' </summary>
    Public Property bRenameMode() As Boolean
        Get
            Return _bRenameMode
        End Get
        Set(ByVal value As Boolean)
            _bRenameMode = value
        End Set
    End Property

    ''' <summary>
    ''' Plain wrapper around bValidResults; no control reacts to the setter.
    ''' </summary>
    Public Property ValidResults() As Boolean
        Get
            Return bValidResults
        End Get
        Set(ByVal value As Boolean)
            bValidResults = value
        End Set
    End Property

    ''' <summary>
    ''' Caption of the adopt button, saved while variant 3 shows "&lt;&lt;" so that variant 1 can
    ''' put it back; while still Nothing, variant 1 leaves the caption as it is.
    ''' </summary>
    Private sAdoptPositionText As String

    ''' <summary>
    ''' Setting the variant rearranges the two buttons at once; values other than 1, 2 and 3 are
    ''' stored but change no layout.
    ''' </summary>
    Public Property AdoptVariante() As Integer
        Get
            Return iAdoptVariante
        End Get
        Set(ByVal value As Integer)
            iAdoptVariante = value

            Select Case iAdoptVariante
                ' Two equal 132-pixel buttons side by side: adopt spans 16 to 148, calculate 156
                ' to 288.
                Case 1
                    btnAdoptPosition.Visible = True
                    btnAdoptPosition.Location = New Point(16, 24)
                    btnAdoptPosition.Size = New Size(132, 25)
                    If sAdoptPositionText IsNot Nothing Then btnAdoptPosition.Text = sAdoptPositionText
                    Btn_Cal.Location = New Point(156, 24)
                    Btn_Cal.Size = New Size(132, 25)
                Case 2
                    ' Adopt is hidden and calculate spans 49 to 257.
                    btnAdoptPosition.Visible = False
                    Btn_Cal.Location = New Point(49, 24)
                    Btn_Cal.Size = New Size(208, 25)
                Case 3
                    ' A narrow 40-pixel adopt button with an arrow caption; calculate spans 64 to
                    ' 288, the same right edge as in variant 1.
                    btnAdoptPosition.Visible = True
                    btnAdoptPosition.Location = New Point(16, 24)
                    btnAdoptPosition.Size = New Size(40, 25)
                    ' Without this check, setting variant 3 twice would overwrite the saved
                    ' caption with "<<".
                    If btnAdoptPosition.Text <> "<<" Then sAdoptPositionText = btnAdoptPosition.Text
                    btnAdoptPosition.Text = "<<"
                    Btn_Cal.Location = New Point(64, 24)
                    Btn_Cal.Size = New Size(224, 25)
            End Select
        End Set
    End Property
#End Region 'Properties

    ''' <summary>
    ''' Handlers are attached here with AddHandler rather than Handles, so that RemoveEventHandlers
    ''' can detach this set; calling this twice without removing in between would attach each
    ''' handler twice and run it twice per event.
    ''' </summary>
    Private Sub AddEventHandlers()
        ' The four configuration option buttons share one click handler.
        AddHandler radStab.Click, AddressOf radKonfigOption_Click
        AddHandler radKreuzverband.Click, AddressOf radKonfigOption_Click
        AddHandler radKreisscheibe.Click, AddressOf radKonfigOption_Click
        AddHandler radZubehor.Click, AddressOf radKonfigOption_Click

        ' Material / Ausführung / Durchmesser
        AddHandler cboMaterial.SelectedIndexChanged, AddressOf cboMaterial_SelectedIndexChanged
        AddHandler cboMaterialAusfuehrung.SelectedIndexChanged, AddressOf cboMaterialAusfuehrung_SelectedIndexChanged
        AddHandler cboStabDurchmesser.SelectedIndexChanged, AddressOf cboStabDurchmesser_SelectedIndexChanged

        ' Stab
        AddHandler numMS_SystemLaenge.TextChanged, AddressOf numMS_SystemLaenge_TextChanged
        AddHandler cboMS_Gabel.SelectedIndexChanged, AddressOf cboMS_Gabel_SelectedIndexChanged
        AddHandler cboMS_Kreuzverbindung.SelectedIndexChanged, AddressOf cboMS_Kreuzverbindung_SelectedIndexChanged
        AddHandler cboMS_Muffen.SelectedIndexChanged, AddressOf cboMS_Muffen_SelectedIndexChanged
        AddHandler cboMS_Teillaengen.SelectedIndexChanged, AddressOf cboMS_Teillaengen_SelectedIndexChanged

        ' The four partial-length fields A to D share the same TextChanged, Enter and Leave
        ' handlers, and their four checkboxes share one click handler.
        AddHandler numMS_TeilLaenge_A.TextChanged, AddressOf numMS_TeilLaengen_TextChanged
        AddHandler numMS_TeilLaenge_A.Enter, AddressOf numMS_TeilLaengen_Enter
        AddHandler numMS_TeilLaenge_A.Leave, AddressOf numMS_TeilLaengen_Leave
        AddHandler numMS_TeilLaenge_B.TextChanged, AddressOf numMS_TeilLaengen_TextChanged
        AddHandler numMS_TeilLaenge_B.Enter, AddressOf numMS_TeilLaengen_Enter
        AddHandler numMS_TeilLaenge_B.Leave, AddressOf numMS_TeilLaengen_Leave
        AddHandler numMS_TeilLaenge_C.TextChanged, AddressOf numMS_TeilLaengen_TextChanged
        AddHandler numMS_TeilLaenge_C.Enter, AddressOf numMS_TeilLaengen_Enter
        AddHandler numMS_TeilLaenge_C.Leave, AddressOf numMS_TeilLaengen_Leave
        AddHandler numMS_TeilLaenge_D.TextChanged, AddressOf numMS_TeilLaengen_TextChanged
        AddHandler numMS_TeilLaenge_D.Enter, AddressOf numMS_TeilLaengen_Enter
        AddHandler numMS_TeilLaenge_D.Leave, AddressOf numMS_TeilLaengen_Leave
        AddHandler chkMS_TeilLaenge_A.Click, AddressOf chkMS_TeilLaengen_Click
        AddHandler chkMS_TeilLaenge_B.Click, AddressOf chkMS_TeilLaengen_Click
        AddHandler chkMS_TeilLaenge_C.Click, AddressOf chkMS_TeilLaengen_Click
        AddHandler chkMS_TeilLaenge_D.Click, AddressOf chkMS_TeilLaengen_Click

        ' The three sleeve type combos share one handler.
        AddHandler cboMS_Muffe1.SelectedIndexChanged, AddressOf cboMS_Muffentyp_SelectedIndexChanged
        AddHandler cboMS_Muffe2.SelectedIndexChanged, AddressOf cboMS_Muffentyp_SelectedIndexChanged
        AddHandler cboMS_Muffe3.SelectedIndexChanged, AddressOf cboMS_Muffentyp_SelectedIndexChanged

        ' Kreuzverband
        AddHandler numKV_Hoehe.TextChanged, AddressOf numKV_HoeheBreite_TextChanged
        ' Height and width share the same TextChanged, Validating and KeyDown handlers.
        AddHandler numKV_Hoehe.Validating, AddressOf numKV_HoeheBreite_Validating
        AddHandler numKV_Hoehe.KeyDown, AddressOf numKV_HoeheBreite_KeyDown
        AddHandler numKV_Breite.TextChanged, AddressOf numKV_HoeheBreite_TextChanged
        AddHandler numKV_Breite.Validating, AddressOf numKV_HoeheBreite_Validating
        AddHandler numKV_Breite.KeyDown, AddressOf numKV_HoeheBreite_KeyDown

        AddHandler cboKV_KreuzVerbindung.SelectedIndexChanged, AddressOf cboKV_KreuzVerbindung_SelectedIndexChanged
        AddHandler cboKV_Muffen.SelectedIndexChanged, AddressOf cboKV_Muffen_SelectedIndexChanged
        AddHandler cboKV_Muffentyp.SelectedIndexChanged, AddressOf cboKV_Muffentyp_SelectedIndexChanged

        ' Kreisscheibe
        AddHandler numKS_LoecherAnzahl.TextChanged, AddressOf numKS_LoecherAnzahl_TextChanged
        AddHandler cboKS_WinkelVerteilung.SelectedIndexChanged, AddressOf cboKS_WinkelVerteilung_SelectedIndexChanged
        ' The eight angle fields W1 to W8 get only Enter and Leave handlers, no TextChanged.
        AddHandler numKS_W1.Enter, AddressOf numKS_TeilWinkel_Enter
        AddHandler numKS_W1.Leave, AddressOf numKS_TeilWinkel_Leave
        AddHandler numKS_W2.Enter, AddressOf numKS_TeilWinkel_Enter
        AddHandler numKS_W2.Leave, AddressOf numKS_TeilWinkel_Leave
        AddHandler numKS_W3.Enter, AddressOf numKS_TeilWinkel_Enter
        AddHandler numKS_W3.Leave, AddressOf numKS_TeilWinkel_Leave
        AddHandler numKS_W4.Enter, AddressOf numKS_TeilWinkel_Enter
        AddHandler numKS_W4.Leave, AddressOf numKS_TeilWinkel_Leave
        AddHandler numKS_W5.Enter, AddressOf numKS_TeilWinkel_Enter
        AddHandler numKS_W5.Leave, AddressOf numKS_TeilWinkel_Leave
        AddHandler numKS_W6.Enter, AddressOf numKS_TeilWinkel_Enter
        AddHandler numKS_W6.Leave, AddressOf numKS_TeilWinkel_Leave
        AddHandler numKS_W7.Enter, AddressOf numKS_TeilWinkel_Enter
        AddHandler numKS_W7.Leave, AddressOf numKS_TeilWinkel_Leave
        AddHandler numKS_W8.Enter, AddressOf numKS_TeilWinkel_Enter
        AddHandler numKS_W8.Leave, AddressOf numKS_TeilWinkel_Leave

        ' Zubehör
        AddHandler cboZubehorGruppe.SelectedIndexChanged, AddressOf cboZubehorGruppe_SelectedIndexChanged
        AddHandler cboZubehorOption.SelectedIndexChanged, AddressOf cboZubehorOption_SelectedIndexChanged
    End Sub 'AddEventHandlers

    ''' <summary>
    ''' Detaches handlers with RemoveHandler; removing a delegate that is not attached has no
    ''' effect, so a call with nothing attached changes nothing.
    ''' </summary>
    Private Sub RemoveEventHandlers()
        RemoveHandler radStab.Click, AddressOf radKonfigOption_Click
        RemoveHandler radKreuzverband.Click, AddressOf radKonfigOption_Click
        RemoveHandler radKreisscheibe.Click, AddressOf radKonfigOption_Click
        RemoveHandler radZubehor.Click, AddressOf radKonfigOption_Click

        ' Material / Ausführung / Durchmesser
        RemoveHandler cboMaterial.SelectedIndexChanged, AddressOf cboMaterial_SelectedIndexChanged
        RemoveHandler cboMaterialAusfuehrung.SelectedIndexChanged, AddressOf cboMaterialAusfuehrung_SelectedIndexChanged
        RemoveHandler cboStabDurchmesser.SelectedIndexChanged, AddressOf cboStabDurchmesser_SelectedIndexChanged

        ' Stab
        RemoveHandler numMS_SystemLaenge.TextChanged, AddressOf numMS_SystemLaenge_TextChanged
        RemoveHandler cboMS_Gabel.SelectedIndexChanged, AddressOf cboMS_Gabel_SelectedIndexChanged
        RemoveHandler cboMS_Kreuzverbindung.SelectedIndexChanged, AddressOf cboMS_Kreuzverbindung_SelectedIndexChanged
        RemoveHandler cboMS_Muffen.SelectedIndexChanged, AddressOf cboMS_Muffen_SelectedIndexChanged
        RemoveHandler chkMS_MuffenSegel1.CheckedChanged, AddressOf chkMS_MuffenSegel_CheckedChanged
        RemoveHandler chkMS_MuffenSegel2.CheckedChanged, AddressOf chkMS_MuffenSegel_CheckedChanged
        RemoveHandler chkMS_MuffenSegel3.CheckedChanged, AddressOf chkMS_MuffenSegel_CheckedChanged
        RemoveHandler cboMS_Teillaengen.SelectedIndexChanged, AddressOf cboMS_Teillaengen_SelectedIndexChanged

        RemoveHandler numMS_TeilLaenge_A.TextChanged, AddressOf numMS_TeilLaengen_TextChanged
        RemoveHandler numMS_TeilLaenge_A.Enter, AddressOf numMS_TeilLaengen_Enter
        RemoveHandler numMS_TeilLaenge_A.Leave, AddressOf numMS_TeilLaengen_Leave
        RemoveHandler numMS_TeilLaenge_B.TextChanged, AddressOf numMS_TeilLaengen_TextChanged
        RemoveHandler numMS_TeilLaenge_B.Enter, AddressOf numMS_TeilLaengen_Enter
        RemoveHandler numMS_TeilLaenge_B.Leave, AddressOf numMS_TeilLaengen_Leave
        RemoveHandler numMS_TeilLaenge_C.TextChanged, AddressOf numMS_TeilLaengen_TextChanged
        RemoveHandler numMS_TeilLaenge_C.Enter, AddressOf numMS_TeilLaengen_Enter
        RemoveHandler numMS_TeilLaenge_C.Leave, AddressOf numMS_TeilLaengen_Leave
        RemoveHandler numMS_TeilLaenge_D.TextChanged, AddressOf numMS_TeilLaengen_TextChanged
        RemoveHandler numMS_TeilLaenge_D.Enter, AddressOf numMS_TeilLaengen_Enter
        RemoveHandler numMS_TeilLaenge_D.Leave, AddressOf numMS_TeilLaengen_Leave
        RemoveHandler chkMS_TeilLaenge_A.Click, AddressOf chkMS_TeilLaengen_Click
        RemoveHandler chkMS_TeilLaenge_B.Click, AddressOf chkMS_TeilLaengen_Click
        RemoveHandler chkMS_TeilLaenge_C.Click, AddressOf chkMS_TeilLaengen_Click
        RemoveHandler chkMS_TeilLaenge_D.Click, AddressOf chkMS_TeilLaengen_Click

        RemoveHandler cboMS_Muffe1.SelectedIndexChanged, AddressOf cboMS_Muffentyp_SelectedIndexChanged
        RemoveHandler cboMS_Muffe2.SelectedIndexChanged, AddressOf cboMS_Muffentyp_SelectedIndexChanged
        RemoveHandler cboMS_Muffe3.SelectedIndexChanged, AddressOf cboMS_Muffentyp_SelectedIndexChanged

        ' Kreuzverband
        RemoveHandler numKV_Hoehe.TextChanged, AddressOf numKV_HoeheBreite_TextChanged
        RemoveHandler numKV_Hoehe.Validating, AddressOf numKV_HoeheBreite_Validating
        RemoveHandler numKV_Hoehe.KeyDown, AddressOf numKV_HoeheBreite_KeyDown
        RemoveHandler numKV_Breite.TextChanged, AddressOf numKV_HoeheBreite_TextChanged
        RemoveHandler numKV_Breite.Validating, AddressOf numKV_HoeheBreite_Validating
        RemoveHandler numKV_Breite.KeyDown, AddressOf numKV_HoeheBreite_KeyDown

        RemoveHandler cboKV_KreuzVerbindung.SelectedIndexChanged, AddressOf cboKV_KreuzVerbindung_SelectedIndexChanged
        RemoveHandler cboKV_Muffen.SelectedIndexChanged, AddressOf cboKV_Muffen_SelectedIndexChanged
        RemoveHandler cboKV_Muffentyp.SelectedIndexChanged, AddressOf cboKV_Muffentyp_SelectedIndexChanged

        ' Kreisscheibe
        RemoveHandler numKS_LoecherAnzahl.TextChanged, AddressOf numKS_LoecherAnzahl_TextChanged
        RemoveHandler cboKS_WinkelVerteilung.SelectedIndexChanged, AddressOf cboKS_WinkelVerteilung_SelectedIndexChanged
        RemoveHandler numKS_W1.Enter, AddressOf numKS_TeilWinkel_Enter
        RemoveHandler numKS_W1.Leave, AddressOf numKS_TeilWinkel_Leave
        RemoveHandler numKS_W2.Enter, AddressOf numKS_TeilWinkel_Enter
        RemoveHandler numKS_W2.Leave, AddressOf numKS_TeilWinkel_Leave
        RemoveHandler numKS_W3.Enter, AddressOf numKS_TeilWinkel_Enter
        RemoveHandler numKS_W3.Leave, AddressOf numKS_TeilWinkel_Leave
        RemoveHandler numKS_W4.Enter, AddressOf numKS_TeilWinkel_Enter
        RemoveHandler numKS_W4.Leave, AddressOf numKS_TeilWinkel_Leave
        RemoveHandler numKS_W5.Enter, AddressOf numKS_TeilWinkel_Enter
        RemoveHandler numKS_W5.Leave, AddressOf numKS_TeilWinkel_Leave
        RemoveHandler numKS_W6.Enter, AddressOf numKS_TeilWinkel_Enter
        RemoveHandler numKS_W6.Leave, AddressOf numKS_TeilWinkel_Leave
        RemoveHandler numKS_W7.Enter, AddressOf numKS_TeilWinkel_Enter
        RemoveHandler numKS_W7.Leave, AddressOf numKS_TeilWinkel_Leave
        RemoveHandler numKS_W8.Enter, AddressOf numKS_TeilWinkel_Enter
        RemoveHandler numKS_W8.Leave, AddressOf numKS_TeilWinkel_Leave

        ' Zubehör
        RemoveHandler cboZubehorGruppe.SelectedIndexChanged, AddressOf cboZubehorGruppe_SelectedIndexChanged
        RemoveHandler cboZubehorOption.SelectedIndexChanged, AddressOf cboZubehorOption_SelectedIndexChanged
    End Sub 'RemoveEventHandlers

    ''' <summary>
    ''' Runs after each configuration calculation and refills the local element's Movex list from
    ''' the calculation's position data, keeping the order of the inner lists.
    ''' </summary>
    Private Sub Calculated_DetanKonfig_EventHandler() Handles _Calculation.Calculated_DetanKonfig
        ' Clearing first keeps only the latest result; without it each calculation would add its
        ' lists after those of earlier ones.
        _Data.LocalDataElement.DetanConfig.MovexConfig.Clear()
        For Each l As List(Of DictionaryEntry) In _Calculation.PositionData.DetanConfig.MovexConfig
            _Data.LocalDataElement.DetanConfig.MovexConfig.Add(l)
        Next
    End Sub

    ''' <summary>
    ''' Only stores the two references. Since both fields are used in Handles clauses, assigning
    ''' them binds Calculated_DetanKonfig_EventHandler and SaveValuesResult_EventHandler to the new
    ''' objects and unbinds them from any previous ones.
    ''' </summary>
    Public Sub Display(ByRef Data As cDataList, ByRef calculation As cCalculation_DetanKonfig)
        _Data = Data

        _Calculation = calculation

    End Sub 'Display

#Region "Spachunterstützung..."

    ''' <summary>
    ''' Passes each panel to myUtilities.CheckLabels, then gives the two selection labels a 9-point
    ''' font of the same family.
    ''' </summary>
    Private Sub SetFormsStrings()
        myUtilities.CheckLabels(panBackgroundTop)
        ' This Font constructor takes only family and size, so any style of the old font, such as
        ' bold, becomes regular.
        lblSystemAuswahl.Font = New Font(lblSystemAuswahl.Font.FontFamily, 9)
        ' The element label receives the same Font object, not a copy.
        lblElementAuswahl.Font = lblSystemAuswahl.Font

        myUtilities.CheckLabels(panMuffenStab)

        myUtilities.CheckLabels(panKreuzverband)

        myUtilities.CheckLabels(panKreisscheibe)

        myUtilities.CheckLabels(panZubehor)

    End Sub 'SetFormsStrings

    ''' <summary>
    ''' Removes every trailing colon in place through ByRef, e.g. "Länge::" becomes "Länge"; a colon
    ''' inside the text stays.
    ''' </summary>
    Private Sub TrimDoppPunkt(ByRef text As String)
        text = text.TrimEnd(New [Char]() {":"c})

    End Sub 'TrimDoppPunkt

#End Region 'Spachunterstützung

    ''' <summary>
    ''' The name is written whenever there is an unlocked current element, but the other inputs and
    ''' the list's Changed flag only when Changed() reports a difference.
    ''' </summary>
    Public Sub SaveInputValuesToCurrElement()
        ' And evaluates both sides; neither side reads a member of CurrElement, so a Nothing
        ' element does not throw here.
        If _Data.CurrElement IsNot Nothing And Not _Data.Locked Then
            _Data.CurrElement.Position = txtPositionName.Text
            If Changed() Then
                SaveInputValuesToDataElement(_Data.CurrElement)
                _Data.Changed = True
            End If
        End If
    End Sub 'SaveInputValuesToCurrElement

    ''' <summary>
    ''' The element is only checked for Nothing and does not affect the items: the list always gets
    ''' steel, then duplex steel, so index 0 is steel and 1 is duplex steel.
    ''' </summary>
    Private Sub SetMaterial(ByVal dataElement As cDataElement)
        If dataElement IsNot Nothing Then
            ' BeginUpdate and EndUpdate keep the combo from redrawing between clearing and
            ' refilling.
            cboMaterial.BeginUpdate()
            With cboMaterial
                .Items.Clear()
                .Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl, My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl})
            End With ' cboMaterial
            cboMaterial.EndUpdate()
        End If ' Not dataElement = Nothing
    End Sub ' SetMaterial


#Region "Properties..."
#End Region

#Region " Handler der Maske"

    ''' <summary>
    ''' Both input forms follow every position; the one shown writes its values.
    ''' </summary>
    Public Sub SaveValuesResult_EventHandler(ByVal userAnswer As Boolean) Handles _Data.SaveValuesResult
        ' The same inputs go first to the current element, through its Changed check, and then
        ' without a check to the element kept at the start of the edit.
        If userAnswer = True And Me.Visible Then
            SaveInputValuesToCurrElement()
            SaveInputValuesToDataElement(_Data.LocalDataElementAtBeginEdit)
        End If
    End Sub

    Public Sub btnAdoptPosition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdoptPosition.Click
        ' Only forwards the click; what adopting does is up to the event's subscribers.
        RaiseEvent AdoptPosition()
    End Sub

    ''' <summary>
    ''' Shows the order features (Movex configuration) of the last calculation.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Builds one "key = value" line per entry over all inner lists; with no entries an empty
        ' message box is shown.
        Dim sMsg As String = ""
        For Each liEntry As List(Of DictionaryEntry) In _Calculation.PositionData.DetanConfig.MovexConfig
            For Each entry As DictionaryEntry In liEntry
                sMsg &= CStr(entry.Key) & " = " & CStr(entry.Value) & vbCrLf
            Next
        Next
        MessageBox.Show(sMsg, "DETAN")
    End Sub

    ''' <summary>
    ''' The thread ends of a rod without forks: the dialog is preset from the diameter, the forks,
    ''' the material and the catalogue's thread lengths for them; its result is read from its
    ''' shared fields when the inputs are saved.
    ''' </summary>
    Private Sub btnStabGewinde_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStabGewinde.Click
        ' The material follows from the material index together with the finish, which
        ' liCurrMatAusf looks up by the finish combo's index.
        Dim stabMat As rennerix.cRenneRix.enStabMaterial = GetStabMat(cboMaterial.SelectedIndex, liCurrMatAusf(cboMaterialAusfuehrung.SelectedIndex))
        ' CInt on the selected item requires numeric diameter items; the same integer is also
        ' passed as the fork diameter.
        Dim stabDurchm As String = GetStabDurchm(CInt(cboStabDurchmesser.SelectedItem))
        ' These values are set through the class name frmStabGewinde, not on the instance frm that
        ' is shown below.
        frmStabGewinde.SelGabelDurchm = CInt(cboStabDurchmesser.SelectedItem)
        frmStabGewinde.SelGabelOption = cboMS_Gabel.SelectedIndex
        ' Two thread length ranges are passed, a normal one and a _Lang one, each with its minimum
        ' and maximum, all for the same diameter and material.
        frmStabGewinde.GewMinLaenge = CInt(_DetanValidierung.GetMinGewindeLaenge(stabDurchm, stabMat))
        frmStabGewinde.GewMaxLaenge = CInt(_DetanValidierung.GetMaxGewindeLaenge(stabDurchm, stabMat))
        frmStabGewinde.GewMinLaenge_Lang = CInt(_DetanValidierung.GetMinGewindeLaenge_Lang(stabDurchm, stabMat))
        frmStabGewinde.GewMaxlaenge_Lang = CInt(_DetanValidierung.GetMaxGewindeLaenge_Lang(stabDurchm, stabMat))
        Dim frm As New frmStabGewinde
        frm.SelMaterial = cboMaterial.SelectedIndex
        ' Only OK invalidates the configuration; any other result leaves it and its results as
        ' they are.
        If frm.ShowDialog(Me) = DialogResult.OK Then InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' The options of the circular plate preview: turned plate, forks shown.
    ''' </summary>
    Private Sub chkKSDrehen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKSDrehen.CheckedChanged, chkShowGabel.CheckedChanged
        ' Both options are set before the event, so the preview is invalidated once with both
        ' values current.
        cPreview2D_Kreisscheibe.KreisscheibeDrehen = chkKSDrehen.Checked
        cPreview2D_Kreisscheibe.GabelZeigen = chkShowGabel.Checked
        RaiseEvent InvalidatePreview(enPreviewType.Konfig_Kreisscheibe)
    End Sub

    ''' <summary>
    ''' Quantity and customer stamp: the value on entering is kept, so that leaving marks the basic
    ''' data changed only after a real edit; every edit makes the order features and results invalid.
    ''' </summary>
    Private Sub numAnzahl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles numAnzahl.Enter, txtKdnPraegung.Enter
        ' Keyed by the control's name, so the quantity and the stamp each keep their own entry in
        ' htRunTimeBcpValues.
        htRunTimeBcpValues(CType(sender, Control).Name) = CType(sender, Control).Text
    End Sub

    Private Sub numAnzahl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles numAnzahl.Leave, txtKdnPraegung.Leave
        ' Compares text only, so an edit that is undone before leaving, e.g. 5 to 6 and back to 5,
        ' does not mark the basic data changed.
        If CType(sender, Control).Text <> CStr(htRunTimeBcpValues(CType(sender, Control).Name)) Then _Data.BasicDataChanged = True
    End Sub

    Private Sub numAnzahl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numAnzahl.TextChanged, txtKdnPraegung.TextChanged
        ' The quantity is set by InitializeComponent, before Display hands over the calculation.
        If _Calculation IsNot Nothing Then InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' Renaming the position by hand: the name before the edit is kept for Escape and for a name
    ''' that is refused; meanwhile the position and its tree node follow the text.
    ''' </summary>
    Private Sub txtPositionName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionName.Enter
        ' _flag opens the window in which TextChanged and Leave act; text set while the box is not
        ' being edited is ignored by both.
        strPosNameBackup = txtPositionName.Text
        _flag = True
    End Sub

    Private Sub txtPositionName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPositionName.KeyDown
        ' Enter commits as if leaving and then starts a new edit, so the committed name becomes
        ' the new backup and _flag is True again.
        If e.KeyCode = Keys.Enter Then
            txtPositionName_Leave(sender, e)
            txtPositionName_Enter(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            ' With _flag still True, TextChanged writes the restored name back to both elements
            ' and raises PositionStringChanged.
            txtPositionName.Text = strPosNameBackup
        End If
    End Sub

    Private Sub txtPositionName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionName.TextChanged
        ' No live rename outside an edit or without a current element.
        If Not _flag OrElse _Data.CurrElement Is Nothing Then Exit Sub
        ' The current and the local element both follow each keystroke, so the position tree can
        ' show the new name before it is committed.
        _Data.CurrElement.Position = txtPositionName.Text
        _Data.LocalDataElement.Position = txtPositionName.Text
        RaiseEvent PositionStringChanged()
    End Sub

    ''' <summary>
    ''' An empty name, or the name of another position, is refused and the name before the edit put
    ''' back.
    ''' </summary>
    Private Sub txtPositionName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionName.Leave
        If Not _flag OrElse _Data.CurrElement Is Nothing Then Exit Sub
        ' When IsPositionNameValid refuses the text, the backup is restored; since _flag is still
        ' True, TextChanged also puts it back into both elements.
        If Not IsPositionNameValid(_Data, txtPositionName.Text) Then txtPositionName.Text = strPosNameBackup
        ' After a refusal the text equals the backup, so only an accepted, different name marks
        ' the basic data changed.
        If txtPositionName.Text <> strPosNameBackup Then _Data.BasicDataChanged = True
        ' Cleared last, so the restore above still reaches the elements through TextChanged.
        _flag = False
    End Sub

#End Region

#Region " Rand um Eingabefarben "
    Private Sub panBackground_Bottom_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panBackground_Bottom.Paint
        ' The pattern 1, 2, 1, 2 is in units of the pen width: one unit drawn, then two blank.
        Dim LinePen As New Pen(System.Drawing.SystemColors.ControlDark)
        LinePen.DashPattern = New Single() {1, 2, 1, 2}
        e.Graphics.DrawLine(LinePen, 4, 10, panBackground_Bottom.Width - 4, 10)
    End Sub

    ''' <summary>
    ''' The frame around the inputs and around the accessory picture.
    ''' </summary>
    Private Sub panBackground_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panBackground.Paint, panElementPreview.Paint
        Dim pan As Panel = CType(sender, Panel)
        ' Width - 1 and Height - 1 because DrawRectangle covers one pixel more than its size,
        ' which would push the right and bottom edges outside the panel.
        e.Graphics.DrawRectangle(New Pen(System.Drawing.SystemColors.ControlDark), 0, 0, pan.Width - 1, pan.Height - 1)
    End Sub

    ''' <summary>
    ''' Without the invalidate, only newly exposed areas would repaint and old frame lines could
    ''' remain inside the panel.
    ''' </summary>
    Private Sub panBackground_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panBackground.Resize
        ' Redraws the frame at the new size.
        panBackground.Invalidate()
    End Sub
#End Region

End Class 'frmInput_Manuell
