' Keeps the choice lists of the manual input form consistent with one another and writes the
' inputs into a data element for calculation. Most handlers follow one pattern: take the current
' selection as text, clear and refill a dependent list, reselect the old text through
' SetSelectedIndex, record the value in htRunTimeBcpValues under the control's name, and
' invalidate preview and results. In those refills, connection and couplers decide the materials
' on offer, material decides the finishes, and finish and material decide the diameters. Part
' lengths and hole angles live in parallel arrays of values, lock flags and focus flags, indexed
' by the position of their field, and UpdateTeilVerteilung_Frei shares a total out among them.
' Btn_Cal_Click checks the bracing angle, saves through SaveInputValuesToDataElement and only then
' calculates and marks the results valid. Option Strict Off lets objects read from the hashtable
' be assigned back to typed properties without casts.
Option Strict Off

Imports RenneRix
Imports SellaVia.Windows
Imports SellaVia.StringSplitter

Partial Public Class frmInput_Manuell
    Inherits frmBasis

#Region " Variables & Properties"

#End Region

#Region " Event Handler"

#Region " Formular Eigenschaften"

#Region " Preview Snippet Events"

    ''' <summary>
    ''' Rebuilds the dependent boxes of the cross bracing panel after the connection changed:
    ''' cboKV_Muffen gets the options of the new connection, then the material list is rebuilt and
    ''' the diameter list chosen from connection, coupler type and material. Both branches below
    ''' rebuild the material list the same way and differ only in the steel diameter list: the
    ''' cross-coupler one for the last connection entry, the plain steel one otherwise.
    ''' </summary>
    Private Sub cboKV_KreuzVerbindung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The list refills below change SelectedIndex of several boxes, so they run between
        ' RemoveEventHandlers and AddEventHandlers, and the material handler is called directly
        ' where its effect is needed.
        RemoveEventHandlers()

        ' Each of the three known connections resets cboKV_Muffen to its first entry; another
        ' index leaves the coupler list as it was.
        Select Case cboKV_KreuzVerbindung.SelectedIndex
            Case 0 '//Die Kreuzverbindung besteht aus Rohren.
                cboKV_Muffen.Items.Clear()
                cboKV_Muffen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMuffen_Keine, "1", "2"})
                cboKV_Muffen.SelectedIndex = 0
            Case 1 '//Die Kreuzverbindung besteht aus einer Kreisscheibe.
                cboKV_Muffen.Items.Clear()
                cboKV_Muffen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboKreisscheibe_Nein, My.Resources.frmInput_Manuell_cboKreisscheibe_Ja})
                cboKV_Muffen.SelectedIndex = 0
            Case 2 '//Die Kreuzverbindung besteht aus einer Kreuzmuffe.
                cboKV_Muffen.Items.Clear()
                cboKV_Muffen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboKreisscheibe_Nein, My.Resources.frmInput_Manuell_cboKreisscheibe_Ja})
                cboKV_Muffen.SelectedIndex = 0
        End Select
        ' Index 0 means none for pipes and no for plate and coupler, from the lists just filled;
        ' after any of the three cases above the type box is therefore disabled. The diameter
        ' choice below reads this flag, so it must be set first.
        cboKV_Muffentyp.Enabled = (cboKV_Muffen.SelectedIndex <> 0)

        ' The diameter text is taken before cboStabDurchmesser is cleared, so SetSelectedIndex can
        ' be given the previous choice after the refill; an empty string is passed when nothing
        ' was selected.
        Dim currentTube As String = ""
        If cboStabDurchmesser.SelectedItem IsNot Nothing Then
            currentTube = cboStabDurchmesser.SelectedItem.ToString
        End If

        ' The last connection entry takes the cross-coupler diameters for steel.
        If cboKV_KreuzVerbindung.SelectedIndex = cboKV_KreuzVerbindung.Items.Count - 1 Then
            Dim currentMaterial As String = ""
            If cboMaterial.SelectedItem IsNot Nothing Then
                currentMaterial = cboMaterial.SelectedItem.ToString
            End If
            Dim arrMaterial() As String = Nothing
            arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl,
                My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl}
            cboMaterial.Items.Clear()
            cboMaterial.Items.AddRange(arrMaterial)
            ' The previous material text is handed to SetSelectedIndex after the refill; the
            ' material handler is then called directly so finishes and diameters follow the
            ' material before the diameter list below is replaced.
            SetSelectedIndex(cboMaterial, currentMaterial)
            cboMaterial_SelectedIndexChanged(cboMaterial, System.EventArgs.Empty)

            cboStabDurchmesser.Items.Clear()

            ' A prestressed coupler takes its own diameter list whatever the material; otherwise
            ' material index 0, steel, chooses the steel list and any other index the duplex list.
            If cboKV_Muffentyp.Enabled AndAlso cboKV_Muffentyp.SelectedIndex = 1 Then
                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Vorspannmuffe)
            Else
                If cboMaterial.SelectedIndex = 0 Then
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Kreuzmuffe)
                Else
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                End If
            End If

        Else

            Dim currentMaterial As String = ""
            If cboMaterial.SelectedItem IsNot Nothing Then
                currentMaterial = cboMaterial.SelectedItem.ToString
            End If
            Dim arrMaterial() As String = Nothing
            arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl,
                My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl}
            cboMaterial.Items.Clear()
            cboMaterial.Items.AddRange(arrMaterial)
            SetSelectedIndex(cboMaterial, currentMaterial)
            cboMaterial_SelectedIndexChanged(cboMaterial, System.EventArgs.Empty)

            cboStabDurchmesser.Items.Clear()

            If cboKV_Muffentyp.Enabled AndAlso cboKV_Muffentyp.SelectedIndex = 1 Then
                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Vorspannmuffe)
            Else
                If cboMaterial.SelectedIndex = 0 Then
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)
                Else
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                End If
            End If

        End If
        ' Runs after both branches, so the previous diameter text is handed back whichever list
        ' was loaded.
        SetSelectedIndex(cboStabDurchmesser, currentTube)

        ' Stores the connection index under the box's name in htRunTimeBcpValues, the table the
        ' handlers of this class use to remember current input values.
        htRunTimeBcpValues(cboKV_KreuzVerbindung.Name) = cboKV_KreuzVerbindung.SelectedIndex

        ' Preview and results no longer match the inputs; ValidResults stays False until
        ' Btn_Cal_Click calculates again.
        RaiseEvent InvalidatePreview(enPreviewType.Konfig_Kreuzverband)
        RaiseEvent InvalidateResults()
        ValidResults = False
        AddEventHandlers()
    End Sub
    ''' <summary>
    ''' Coupler type changed: a prestressed coupler, entry 1, restricts material to steel alone and
    ''' diameters to the prestressed list; otherwise steel and duplex steel are offered again and
    ''' the diameter list follows connection and material.
    ''' </summary>
    Private Sub cboKV_Muffentyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        RemoveEventHandlers()

        Dim currentTube As String = ""
        If cboStabDurchmesser.SelectedItem IsNot Nothing Then
            currentTube = cboStabDurchmesser.SelectedItem.ToString
        End If

        If cboKV_Muffentyp.SelectedIndex = 1 Then

            Dim currentMaterial As String = ""
            If cboMaterial.SelectedItem IsNot Nothing Then
                currentMaterial = cboMaterial.SelectedItem.ToString
            End If
            Dim arrMaterial() As String = Nothing
            ' Steel is the only material offered with a prestressed coupler.
            arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl}
            cboMaterial.Items.Clear()
            cboMaterial.Items.AddRange(arrMaterial)
            SetSelectedIndex(cboMaterial, currentMaterial)
            cboMaterial_SelectedIndexChanged(cboMaterial, System.EventArgs.Empty)

            cboStabDurchmesser.Items.Clear()
            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Vorspannmuffe)

        Else
            Dim currentMaterial As String = ""
            If cboMaterial.SelectedItem IsNot Nothing Then
                currentMaterial = cboMaterial.SelectedItem.ToString
            End If
            Dim arrMaterial() As String = Nothing
            arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl, My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl}
            cboMaterial.Items.Clear()
            cboMaterial.Items.AddRange(arrMaterial)
            SetSelectedIndex(cboMaterial, currentMaterial)
            cboMaterial_SelectedIndexChanged(cboMaterial, System.EventArgs.Empty)

            cboStabDurchmesser.Items.Clear()
            ' Connection entry 2 takes the cross-coupler list for steel, the other connections the
            ' plain steel list; duplex steel has one list in both cases.
            If cboKV_KreuzVerbindung.SelectedIndex = 2 Then
                If cboMaterial.SelectedIndex = 0 Then
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Kreuzmuffe)
                Else
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                End If
            Else
                If cboMaterial.SelectedIndex = 0 Then
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)
                Else
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                End If
            End If
        End If
        SetSelectedIndex(cboStabDurchmesser, currentTube)

        RaiseEvent InvalidatePreview(enPreviewType.Konfig_Kreuzverband)
        RaiseEvent InvalidateResults()
        ValidResults = False
        AddEventHandlers()
    End Sub
    ''' <summary>
    ''' Coupler count changed. Index 0 means no couplers: the material list holds steel and duplex
    ''' steel and the coupler type plays no part. With couplers, a prestressed type, entry 1 of
    ''' cboKV_Muffentyp, narrows material to steel and diameters to the prestressed list, and the
    ''' connection decides between the cross-coupler and plain steel lists for steel.
    ''' </summary>
    Private Sub cboKV_Muffen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        RemoveEventHandlers()

        Dim currentTube As String = ""
        If cboStabDurchmesser.SelectedItem IsNot Nothing Then
            currentTube = cboStabDurchmesser.SelectedItem.ToString
        End If

        If cboKV_Muffen.SelectedIndex = 0 Then

            Dim currentMaterial As String = ""
            If cboMaterial.SelectedItem IsNot Nothing Then
                currentMaterial = cboMaterial.SelectedItem.ToString
            End If
            Dim arrMaterial() As String = Nothing
            ' Same test as in cboKV_KreuzVerbindung_SelectedIndexChanged: the last connection
            ' entry uses the cross-coupler diameters for steel.
            If cboKV_KreuzVerbindung.SelectedIndex = cboKV_KreuzVerbindung.Items.Count - 1 Then
                arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl, My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl}
                cboMaterial.Items.Clear()
                cboMaterial.Items.AddRange(arrMaterial)
                SetSelectedIndex(cboMaterial, currentMaterial)
                cboMaterial_SelectedIndexChanged(cboMaterial, System.EventArgs.Empty)

                cboStabDurchmesser.Items.Clear()
                If cboMaterial.SelectedIndex = 0 Then
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Kreuzmuffe)
                Else
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                End If
            Else
                arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl, My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl}
                cboMaterial.Items.Clear()
                cboMaterial.Items.AddRange(arrMaterial)
                SetSelectedIndex(cboMaterial, currentMaterial)
                cboMaterial_SelectedIndexChanged(cboMaterial, System.EventArgs.Empty)

                cboStabDurchmesser.Items.Clear()
                If cboMaterial.SelectedIndex = 0 Then
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)
                ElseIf cboMaterial.SelectedIndex = 1 Then
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                End If
            End If
        Else

            Dim currentMaterial As String = ""
            If cboMaterial.SelectedItem IsNot Nothing Then
                currentMaterial = cboMaterial.SelectedItem.ToString
            End If
            Dim arrMaterial() As String = Nothing
            If cboKV_KreuzVerbindung.SelectedIndex = cboKV_KreuzVerbindung.Items.Count - 1 Then
                ' cboKV_Muffentyp is read before its Enabled flag is updated below, so its current
                ' index counts even if the box was disabled until now.
                If cboKV_Muffentyp.SelectedIndex = 1 Then
                    arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl}
                Else
                    arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl, My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl}
                End If
                cboMaterial.Items.Clear()
                cboMaterial.Items.AddRange(arrMaterial)
                SetSelectedIndex(cboMaterial, currentMaterial)
                cboMaterial_SelectedIndexChanged(cboMaterial, System.EventArgs.Empty)

                cboStabDurchmesser.Items.Clear()
                If cboKV_Muffentyp.SelectedIndex = 1 Then
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Vorspannmuffe)
                Else
                    If cboMaterial.SelectedIndex = 0 Then
                        cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Kreuzmuffe)
                    Else
                        cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                    End If
                End If

            Else
                If cboKV_Muffentyp.SelectedIndex = 1 Then
                    arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl}
                Else
                    arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl, My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl}
                End If
                cboMaterial.Items.Clear()
                cboMaterial.Items.AddRange(arrMaterial)
                SetSelectedIndex(cboMaterial, currentMaterial)
                cboMaterial_SelectedIndexChanged(cboMaterial, System.EventArgs.Empty)

                cboStabDurchmesser.Items.Clear()
                If cboKV_Muffentyp.SelectedIndex = 1 Then
                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Vorspannmuffe)
                Else
                    If cboMaterial.SelectedIndex = 0 Then
                        cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)
                    Else
                        cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                    End If
                End If
            End If

        End If
        ' The previous diameter text is handed back once, after every branch has loaded its list.
        SetSelectedIndex(cboStabDurchmesser, currentTube)

        htRunTimeBcpValues(cboKV_Muffen.Name) = cboKV_Muffen.SelectedIndex

        ' Reads the index from sender, so the handler must be attached to a ComboBox; with the
        ' first entry, no couplers, the type box is disabled.
        If CType(sender, ComboBox).SelectedIndex = 0 Then
            cboKV_Muffentyp.Enabled = False
        Else
            cboKV_Muffentyp.Enabled = True
        End If

        RaiseEvent InvalidatePreview(enPreviewType.Konfig_Kreuzverband)
        RaiseEvent InvalidateResults()
        ValidResults = False
        AddEventHandlers()
    End Sub

#End Region

#End Region

#End Region

#Region " Input Handlers"

    ''' <summary>
    ''' Calculates the configuration from the inputs. A rod system with a cross coupler first has
    ''' its total length brought into the catalogue's limits, a cross bracing needs an angle its
    ''' connection allows.
    ''' </summary>
    Private Sub Btn_Cal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Cal.Click
        ' A refused angle stops before the inputs are saved, as saving calculates when needed.
        If radKreuzverband.Checked Then
            If cboKV_KreuzVerbindung.SelectedIndex = 1 AndAlso Not IsKreisscheibeWinkelValid() Then Exit Sub
            If cboKV_KreuzVerbindung.SelectedIndex = 2 AndAlso Not IsKreuzmuffeWinkelValid() Then Exit Sub
        End If
        ' Writes the inputs into the calculation's own element; passing _Calculation.PositionData
        ' itself makes SaveInputValuesToDataElement skip copying the movex configuration onto
        ' itself.
        SaveInputValuesToDataElement(_Calculation.PositionData)
        If radStab.Checked AndAlso cboMS_Kreuzverbindung.SelectedIndex = 2 Then
            ' A length out of range is corrected to the limit, which then has to be saved again.
            If Not ValidateGesamtStabSyslaenge_KreuzmuffenStab() Then SaveInputValuesToDataElement(_Calculation.PositionData)
        End If
        ' Runs after any length correction has been saved, so the calculation sees the corrected
        ' values; the preview is then redrawn for the current system type.
        _Calculation.Calculation()
        ValidResults = True
        RaiseEvent InvalidatePreview(GetPreviewType())
    End Sub

    ''' <summary>
    ''' The user chose another system type: its panel is shown, and the finishes and diameters on
    ''' offer follow the new type.
    ''' </summary>
    Private Sub radKonfigOption_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' previousConfigOption remembers the last option handled, so a click on the option already
        ' active changes nothing.
        If sender Is previousConfigOption Then Exit Sub
        previousConfigOption = CType(sender, RadioButton)
        ' Called directly so the panel of the clicked option is shown before the type is stored.
        radKonfigOption_CheckedChanged(sender, e)

        ' The type is written into the local data element before the material handler runs, as
        ' that handler passes this element to SetMaterialAusfuehrung and SetStabDurchmesser; the
        ' last branch covers the accessory option.
        With _Data.LocalDataElement.DetanConfig
            If radStab.Checked Then
                .ConfigType = enDetanConfigType.MuffenStab
            ElseIf radKreuzverband.Checked Then
                .ConfigType = enDetanConfigType.Kreuzverband
            ElseIf radKreisscheibe.Checked Then
                .ConfigType = enDetanConfigType.Kreisscheibe
            Else
                .ConfigType = enDetanConfigType.Gabelstueck
            End If
        End With
        ' Handlers are detached while the material handler refills finishes and diameters, so the
        ' selections changed there start no further handlers.
        RemoveEventHandlers()
        cboMaterial_SelectedIndexChanged(cboMaterial, e)
        AddEventHandlers()
        InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' Shows the panel of the checked system type and hides the others.
    ''' </summary>
    Private Sub radKonfigOption_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rad As RadioButton = CType(sender, RadioButton)
        ' Unchecking a radio button also raises CheckedChanged; only the button that became
        ' checked acts, and exactly one of the four panels is left visible.
        If Not rad.Checked Then Exit Sub
        panMuffenStab.Visible = (rad Is radStab)
        panKreuzverband.Visible = (rad Is radKreuzverband)
        panKreisscheibe.Visible = (rad Is radKreisscheibe)
        panZubehor.Visible = (rad Is radZubehor)
        RaiseEvent InvalidatePreview(GetPreviewType())
    End Sub

    ''' <summary>
    ''' Refills the finishes of the chosen material, keeping the finish chosen before where the new
    ''' list has it, and the diameters, keeping the diameter where offered.
    ''' </summary>
    Private Sub cboMaterial_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cboMaterial.SelectedIndex < 0 Then Exit Sub
        Dim currentAusfuehrung As Object = Nothing
        ' The previous finish is read as an enMaterialAusfuehrung value from liCurrMatAusf before
        ' SetMaterialAusfuehrung runs and looked up again afterwards, so it is matched by value
        ' rather than by position. An index outside the list leaves it Nothing.
        If cboMaterialAusfuehrung.SelectedIndex >= 0 AndAlso cboMaterialAusfuehrung.SelectedIndex < liCurrMatAusf.Count Then
            currentAusfuehrung = liCurrMatAusf(cboMaterialAusfuehrung.SelectedIndex)
        End If
        SetMaterialAusfuehrung(_Data.LocalDataElement, cboMaterial.SelectedIndex, 0)
        Dim ausfuehrungIndex As Integer = -1
        ' Example: a finish at position 2 before may sit at position 0 in the new list and is
        ' selected there; a finish the new list lacks falls back to entry 0, and an empty list
        ' leaves -1.
        If currentAusfuehrung IsNot Nothing Then ausfuehrungIndex = liCurrMatAusf.IndexOf(CType(currentAusfuehrung, enMaterialAusfuehrung))
        If ausfuehrungIndex < 0 AndAlso liCurrMatAusf.Count > 0 Then ausfuehrungIndex = 0
        cboMaterialAusfuehrung.SelectedIndex = ausfuehrungIndex

        Dim currentTube As String = ""
        If cboStabDurchmesser.SelectedItem IsNot Nothing Then currentTube = cboStabDurchmesser.SelectedItem.ToString
        ' Takes the finish index just set, so the finish must be chosen before the diameters are
        ' refilled.
        SetStabDurchmesser(_Data.LocalDataElement, cboMaterial.SelectedIndex, cboMaterialAusfuehrung.SelectedIndex)
        SetSelectedIndex(cboStabDurchmesser, currentTube)

        htRunTimeBcpValues(cboMaterial.Name) = cboMaterial.SelectedIndex
        InvalidateKonfiguration()
    End Sub

    Private Sub cboMaterialAusfuehrung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        htRunTimeBcpValues(cboMaterialAusfuehrung.Name) = cboMaterialAusfuehrung.SelectedIndex
        InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' The bolt circle of the plate depends on the diameter.
    ''' </summary>
    Private Sub cboStabDurchmesser_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        htRunTimeBcpValues(cboStabDurchmesser.Name) = cboStabDurchmesser.SelectedIndex
        ' The bolt circle info depends on the diameter, so it is refreshed after the new index is
        ' recorded.
        UpdateLochkreisInfo_KS()
        InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' With even part lengths each part follows the system length; with free ones the unlocked
    ''' parts share what the locked ones leave of it.
    ''' </summary>
    Private Sub numMS_SystemLaenge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cboMS_Teillaengen.SelectedIndex = 0 Then
            UpdateTeilLaengenVerteilung_Gleichmaessig_MS()
        Else
            ' -1 names no edited part, unlike numMS_TeilLaengen_Leave, which passes the part just
            ' left; the recomputed arrTeilLaengenValues are then shown by
            ' SetTeilLaengenControls_MS.
            UpdateTeilVerteilung_Frei(arrTeilLaengenValues, arrTeilLaengenSecurs, localTeillaengenAnzahl, GetValue(numMS_SystemLaenge), -1)
            SetTeilLaengenControls_MS()
        End If
        InvalidateKonfiguration()
    End Sub

    Private Sub cboMS_Gabel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' A circular plate or a cross coupler offers no or two couplers and its own diameters; the
    ''' couplers and part lengths follow from the new choice.
    ''' </summary>
    Private Sub cboMS_Kreuzverbindung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveEventHandlers()
        ' The coupler list depends on the connection; its first entry is chosen when it has any,
        ' and cboMS_Muffen_SelectedIndexChanged is called directly because handlers are detached,
        ' which resets the part count and the part lengths.
        SetMS_Muffen(cboMS_Kreuzverbindung.SelectedIndex)
        If cboMS_Muffen.Items.Count > 0 Then cboMS_Muffen.SelectedIndex = 0
        cboMS_Muffen_SelectedIndexChanged(cboMS_Muffen, e)

        Dim currentTube As String = ""
        If cboStabDurchmesser.SelectedItem IsNot Nothing Then currentTube = cboStabDurchmesser.SelectedItem.ToString
        cboStabDurchmesser.Items.Clear()
        ' Index 0 of the material list is steel, 1 duplex steel.
        If cboMS_Kreuzverbindung.SelectedIndex = 2 AndAlso cboMaterial.SelectedIndex = 0 Then
            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Kreuzmuffe)
        ElseIf cboMaterial.SelectedIndex = 0 Then
            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)
        Else
            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
        End If
        SetSelectedIndex(cboStabDurchmesser, currentTube)

        htRunTimeBcpValues(cboMS_Kreuzverbindung.Name) = cboMS_Kreuzverbindung.SelectedIndex
        ' The plate's bolt circle info depends on connection and diameter, so it is refreshed
        ' after the diameter is restored.
        UpdateLochkreisInfo_KS()
        InvalidateKonfiguration()
        AddEventHandlers()
    End Sub

    ''' <summary>
    ''' Sets the number of part lengths: without a cross connection one more than the couplers (none
    ''' without couplers), with a plate or cross coupler two, or four with its two couplers. Only
    ''' the coupler type boxes of existing couplers are enabled.
    ''' </summary>
    Private Sub cboMS_Muffen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim muffenAnzahl As Integer
        ' Math.Max treats a missing selection, -1, as no couplers. Example without cross
        ' connection: coupler index 2 gives two couplers and three parts, index 0 none and no part
        ' lengths. With a plate or cross coupler, index 1 gives two couplers and four parts, index
        ' 0 none and two parts.
        If cboMS_Kreuzverbindung.SelectedIndex <= 0 Then
            muffenAnzahl = Math.Max(cboMS_Muffen.SelectedIndex, 0)
            localTeillaengenAnzahl = If(muffenAnzahl > 0, muffenAnzahl + 1, 0)
        Else
            muffenAnzahl = 2 * Math.Max(cboMS_Muffen.SelectedIndex, 0)
            localTeillaengenAnzahl = If(muffenAnzahl > 0, 4, 2)
        End If
        ' A coupler type box is enabled for each coupler present, counting from the first.
        cboMS_Muffe1.Enabled = (muffenAnzahl >= 1)
        cboMS_Muffe2.Enabled = (muffenAnzahl >= 2)
        cboMS_Muffe3.Enabled = (muffenAnzahl >= 3)

        htRunTimeBcpValues(cboMS_Muffen.Name) = cboMS_Muffen.SelectedIndex
        ' chkMS_TeilLaengen_Click is called first so that fields and locks fit the new part count
        ' before the lengths are shared out again.
        chkMS_TeilLaengen_Click(sender, e)
        If cboMS_Teillaengen.SelectedIndex = 0 Then
            UpdateTeilLaengenVerteilung_Gleichmaessig_MS()
        Else
            UpdateTeilVerteilung_Frei(arrTeilLaengenValues, arrTeilLaengenSecurs, localTeillaengenAnzahl, GetValue(numMS_SystemLaenge), -1)
            SetTeilLaengenControls_MS()
        End If
        InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' The coupler types are kept per coupler slot (cboMS_Muffe1 to 3).
    ''' </summary>
    Private Sub cboMS_Muffentyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The slot is found by reference among the three boxes; a sender outside them, or no
        ' selection, changes no type. arrMuffentypen holds per slot the types in the order its box
        ' lists them.
        Dim slot As Integer = Array.IndexOf(New ComboBox() {cboMS_Muffe1, cboMS_Muffe2, cboMS_Muffe3}, sender)
        Dim cbo As ComboBox = CType(sender, ComboBox)
        If slot >= 0 AndAlso cbo.SelectedIndex >= 0 Then arrSelMuffentyp(slot) = arrMuffentypen(slot)(cbo.SelectedIndex)
        InvalidateKonfiguration()
    End Sub

    Private Sub chkMS_MuffenSegel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keyed by the sender's name, so one handler can serve several check boxes, each stored as
        ' a Boolean.
        htRunTimeBcpValues(CType(sender, CheckBox).Name) = CType(sender, CheckBox).Checked
        InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' Even part lengths are all set from the system length; free ones can be typed and locked.
    ''' </summary>
    Private Sub cboMS_Teillaengen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        htRunTimeBcpValues(cboMS_Teillaengen.Name) = cboMS_Teillaengen.SelectedIndex
        ' Field states are refreshed for the new distribution; switching to even recomputes every
        ' part, while switching to free keeps the current values.
        chkMS_TeilLaengen_Click(sender, e)
        If cboMS_Teillaengen.SelectedIndex = 0 Then UpdateTeilLaengenVerteilung_Gleichmaessig_MS()
        InvalidateKonfiguration()
    End Sub

    Private Sub numMS_TeilLaengen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Fields are identified by their position in arrTeilLaengenControls, the same position
        ' used in arrTeilLaengenValues, arrTeilLaengenSecurs and arrTeilLaengenHasFocus.
        Dim i As Integer = Array.IndexOf(arrTeilLaengenControls, sender)
        If i < 0 Then Exit Sub
        arrTeilLaengenValues(i) = GetValue(arrTeilLaengenControls(i))
        InvalidateKonfiguration()
    End Sub

    Private Sub numMS_TeilLaengen_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer = Array.IndexOf(arrTeilLaengenControls, sender)
        ' The flag is cleared again in numMS_TeilLaengen_Leave.
        If i >= 0 Then arrTeilLaengenHasFocus(i) = True
    End Sub

    ''' <summary>
    ''' After a free part length was typed, the other unlocked parts share the rest of the system
    ''' length.
    ''' </summary>
    Private Sub numMS_TeilLaengen_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer = Array.IndexOf(arrTeilLaengenControls, sender)
        If i < 0 Then Exit Sub
        arrTeilLaengenHasFocus(i) = False
        ' Only a free distribution shares out the rest; the index of the part just left is passed
        ' so that part is not among those sharing it.
        If cboMS_Teillaengen.SelectedIndex = 1 Then
            UpdateTeilVerteilung_Frei(arrTeilLaengenValues, arrTeilLaengenSecurs, localTeillaengenAnzahl, GetValue(numMS_SystemLaenge), i)
            SetTeilLaengenControls_MS()
        End If
    End Sub

    ''' <summary>
    ''' Brings the part length fields in line with the number of parts, the distribution and the
    ''' locks: only parts in use are enabled, locks only with a free distribution, and a part
    ''' cannot be typed while even or locked.
    ''' </summary>
    Private Sub chkMS_TeilLaengen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frei As Boolean = (cboMS_Teillaengen.SelectedIndex = 1)
        cboMS_Teillaengen.Enabled = (localTeillaengenAnzahl > 0)
        For i As Integer = 0 To arrTeilLaengenControls.GetLength(0) - 1
            ' Lock flags are read from the check boxes on every call, so arrTeilLaengenSecurs
            ' mirrors them; the loop runs over all fields, so each parallel array needs at least
            ' as many entries as arrTeilLaengenControls.
            arrTeilLaengenSecurs(i) = arrTeilLaengenChecks(i).Checked
            arrTeilLaengenControls(i).Enabled = (i < localTeillaengenAnzahl)
            ' Example: three parts with a free distribution and part 1 locked: fields and locks 0
            ' to 2 are enabled, field 1 is read-only and the rest are disabled; with an even
            ' distribution all fields are read-only and all locks disabled.
            arrTeilLaengenChecks(i).Enabled = (i < localTeillaengenAnzahl) And frei
            arrTeilLaengenControls(i).ReadOnly = Not frei Or arrTeilLaengenSecurs(i)
        Next
    End Sub

    Private Sub numKV_HoeheBreite_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' A plate or a cross coupler allows only certain angles between the diagonals: a height or
    ''' width giving another angle is refused and the last valid value put back.
    ''' </summary>
    Private Sub numKV_HoeheBreite_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim num As NumEdit = CType(sender, NumEdit)
        Dim isValid As Boolean = True
        ' Pipes, entry 0, have no angle limit, so any height and width passes.
        If cboKV_KreuzVerbindung.SelectedIndex = 1 Then isValid = IsKreisscheibeWinkelValid()
        If cboKV_KreuzVerbindung.SelectedIndex = 2 Then isValid = IsKreuzmuffeWinkelValid()
        If isValid Then
            ' The last accepted value is kept under the field's name; a refused value is replaced
            ' by it and e.Cancel is left unset, so focus can still move on.
            htRunTimeBcpValues(num.Name) = num.Value
        Else
            num.Value = htRunTimeBcpValues(num.Name)
        End If
    End Sub

    ''' <summary>
    ''' Enter takes the value as leaving the field would.
    ''' </summary>
    Private Sub numKV_HoeheBreite_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Me.Validate validates the active control, which raises numKV_HoeheBreite_Validating for
        ' the field being edited.
        If e.KeyCode = Keys.Enter Then Me.Validate()
    End Sub

    Private Sub numKS_LoecherAnzahl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The hole count sets how many angles share the 360°, so the angles are redistributed at
        ' once.
        UpdateTeilWinkelVerteilung_KS()
        InvalidateKonfiguration()
    End Sub

    Private Sub cboKS_WinkelVerteilung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        htRunTimeBcpValues(cboKS_WinkelVerteilung.Name) = cboKS_WinkelVerteilung.SelectedIndex
        UpdateTeilWinkelVerteilung_KS()
        InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' The preview marks the angle being typed.
    ''' </summary>
    Private Sub numKS_TeilWinkel_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer = Array.IndexOf(arrTeilWinkelControls, sender)
        If i < 0 Then Exit Sub
        arrTeilWinkelHasFocus(i) = True
        ' arrTeilWinkelHasFocus is set before the preview is invalidated, so the redraw can mark
        ' the active angle.
        RaiseEvent InvalidatePreview(enPreviewType.Konfig_Kreisscheibe)
    End Sub

    ''' <summary>
    ''' After a free angle was typed, the other unlocked angles share the rest of the 360°.
    ''' </summary>
    Private Sub numKS_TeilWinkel_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer = Array.IndexOf(arrTeilWinkelControls, sender)
        If i < 0 Then Exit Sub
        arrTeilWinkelHasFocus(i) = False
        If cboKS_WinkelVerteilung.SelectedIndex = 1 Then
            ' The full circle is the total and GetLoecherAnzahl_KS gives the number of angles.
            ' Example: four holes and 120° typed in the first leave 240° for the unlocked others.
            ' The preview is redrawn in either distribution, as the focus mark has gone.
            UpdateTeilVerteilung_Frei(arrTeilWinkelValues, arrTeilWinkelSecurs, GetLoecherAnzahl_KS(), 360, i)
            SetTeilWinkelControls_KS()
        End If
        RaiseEvent InvalidatePreview(enPreviewType.Konfig_Kreisscheibe)
    End Sub

    Private Sub numKS_TeilWinkel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer = Array.IndexOf(arrTeilWinkelControls, sender)
        If i < 0 Then Exit Sub
        ' Values are stored at the field's position in arrTeilWinkelControls, the index shared
        ' with the lock and focus arrays.
        arrTeilWinkelValues(i) = GetValue(arrTeilWinkelControls(i))
        InvalidateKonfiguration()
    End Sub

    ''' <summary>
    ''' A locked angle keeps its value when the others are shared out, and cannot be typed.
    ''' </summary>
    Private Sub chkKS_TeilWinkel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer = Array.IndexOf(arrTeilWinkelChecks, sender)
        If i < 0 Then Exit Sub
        ' Unlike the part lengths, the read-only state here follows the lock alone, whatever
        ' distribution is chosen.
        arrTeilWinkelSecurs(i) = arrTeilWinkelChecks(i).Checked
        arrTeilWinkelControls(i).ReadOnly = arrTeilWinkelSecurs(i)
    End Sub

    ''' <summary>
    ''' Offers the options of the chosen accessory group, the first one chosen.
    ''' </summary>
    Private Sub cboZubehorGruppe_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        With cboZubehorOption.Items
            .Clear()
            ' The group index is cast to enZubehorGruppe; groups without a case leave the option
            ' list empty and disabled, and SaveInputValuesToDataElement then stores option Keine
            ' for them.
            Select Case CType(cboZubehorGruppe.SelectedIndex, enZubehorGruppe)
                Case enZubehorGruppe.AnschlussSet, enZubehorGruppe.Gabelstueck
                    .AddRange(New String() {My.Resources.frmInput_Manuell_Linksgewinde, My.Resources.frmInput_Manuell_Rechtsgewinde})
                Case enZubehorGruppe.Kontermutter
                    .AddRange(New String() {My.Resources.frmInput_Manuell_Linksgewinde, My.Resources.frmInput_Manuell_Rechtsgewinde,
                                            My.Resources.frmInput_Manuell_Linksgewinde_Lang, My.Resources.frmInput_Manuell_Rechtsgewinde_Lang})
                Case enZubehorGruppe.MuffenSet, enZubehorGruppe.Muffe
                    .AddRange(New String() {My.Resources.frmInput_Manuell_OhneSegel, My.Resources.frmInput_Manuell_MitSegel,
                                            My.Resources.frmInput_Manuell_Vorspannmuffe})
                Case enZubehorGruppe.Dichtung
                    .AddRange(New String() {My.Resources.frmInput_Manuell_Flachdichtung, My.Resources.frmInput_Manuell_Runddichtung})
            End Select
            cboZubehorOption.Enabled = (.Count > 0)
            If .Count > 0 Then cboZubehorOption.SelectedIndex = 0
        End With
        ' Called directly with the group's sender so diameters and accessory info follow the new
        ' group even when the option index did not change.
        cboZubehorOption_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The diameters on offer follow the group and option, keeping the diameter where offered: the
    ''' edited input takes the accessory type and group, as radKonfigOption_Click takes the type.
    ''' </summary>
    Private Sub cboZubehorOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The accessory type and group are stored before SetStabDurchmesser reads the local data
        ' element, so the diameter list is the one of the accessory group.
        _Data.LocalDataElement.DetanConfig.ConfigType = enDetanConfigType.Gabelstueck
        _Data.LocalDataElement.DetanConfig.Zubehor.ZubehorGruppe = CType(cboZubehorGruppe.SelectedIndex, enZubehorGruppe)
        Dim currentTube As String = CStr(cboStabDurchmesser.SelectedItem)
        SetStabDurchmesser(_Data.LocalDataElement, cboMaterial.SelectedIndex, cboMaterialAusfuehrung.SelectedIndex)
        SetSelectedIndex(cboStabDurchmesser, currentTube)
        UpdateZubehorInfo()
        InvalidateKonfiguration()
    End Sub

#End Region

#Region " Properties"

    ''' <summary>
    ''' Angle between the diagonals of a height by width field: twice the arctangent of height over
    ''' width, turned from radians into degrees by 180/π. Example: equal height and width give 2 ×
    ''' 45° = 90°, within 40° to 140°; width 1000 and height 300 give about 33.4° and are refused. A
    ''' refusal is shown to the user before False is returned.
    ''' </summary>
    Private Function IsKreuzmuffeWinkelValid() As Boolean
        Dim thisSize As New SizeF(1.0F, 1.0F)
        thisSize.Width = CSng(numKV_Breite.Value)
        thisSize.Height = CSng(numKV_Hoehe.Value)
        Dim minAngel As Single = 40.0F
        Dim maxAngel As Single = 140.0F
        ' With zero width and positive height the Single quotient is infinite and the angle
        ' reaches 180°.
        Dim currAngel As Single = CSng(Math.Atan(thisSize.Height / thisSize.Width) * 57.29577951308232 * 2)
        If currAngel < minAngel Then
            Dim message As String = currAngel.ToString & " < " & minAngel.ToString
            MessageBox.Show(My.Resources.frmInput_Manuell_MsgBox_KV_Kreuzmuffe_ErrorMinWinkel & vbCrLf & message, "DETAN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf currAngel > maxAngel Then
            Dim message As String = currAngel.ToString & " > " & maxAngel.ToString
            MessageBox.Show(My.Resources.frmInput_Manuell_MsgBox_KV_Kreuzmuffe_ErrorMaxWinkel & vbCrLf & message, "DETAN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Uses the same angle as IsKreuzmuffeWinkelValid but tests it and its supplement to 180°
    ''' against 40°, which allows 40° to 140°. Example: 150° leaves 30° for the other angle and is
    ''' refused; the message reports the smaller of the two against 40.
    ''' </summary>
    Private Function IsKreisscheibeWinkelValid() As Boolean
        Dim thisSize As New SizeF(1.0F, 1.0F)
        thisSize.Width = CSng(numKV_Breite.Value)
        thisSize.Height = CSng(numKV_Hoehe.Value)
        Dim minAngel As Single = 40.0F
        Dim maxAngel As Single = 180.0F
        Dim currAngel As Single = CSng(Math.Atan(thisSize.Height / thisSize.Width) * 57.29577951308232 * 2)
        If currAngel < minAngel Or (maxAngel - currAngel) < minAngel Then
            Dim message As String
            If currAngel < (maxAngel - currAngel) Then
                message = currAngel.ToString & " < " & minAngel.ToString
            Else
                message = (maxAngel - currAngel).ToString & " < " & minAngel.ToString
            End If
            MessageBox.Show(My.Resources.frmInput_Manuell_MsgBox_ErrorMinAngle & vbCrLf & message, "DETAN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True
    End Function

#End Region

#Region " Public Methods"

    ''' <summary>
    ''' Copies every input of the form into dataElement: count and embossing, the current system
    ''' type, and all four sections whatever type is chosen, each section taking the same material,
    ''' finish and diameter.
    ''' </summary>
    Public Sub SaveInputValuesToDataElement(ByRef dataElement As cDataElement)

        ' With an empty material list the form is not filled yet and nothing is written.
        If cboMaterial.Items.Count = 0 Then
            Exit Sub
        End If

        With dataElement
            .Anzahl = CInt(numAnzahl.Value)
            .KdnPraegung = txtKdnPraegung.Text

            ' A movex configuration not marked valid is calculated first, so the copy below takes
            ' current entries.
            If _Calculation.IsMovexConfigValid = False Then
                _Calculation.Calculation()
            End If

            ' Unless dataElement equals _Calculation.PositionData, as it does from Btn_Cal_Click,
            ' the old movex lists are cleared and the calculation's lists added one by one; the
            ' list objects themselves are added, not copies of them.
            If dataElement.Equals(_Calculation.PositionData) = False Then
                .DetanConfig.MovexConfig.Clear()
                For Each liEntry As List(Of DictionaryEntry) In _Calculation.PositionData.DetanConfig.MovexConfig
                    .DetanConfig.MovexConfig.Add(liEntry)
                Next
            End If
            ' Same mapping from radio buttons to enDetanConfigType as radKonfigOption_Click; the
            ' last case is the accessory option.
            If radStab.Checked Then
                .DetanConfig.ConfigType = enDetanConfigType.MuffenStab
            ElseIf radKreuzverband.Checked Then
                .DetanConfig.ConfigType = enDetanConfigType.Kreuzverband
            ElseIf radKreisscheibe.Checked Then
                .DetanConfig.ConfigType = enDetanConfigType.Kreisscheibe
            Else
                .DetanConfig.ConfigType = enDetanConfigType.Gabelstueck
            End If

            With .DetanConfig.Einzelstabsystem
                ' Enum.Parse of the index text maps material index 0 to the enMaterial value 0 and
                ' so on, so the list order must match the enum. The finish index must lie inside
                ' liCurrMatAusf, and the selected diameter must convert to an integer.
                .Material = CType(System.Enum.Parse(GetType(enMaterial), CStr(cboMaterial.SelectedIndex)), enMaterial)
                .MatAusfuehrung = liCurrMatAusf(cboMaterialAusfuehrung.SelectedIndex)
                .StabDurchmesser = CInt(Me.cboStabDurchmesser.SelectedItem)

                .SysLaenge = CSng(numMS_SystemLaenge.Value)
                .GabelKonfig = CType(System.Enum.Parse(GetType(enGabelConfig), CStr(cboMS_Gabel.SelectedIndex)), enGabelConfig)
                ' Thread types, length modes and lengths come from frmStabGewinde, the left side
                ' stored as 1 and the right as 2.
                .Gewindetyp_1 = frmStabGewinde.GewTyp_Links
                .Gewindetyp_2 = frmStabGewinde.GewTyp_Rechts
                .GewindelaengeModus_1 = frmStabGewinde.GewLaengeModus_Links
                .GewindelaengeModus_2 = frmStabGewinde.GewLaengeModus_Rechts
                .Gewindelaenge_1 = frmStabGewinde.GewLaenge_Links
                .Gewindelaenge_2 = frmStabGewinde.GewLaenge_Rechts
                .MitKreisscheibe = False
                .MitKreuzmuffe = False
                ' Without cross connection the coupler index is the count; with a plate, entry 1,
                ' or a cross coupler, entry 2, any count other than none becomes two couplers,
                ' matching cboMS_Muffen_SelectedIndexChanged.
                Select Case cboMS_Kreuzverbindung.SelectedIndex
                    Case 0 '-> Keine
                        .MuffenAnzahl = cboMS_Muffen.SelectedIndex
                    Case 1, 2
                        If cboMS_Kreuzverbindung.SelectedIndex = 1 Then .MitKreisscheibe = True
                        If cboMS_Kreuzverbindung.SelectedIndex = 2 Then .MitKreuzmuffe = True

                        If cboMS_Muffen.SelectedIndex = 0 Then
                            .MuffenAnzahl = cboMS_Muffen.SelectedIndex
                        Else
                            .MuffenAnzahl = 2
                        End If
                End Select

                ' Coupler types are the box indexes cast to enMuffentyp; a disabled box still
                ' contributes its index.
                .arrMuffentyp(0) = CType(cboMS_Muffe1.SelectedIndex, enMuffentyp)
                .arrMuffentyp(1) = CType(cboMS_Muffe2.SelectedIndex, enMuffentyp)
                .arrMuffentyp(2) = CType(cboMS_Muffe3.SelectedIndex, enMuffentyp)
                .TeilLaengenVerteilung = CType(System.Enum.Parse(GetType(enVerteilungsTyp), CStr(cboMS_Teillaengen.SelectedIndex)), enVerteilungsTyp)
                ' Copies as many entries as the element's arrays hold, parts beyond
                ' localTeillaengenAnzahl included; arrTeilLaengenValues and arrTeilLaengenSecurs
                ' must be at least that long.
                For idx As Integer = 0 To .arrTeillaengen.GetLength(0) - 1
                    .arrTeillaengen(idx) = arrTeilLaengenValues(idx)
                Next
                For idx As Integer = 0 To .arrTeillaengen.GetLength(0) - 1
                    .arrTeillaengenSperre(idx) = arrTeilLaengenSecurs(idx)
                Next
                .TeillaengenAnzahl = localTeillaengenAnzahl
            End With
            With .DetanConfig.Kreuzverband
                .Material = CType(System.Enum.Parse(GetType(enMaterial), CStr(cboMaterial.SelectedIndex)), enMaterial)
                .MatAusfuehrung = liCurrMatAusf(cboMaterialAusfuehrung.SelectedIndex)
                .StabDurchmesser = CInt(Me.cboStabDurchmesser.SelectedItem)

                .Hoehe = CSng(Me.numKV_Hoehe.Value)
                .Breite = CSng(Me.numKV_Breite.Value)

                .KreuzVerbindung = CType(Me.cboKV_KreuzVerbindung.SelectedIndex, enKreuzVerbindung)
                ' The count is the raw index: with pipes 0, 1 or 2 couplers, with plate or cross
                ' coupler 0 for no and 1 for yes. A coupler type index other than 0 or 1 leaves
                ' Muffentyp unchanged.
                .MuffenAnzahl = Me.cboKV_Muffen.SelectedIndex
                If cboKV_Muffentyp.SelectedIndex = 0 Then .Muffentyp = enMuffentyp.Standardmuffe
                If cboKV_Muffentyp.SelectedIndex = 1 Then .Muffentyp = enMuffentyp.Vorspannmuffe
            End With
            With .DetanConfig.Kreisscheibe
                .Material = CType(System.Enum.Parse(GetType(enMaterial), CStr(cboMaterial.SelectedIndex)), enMaterial)
                .MatAusfuehrung = liCurrMatAusf(cboMaterialAusfuehrung.SelectedIndex)
                .StabDurchmesser = CInt(cboStabDurchmesser.SelectedItem)

                .LoecherAnzahl = CInt(numKS_LoecherAnzahl.Value)
                .WinkelVerteilung = CType(System.Enum.Parse(GetType(enVerteilungsTyp), CStr(cboKS_WinkelVerteilung.SelectedIndex)), enVerteilungsTyp)
                ' As with the part lengths, the form's angle and lock arrays must be at least as
                ' long as the element's arrWinkel.
                For idx As Integer = 0 To .arrWinkel.GetLength(0) - 1
                    .arrWinkel(idx) = arrTeilWinkelValues(idx)
                Next
                For idx As Integer = 0 To .arrWinkel.GetLength(0) - 1
                    .arrWinkelSperre(idx) = arrTeilWinkelSecurs(idx)
                Next
            End With

            With .DetanConfig.Zubehor
                .Material = CType(System.Enum.Parse(GetType(enMaterial), CStr(cboMaterial.SelectedIndex)), enMaterial)
                .MatAusfuehrung = liCurrMatAusf(cboMaterialAusfuehrung.SelectedIndex)
                .StabDurchmesser = CInt(cboStabDurchmesser.SelectedItem)
                .ZubehorGruppe = CType(System.Enum.Parse(GetType(enZubehorGruppe), CStr(cboZubehorGruppe.SelectedIndex)), enZubehorGruppe)
                ' The accessory part is found by name, group and option joined by an underscore:
                ' Kontermutter with option 2 parses Kontermutter_Linksgewinde_Lang, so
                ' enZubehorteil needs a member of each such name. An option index without a case
                ' keeps the option stored before.
                If cboZubehorOption.Items.Count > 0 AndAlso cboZubehorOption.SelectedIndex <> -1 Then
                    Select Case .ZubehorGruppe
                        Case enZubehorGruppe.AnschlussSet, enZubehorGruppe.Gabelstueck
                            Select Case cboZubehorOption.SelectedIndex
                                Case 0
                                    .ZubehorOption = enZubehorOption.Linksgewinde
                                Case 1
                                    .ZubehorOption = enZubehorOption.Rechtsgewinde
                            End Select
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString & "_" & .ZubehorOption.ToString)), enZubehorteil)
                        Case enZubehorGruppe.Kontermutter
                            Select Case cboZubehorOption.SelectedIndex
                                Case 0
                                    .ZubehorOption = enZubehorOption.Linksgewinde
                                Case 1
                                    .ZubehorOption = enZubehorOption.Rechtsgewinde
                                Case 2
                                    .ZubehorOption = enZubehorOption.Linksgewinde_Lang
                                Case 3
                                    .ZubehorOption = enZubehorOption.Rechtsgewinde_Lang
                            End Select
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString & "_" & .ZubehorOption.ToString)), enZubehorteil)
                        Case enZubehorGruppe.MuffenSet, enZubehorGruppe.Muffe
                            Select Case cboZubehorOption.SelectedIndex
                                Case 0
                                    .ZubehorOption = enZubehorOption.OhneSegel
                                Case 1
                                    .ZubehorOption = enZubehorOption.MitSegel
                                Case 2
                                    .ZubehorOption = enZubehorOption.Vorspannmuffe
                            End Select
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString & "_" & .ZubehorOption.ToString)), enZubehorteil)
                        Case enZubehorGruppe.Dichtung
                            Select Case cboZubehorOption.SelectedIndex
                                Case 0
                                    .ZubehorOption = enZubehorOption.Flachdichtung
                                Case 1
                                    .ZubehorOption = enZubehorOption.Runddichtung
                            End Select
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString & "_" & .ZubehorOption.ToString)), enZubehorteil)
                        Case Else
                            .ZubehorOption = enZubehorOption.Keine
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString)), enZubehorteil)
                    End Select
                Else
                    ' Without an option list or selection the group's first offered option is
                    ' stored, the entry cboZubehorGruppe_SelectedIndexChanged selects; groups
                    ' without options store Keine and a part named after the group alone.
                    Select Case .ZubehorGruppe
                        Case enZubehorGruppe.AnschlussSet, enZubehorGruppe.Gabelstueck, enZubehorGruppe.Kontermutter
                            .ZubehorOption = enZubehorOption.Linksgewinde
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString & "_" & .ZubehorOption.ToString)), enZubehorteil)
                        Case enZubehorGruppe.MuffenSet, enZubehorGruppe.Muffe
                            .ZubehorOption = enZubehorOption.OhneSegel
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString & "_" & .ZubehorOption.ToString)), enZubehorteil)
                        Case enZubehorGruppe.Dichtung
                            .ZubehorOption = enZubehorOption.Flachdichtung
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString & "_" & .ZubehorOption.ToString)), enZubehorteil)
                        Case Else
                            .ZubehorOption = enZubehorOption.Keine
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString)), enZubehorteil)
                    End Select
                End If
            End With
        End With

    End Sub


#End Region

End Class
