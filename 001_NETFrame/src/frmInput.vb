' Keeps a design form's controls, the shared data list's elements and a cCalculation_Bemessung in
' step. Display hands over the data list and the calculation object. It has to run before the
' form's first Load, because Load writes localized strings into the data list. Picking the Nz or
' Nd case, Vollstab or Rohr, a material or a Gabel size rebuilds the dependent combo lists in a
' fixed order, and Set_Stahl then refills the strength boxes. A calculation copies every input
' into the calculation object and sets ValidResults; any later edit clears it again and raises
' InvalidateResults. When the data list's index changes, the new element is loaded, calculated and
' written back into its local, current and begin-edit copies.
Imports System.Drawing.Drawing2D
Imports SellaVia.Windows

Partial Public Class frmInput
    Inherits frmBasis

    ''' <summary>
    ''' Sixteen slots for localized status texts. SetFormsStrings fills indices 0 to 8, and the
    ''' status-bar handlers read indices 0, 1, 5 and 6, so moving a resource assignment changes
    ''' which message a control shows.
    ''' </summary>
    Dim arrAppStrings(15) As String ' Anzahl der Strings!

    ''' <summary>
    ''' Data list handed in by Display. Its IndexChanged and SaveValuesResult events drive the
    ''' loading and saving of elements, so it must be assigned before those events can fire.
    ''' </summary>
    Dim WithEvents _Data As cDataList
    ''' <summary>
    ''' Calculation object handed in by Display. CalculateInputValues fills its inputs, and its
    ''' three events make the form reselect a combo entry or recalculate.
    ''' </summary>
    Dim WithEvents _Calculation As cCalculation_Bemessung

    ''' <summary>
    ''' Position name as it stood when the name box got focus. Escape and a refused name put it
    ''' back, and Leave compares against it to decide whether the name changed.
    ''' </summary>
    Private strPosNameBackup As String

    ''' <summary>
    ''' Gate for txtPositionName_TextChanged. Typed text flows into the elements' position names
    ''' only while this is True, so setting the name box from code outside a rename session leaves
    ''' the data alone.
    ''' </summary>
    Private _bRenameMode As Boolean = False
    ''' <summary>
    ''' Set True by btnCalculation_Click and False by every handler that reports an input change. It
    ''' therefore tells callers whether the shown results still belong to the shown inputs.
    ''' </summary>
    Private bValidResults As Boolean = False

    Event PositionStringChanged()
    Event statusbarmessage(ByVal text As String)
    Event InvalidatePreview(ByVal PreviewType As enPreviewType)
    Event InvalidateResults()

    Event AdoptPosition()

    Event UpdateResultsTitle()

    Dim myUtilities As New cUtilities

    ''' <summary>
    ''' Rohr list for material index 0, with 18 entries. Entry 0 "auto" means no preselection, and
    ''' the last entry " D / t " marks special mode. For every entry in between, the text before "/"
    ''' is the diameter, so "88,9 / 3,2" gives "88,9".
    ''' </summary>
    Friend Shared arrRohrAbmessungen_Stahl() As String = {"auto", "42,4 / 2,6", "54,0 / 2,6", "60,3 / 2,9", "76,1 / 2,9",
                                                "88,9 / 3,2", "114,3 / 3,6", "139,7 / 4,0",
                                                "168,3 / 4,5", "219,1 / 5,0", "273,0 / 6,3",
                                                "323,9 / 7,1", "355,6 / 7,1", "406,4 / 7,1",
                                                "457,0 / 7,1", "508,0 / 7,1", "610,0 / 7,1", " D / t "}

    ''' <summary>
    ''' Rohr list for material index 1, using the same first and last conventions. With only 11
    ''' entries, a stored index above 10 from the other list cannot be kept and falls back to 0 in
    ''' Set_RohrComboBox.
    ''' </summary>
    Friend Shared arrRohrAbmessungen_Edelstahl() As String = {"auto", "42,4 / 2,6", "54,0 / 2,6", "60,3 / 2,9",
                                                "76,1 / 2,9", "88,9 / 3,2", "114,3 / 3,6", "139,7 / 4,0",
                                                "168,3 / 4,5", "219,1 / 5,0", " D / t "}

    ''' <summary>
    ''' Gabel sizes offered for material 0 in the Nz case. Entry 0 "auto" means no preselection.
    ''' Set_Stahl converts these texts to integers to pick the strength band.
    ''' </summary>
    Dim arrGabel_Stahl_S460N_ETA() As String = {"auto", "10", "12", "16", "20", "24", "27", "30", "36", "42", "48", "52", "56", "60", "76"}
    ''' <summary>
    ''' Gabel sizes for material 0 in the Nd case; the values are the same as in the list above.
    ''' </summary>
    Dim arrGabel_Stahl() As String = {"auto", "10", "12", "16", "20", "24", "27", "30", "36", "42", "48", "52", "56", "60", "76"}

    ''' <summary>
    ''' Gabel sizes for material 1. Index 0 is "auto" as in the other lists, and the smallest fixed
    ''' size is "8".
    ''' </summary>
    Dim arrGabel_Duplexstahl() As String = {"auto", "8", "10", "12", "16", "20", "24", "30", "36", "42"}

    ''' <summary>
    ''' Material/norm entries for the Nz case. The position of an entry is the material index that
    ''' Set_Stahl, Set_GabelComboBox, Set_RohrComboBox and the Ausfuehrung lists switch on, so the
    ''' order must not change.
    ''' </summary>
    Dim arrMatNorm_ZUG_Stab() As String = {"DETAN-S / ETA-05/0207", "DETAN-D / ETA-23/0276"}
    ''' <summary>
    ''' Nd case with Rohr; the same positional rule applies, with index 0 handled as material 0 and
    ''' index 1 as material 1.
    ''' </summary>
    Dim arrMatNorm_DRUCK_Rohr() As String = {"S355 / EC3", "1.4404 / EC3"}
    ''' <summary>
    ''' Nd case with Vollstab; Set_MatNormComboBox chooses between this list and the Rohr list by
    ''' bar type.
    ''' </summary>
    Dim arrMatNorm_DRUCK_Stab() As String = {"S460N / EC3", "1.4462 / EC3"}

    Dim arrStab() As String = {"Vollstab", "Rohr"}

    ''' <summary>
    ''' Text for the last calculation-norm entry. SetFormsStrings replaces it with the localized
    ''' resource, and it does so before Load builds the norm list.
    ''' </summary>
    Dim sUserInput As String = "User input"

    ''' <summary>
    ''' Holds, per control name, the value a control had when it received focus. Leave or
    ''' SelectedIndexChanged compare against it to tell a real change from a mere visit.
    ''' </summary>
    Dim htRunTimeBcpValues As New Hashtable

    ''' <summary>
    ''' Layout variant of the two action buttons. The initializer sets only the field, so the
    ''' designer layout stays until the property is assigned.
    ''' </summary>
    Dim iAdoptVariante As Integer = 1

    ''' <summary>
    ''' Writing this from outside opens or closes a rename session without the backup that
    ''' txtPositionName_Enter takes.
    ''' </summary>
    Public Property bRenameMode() As Boolean
        Get
            Return _bRenameMode
        End Get
        Set(ByVal Value As Boolean)
            _bRenameMode = Value
        End Set
    End Property

    Public Property ValidResults() As Boolean
        Get
            Return bValidResults
        End Get
        Set(ByVal value As Boolean)
            bValidResults = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a variant repositions the buttons. Variant 1 puts adopt and calculate side by side
    ''' at 132 px each. Variant 2 hides adopt and widens calculate to 208 px. Variant 3 shrinks
    ''' adopt to a 40 px "&lt;&lt;" button left of a 224 px calculate button. Any other value is
    ''' stored without touching the layout.
    ''' </summary>
    Public Property AdoptVariante As Integer
        Get
            Return iAdoptVariante
        End Get
        Set(ByVal value As Integer)
            iAdoptVariante = value
            Select Case iAdoptVariante
                Case 1
                    btnAdoptPosition.Visible = True
                    btnAdoptPosition.Location = New Point(156, 24)
                    btnAdoptPosition.Size = New Size(132, 25)
                    btnCalculation.Location = New Point(16, 24)
                    btnCalculation.Size = New Size(132, 25)

                Case 2
                    btnAdoptPosition.Visible = False
                    btnCalculation.Location = New Point(49, 24)
                    btnCalculation.Size = New Size(208, 25)

                Case 3
                    btnAdoptPosition.Visible = True
                    btnAdoptPosition.Location = New Point(16, 24)
                    btnAdoptPosition.Size = New Size(40, 25)
                    btnAdoptPosition.Text = "<<"
                    btnCalculation.Location = New Point(64, 24)
                    btnCalculation.Size = New Size(224, 25)

            End Select

        End Set
    End Property

    ''' <summary>
    ''' PerformClick sends the calculation's request through btnCalculation_Click, so ValidResults
    ''' is set just as for a user click.
    ''' </summary>
    Private Sub NewCalculationbasedOnInputValuesRequired_EventHandler() Handles _Calculation.NewCalculationBasedOnInputValuesRequired
        btnCalculation.PerformClick()
    End Sub

    ''' <summary>
    ''' The calculation rejected the preselected Rohr and proposes a diameter. Entries from index 1
    ''' are cut before "/", dots are turned into commas, the text is trimmed and compared exactly.
    ''' On the first match, both the combo and the calculation get that index. Example: calcValue
    ''' "114,3" matches "114,3 / 3,6" at index 6. With no match nothing changes.
    ''' </summary>
    Private Sub RohrVorwahlNichtGueltig_EventHandler(ByVal calcValue As String) Handles _Calculation.RohrVorwahlNichtGueltig
        Dim rohrIndex As Integer
        Dim rohrDurchm As String = ""

        ' Starting at 1 skips "auto", which has no "/". For that entry IndexOf would return -1 and
        ' Substring would throw.
        For rohrIndex = 1 To cboRohr.Items.Count - 1
            rohrDurchm = cboRohr.Items.Item(rohrIndex).ToString.Trim
            rohrDurchm = rohrDurchm.Substring(0, rohrDurchm.IndexOf("/")).Replace(".", ",").Trim
            If rohrDurchm.Equals(calcValue) Then
                cboRohr.SelectedIndex = rohrIndex
                _Calculation.RohrIndex = rohrIndex
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same scheme for the Gabel list, but whole trimmed entries are compared, so calcValue "24"
    ''' selects "24". "auto" is never a candidate, and an unknown value keeps the current selection.
    ''' </summary>
    Private Sub GabelVorwahlNichtGueltig_EventHandler(ByVal calcValue As String) Handles _Calculation.GabelVorwahlNichtGueltig
        Dim GabelIndex As Integer
        Dim GabelDurchm As String = ""
        For GabelIndex = 1 To cboGabel.Items.Count - 1
            GabelDurchm = cboGabel.Items.Item(GabelIndex).ToString.Trim
            If GabelDurchm.Equals(calcValue) Then
                cboGabel.SelectedIndex = GabelIndex
                _Calculation.GabelIndex = GabelIndex
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores both shared objects and shows the form. The first Show triggers Load, whose
    ''' SetFormsStrings writes into _Data, so the data list must already be set at that point.
    ''' </summary>
    Public Sub Display(ByRef Data As cDataList, ByRef Calculation As cCalculation_Bemessung)
        _Data = Data
        _Calculation = Calculation

        Me.Show()
    End Sub

    ''' <summary>
    ''' Fills arrAppStrings and the data list's string table from resources, then blanks the force
    ''' labels and the radio texts. The force labels get their text from lblZugkraft_Paint instead
    ''' of their own Text.
    ''' </summary>
    Private Sub SetFormsStrings()

        arrAppStrings(0) = My.Resources.frmInput_sbMessage113   '"Druckstäbe müssen geometrisch und strukturell vorgekrümmt sein."
        arrAppStrings(1) = My.Resources.frmInput_sbMessage114   '"Zugstäbe müssen geometrisch und strukturell vorgekrümmt sein."
        arrAppStrings(2) = My.Resources.frmInput_cboRohr_Str108 '"Rohrdurchmesser nur in Verbindung mit Rohr als Druckglied definierbar."
        arrAppStrings(3) = My.Resources.frmInput_cboRohr_Str109
        arrAppStrings(4) = My.Resources.frmInput_cboRohr_Str110
        arrAppStrings(5) = My.Resources.frmInput_sbMessage111   '" "
        arrAppStrings(6) = My.Resources.frmInput_sbMessage112   '"Bitte geben Sie den Normalkraftwert als Druckkraft ein."
        arrAppStrings(7) = My.Resources.frmInput_InputValueChanged 'The input values have been changed.	
        arrAppStrings(8) = My.Resources.frmInput_NameAlreadyExists 'The name entered already exists.	

        lblZugkraft.Text = String.Empty
        lblDruckkraft.Text = String.Empty
        radZugstab.Text = String.Empty
        radDruckstab.Text = String.Empty

        _Data.htClassStrings.Item("InputValueChanged") = My.Resources.frmInput_InputValueChanged

        _Data.htClassStrings.Item("FileToOpenFromLaterVersion_line1") = My.Resources.frmInput_FileToOpenFromLaterVersionLine1
        'Die zu öffnende Datei wurde aus einer neueren Programmversion gespeichert
        _Data.htClassStrings.Item("FileToOpenFromLaterVersion_line2") = My.Resources.frmInput_FileToOpenFromLaterVersionLine2
        'Dateienkompatibilität nur gewährleistet für ältere Dateien, um Datenverlust zu vermeiden.

        sUserInput = My.Resources.frmInput_UserInput

        myUtilities.CheckLabels(panBemessung)
    End Sub

    ''' <summary>
    ''' Position name is always copied unless there is no current element or the list is locked. All
    ''' other values are copied only when NumEdit.Changed reports an edit, and then the list is also
    ''' marked changed.
    ''' </summary>
    Sub SaveInputValuesToCurrElement()
        If Not _Data.CurrElement Is Nothing And Not _Data.Locked Then

            _Data.CurrElement.Position = txtPositionName.Text

            If NumEdit.Changed Then
                SaveInputValuesToDataElement(_Data.CurrElement)

                ' The NumEdit.Changed flag is not reset here, so a second call copies the values
                ' again.
                _Data.Changed = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Variant of the save that takes Anzahl and KdnPraegung from the local data element rather
    ''' than from the controls, and leaves Bemerkung untouched. The other fields follow
    ''' SaveInputValuesToDataElement.
    ''' </summary>
    Sub SaveInputValues_bcp()
        If Not _Data.CurrElement Is Nothing And Not _Data.Locked Then
            With _Data.CurrElement

                _Data.CurrElement.Position = txtPositionName.Text

                If NumEdit.Changed Then

                    .Anzahl = _Data.LocalDataElement.Anzahl
                    .KdnPraegung = _Data.LocalDataElement.KdnPraegung

                    .Nz = numNz_Zugkraft.Value
                    .Nd = numNd_Druckkraft.Value
                    .Sl = numSysLaenge.Value

                    .gamma_f = gf_NumEdit.Value
                    .gamma_m = gm_NumEdit.Value
                    .fyk = fyk_NumEdit.Value
                    .fuk = fuk_NumEdit.Value
                    .EMod = EMod_NumEdit.Value

                    .Gabel = cboGabel.SelectedIndex
                    .Stab = cboStabTyp.SelectedIndex

                    ' Selecting the last Rohr entry (" D / t ") is what marks special mode. Every
                    ' other index, including 0 "auto", counts as standard.
                    If cboRohr.SelectedIndex = cboRohr.Items.Count - 1 Then
                        .RohrModus = enRohrModus.sonder
                    Else
                        .RohrModus = enRohrModus.standard
                    End If

                    .Rohr = cboRohr.SelectedIndex
                    .Mat = cboMaterialNorm.SelectedIndex

                    .D_extra = _Calculation.D_extra
                    .t_extra = _Calculation.t_extra

                    ' Enum.Parse accepts the index as a numeric string, so the stored norm equals
                    ' the combo position. This relies on Load having filled the combo in enum
                    ' order.
                    .CalculationNorm = CInt(System.Enum.Parse(GetType(enCalculationNorm), ImgCboBerechnVorschrift.SelectedIndex))
                    ' Only with UserInput are the three factor boxes stored as user factors. For
                    ' any other norm, the element's user factors keep their earlier values.
                    If .CalculationNorm = enCalculationNorm.UserInput Then
                        .gamma_M0_UserInput = Convert.ToDouble(numUpDownGammaM0.Value)
                        .gamma_M1_UserInput = Convert.ToDouble(numUpDownGammaM1.Value)
                        .gamma_M2_UserInput = Convert.ToDouble(numUpDownGammaM2.Value)
                        .CalculationNorm = enCalculationNorm.UserInput
                    End If


                    ' Ausfuehrung is stored as the combo index for material 0 and as index + 2 for
                    ' material 1, so both share one enumeration without overlap. Example: index 1
                    ' on material 1 is stored as 3.
                    If .Mat = 0 Then ' Zug oder Druck, S460N
                        .MatAusfuehrung = CInt(System.Enum.Parse(GetType(enMaterialAusfuehrung), cboMatAusfuehrung.SelectedIndex))
                    ElseIf .Mat = 1 Then ' Druck, nichtrostend
                        .MatAusfuehrung = CInt(System.Enum.Parse(GetType(enMaterialAusfuehrung), cboMatAusfuehrung.SelectedIndex + 2))
                    End If

                    ' The element's list is emptied first and then refilled entry by entry from
                    ' the calculation, so no stale entries remain.
                    .MovexConfig.Clear()

                    For Each entry As List(Of DictionaryEntry) In _Calculation.MovexConfig
                        .MovexConfig.Add(entry)
                    Next

                    _Data.Changed = True

                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Loads whatever the data list currently holds. For Nothing, the only effect is the preview
    ''' event.
    ''' </summary>
    Sub RestoreInputValuesFromCurrElement()
        RestoreInputValuesFromDataElement(_Data.CurrElement)
    End Sub

    ''' <summary>
    ''' Loads the current element exactly like RestoreInputValuesFromDataElement, except for
    ''' material 1's Ausfuehrung, where it subtracts the 2 that the saves add.
    ''' </summary>
    Sub RestoreInputValues_bcp()
        If _Data.CurrElement IsNot Nothing Then

            With _Data.CurrElement
                ' The special Rohr dimensions go to the calculation first, so the next calculation
                ' and the next save both carry them.
                _Calculation.D_extra = .D_extra
                _Calculation.t_extra = .t_extra

                ' An element with neither force at or above 0.001 is treated as new and filled
                ' with defaults. These are one piece, Nd 10, length 1000, bar type 1, material 0
                ' and norm Germany. The defaults are written into the element itself, not only
                ' into the controls.
                If (.Nz < 0.001) And (.Nd < 0.001) Then
                    .Anzahl = 1
                    .Nz = 0
                    .Nd = 10
                    .Sl = 1000
                    .gamma_f = 1
                    .gamma_m = 1.1
                    .fyk = 360
                    .fuk = 500
                    .EMod = 210000
                    .Gabel = 0
                    .Stab = 1
                    .RohrModus = enRohrModus.standard
                    .Rohr = 0
                    .Mat = 0
                    .MatAusfuehrung = enMaterialAusfuehrung.walzblank
                    .CalculationNorm = enCalculationNorm.Germany
                End If

                txtPositionName.Text = .Position
                numAnzahl.Value = .Anzahl
                txtKdnPraegung.Text = .KdnPraegung
                txtBemerkung.Text = .Bemerkung
                numNz_Zugkraft.Value = .Nz
                numNd_Druckkraft.Value = .Nd
                numSysLaenge.Value = .Sl
                gf_NumEdit.Value = .gamma_f
                gm_NumEdit.Value = .gamma_m
                fyk_NumEdit.Value = .fyk
                fuk_NumEdit.Value = .fuk
                EMod_NumEdit.Value = .EMod

                ImgCboBerechnVorschrift.SelectedIndex = .CalculationNorm
                numUpDownGammaM0.Value = .gamma_M0
                numUpDownGammaM1.Value = .gamma_M1
                numUpDownGammaM2.Value = .gamma_M2

                ' A positive Nz decides the case: Nd and the bar type are zeroed in the element.
                ' Otherwise Nz is zeroed, so a negative Nz is dropped. Setting Checked from code
                ' does not raise the radio buttons' Click handlers.
                If .Nz > 0 Then
                    .Nd = 0
                    numNz_Zugkraft.Enabled = True
                    numNd_Druckkraft.Enabled = False
                    radZugstab.Checked = True
                    .Stab = 0
                Else
                    .Nz = 0
                    numNz_Zugkraft.Enabled = False
                    numNd_Druckkraft.Enabled = True
                    radDruckstab.Checked = True
                End If

                Dim bZUG As Boolean = False
                If .Nz > 0 Then bZUG = True

                Dim bStab As Boolean = False
                If .Stab = 0 Then bStab = True

                panBerechnVorschrift.Visible = True

                ' Lists are rebuilt in dependency order: material/norm from the force case and bar
                ' type, then bar type, then Rohr and Gabel from the material, then Ausfuehrung.
                ' Set_Stahl runs last and overwrites the fyk, fuk and EMod just loaded (and
                ' gamma_m for material 0) with the values for the chosen material and Gabel.
                Set_MatNormComboBox(bZUG, bStab, .Mat, True)
                Set_StabComboBox(bZUG, .Stab)

                Set_RohrComboBox(bStab, .RohrModus, .Rohr, .Mat)
                Set_GabelComboBox(.Mat, bZUG, .Gabel)

                Set_MatAusfuehrungComboBox(.Mat, bStab)

                ' Steel stores the combo index; stainless stores the combo index plus 2.
                Select Case .Mat
                    Case 0 ' S460N
                        cboMatAusfuehrung.SelectedIndex = .MatAusfuehrung
                    Case 1 ' 1.4404
                        cboMatAusfuehrung.SelectedIndex = .MatAusfuehrung - 2
                End Select

                Set_Stahl()
            End With
        End If

        ' The preview is only told to refresh while the form is visible, so loading into a hidden
        ' form raises no event.
        If Me.Visible Then RaiseEvent InvalidatePreview(enPreviewType.Bemessung_StabRohr)

    End Sub

    ''' <summary>
    ''' Loader used on each index change; it follows the same default and force-case rules as
    ''' RestoreInputValues_bcp.
    ''' </summary>
    Sub RestoreInputValuesFromDataElement(ByVal localDataElement As cDataElement)
        If localDataElement IsNot Nothing Then

            With localDataElement
                _Calculation.D_extra = .D_extra
                _Calculation.t_extra = .t_extra

                If (.Nz < 0.001) And (.Nd < 0.001) Then
                    .Anzahl = 1
                    .Nz = 0
                    .Nd = 10
                    .Sl = 1000
                    .gamma_f = 1
                    .gamma_m = 1.1
                    .fyk = 360
                    .fuk = 500
                    .EMod = 210000
                    .Gabel = 0
                    .Stab = 1
                    .RohrModus = enRohrModus.standard
                    .Rohr = 0
                    .Mat = 0
                    .MatAusfuehrung = enMaterialAusfuehrung.walzblank
                    .CalculationNorm = enCalculationNorm.Germany
                End If

                ' Unless a rename session is open, setting the name box here does not write back
                ' into the data through txtPositionName_TextChanged.
                txtPositionName.Text = .Position
                numAnzahl.Value = .Anzahl
                txtKdnPraegung.Text = .KdnPraegung
                txtBemerkung.Text = .Bemerkung
                numNz_Zugkraft.Value = .Nz
                numNd_Druckkraft.Value = .Nd
                numSysLaenge.Value = .Sl
                gf_NumEdit.Value = .gamma_f
                gm_NumEdit.Value = .gamma_m
                fyk_NumEdit.Value = .fyk
                fuk_NumEdit.Value = .fuk
                EMod_NumEdit.Value = .EMod

                ImgCboBerechnVorschrift.SelectedIndex = .CalculationNorm
                numUpDownGammaM0.Value = .gamma_M0
                numUpDownGammaM1.Value = .gamma_M1
                numUpDownGammaM2.Value = .gamma_M2

                If .Nz > 0 Then
                    .Nd = 0
                    numNz_Zugkraft.Enabled = True
                    numNd_Druckkraft.Enabled = False
                    radZugstab.Checked = True
                    .Stab = 0
                Else
                    .Nz = 0
                    numNz_Zugkraft.Enabled = False
                    numNd_Druckkraft.Enabled = True
                    radDruckstab.Checked = True
                End If

                Dim bZUG As Boolean = False
                If .Nz > 0 Then bZUG = True

                Dim bStab As Boolean = False
                If .Stab = 0 Then bStab = True

                panBerechnVorschrift.Visible = True

                Set_MatNormComboBox(bZUG, bStab, .Mat, True) ' Achtung!!! hier muss unterschieden werden, ob nur die Normen, oder auch die Rohr-, Gabel- Abmessungen geändert wurden.

                Set_StabComboBox(bZUG, .Stab)

                Set_RohrComboBox(bStab, .RohrModus, .Rohr, .Mat)
                Set_GabelComboBox(.Mat, bZUG, .Gabel)

                Set_MatAusfuehrungComboBox(.Mat, bStab)

                ' For material 1 the Ausfuehrung combo goes to its first entry whatever the
                ' element holds. Material 0 uses the stored value directly as the index.
                Select Case .Mat
                    Case 0 ' S460N
                        cboMatAusfuehrung.SelectedIndex = .MatAusfuehrung
                    Case 1 ' 1.4404
                        cboMatAusfuehrung.SelectedIndex = 0
                End Select

                Set_Stahl()
            End With
        End If

        If Me.Visible Then RaiseEvent InvalidatePreview(enPreviewType.Bemessung_StabRohr)

    End Sub

    ''' <summary>
    ''' For a Vollstab the Rohr combo goes to index 0 and is disabled, without reloading the list.
    ''' For a Rohr the list is reloaded for the material, then either the last entry (special mode)
    ''' or the stored index is selected. The stored index falls back to 0 when it is out of range or
    ''' the bar-type combo shows index 0. Example: index 17 of the 18-entry list becomes 0 in the
    ''' 11-entry list.
    ''' </summary>
    Private Sub Set_RohrComboBox(ByVal IsStab As Boolean, ByVal rohrModus As enRohrModus, ByVal Rohr_Index As Integer, ByVal MatNorm_Index As Integer)
        If IsStab = True Then
            cboRohr.SelectedIndex = 0
            cboRohr.Enabled = False
            btnRohrDt.Enabled = False

        Else
            cboRohr.BeginUpdate()
            cboRohr.Items.Clear() ' das Rohr sollte nur zur Auswahl aufgereiht werden, nachdem die Anzahl der möglichen
            ' Rohre vorher durch Zug- bzw. Druckbetrachtung reduziert wurde.
            Select Case MatNorm_Index
                Case 0
                    cboRohr.Items.AddRange(arrRohrAbmessungen_Stahl)
                Case 1
                    cboRohr.Items.AddRange(arrRohrAbmessungen_Edelstahl)
            End Select

            If rohrModus = enRohrModus.sonder Then
                cboRohr.SelectedIndex = cboRohr.Items.Count - 1

                ' The index handed to frmRohrSonder is used only when that form's combo has that
                ' many entries; otherwise its first entry is chosen.
                If Rohr_Index > frmRohrSonder.RohrSonder_ComboBox_ItemsCount - 1 Then
                    frmRohrSonder.RohrSonder_ComboBox_SelectedIndex = 0
                Else
                    frmRohrSonder.RohrSonder_ComboBox_SelectedIndex = Rohr_Index
                End If

                btnRohrDt.Enabled = True
            Else
                ' Standardreaktion
                If Rohr_Index > (cboRohr.Items.Count - 1) Or cboStabTyp.SelectedIndex = 0 Then
                    cboRohr.SelectedIndex = 0

                Else
                    cboRohr.SelectedIndex = Rohr_Index
                End If

                ' In standard mode, frmRohrSonder is set back to its first entry and the D/t
                ' button is disabled, because only the last entry works with it.
                frmRohrSonder.RohrSonder_ComboBox_SelectedIndex = 0
                btnRohrDt.Enabled = False
            End If

            cboRohr.EndUpdate()
            cboRohr.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Bar-type entries are fixed. In the Nz case the combo is locked, and an index beyond its
    ''' entries falls back to 0.
    ''' </summary>
    Private Sub Set_StabComboBox(ByVal IsZUG As Boolean, ByVal Stab_Index As Integer)
        cboStabTyp.BeginUpdate()
        If IsZUG = True Then
            cboStabTyp.Enabled = False
        Else
            cboStabTyp.Enabled = True
        End If

        If Stab_Index <= cboStabTyp.Items.Count - 1 Then
            cboStabTyp.SelectedIndex = Stab_Index
        Else
            cboStabTyp.SelectedIndex = 0
        End If
        cboStabTyp.EndUpdate()
    End Sub

    ''' <summary>
    ''' The previously shown text is kept if the new list contains it. With resetSelItem the old
    ''' text is ignored, and MatNorm_Index is used (0 when out of range). Otherwise the Nz case
    ''' picks index 1 and the Nd case index 2, each only if present, else 0. With the two-entry
    ''' lists this means 1 for Nz and 0 for Nd.
    ''' </summary>
    Private Sub Set_MatNormComboBox(ByVal IsZUG As Boolean, ByVal IsStab As Boolean, ByVal MatNorm_Index As Integer, ByVal resetSelItem As Boolean)

        Dim sBufferOldMatNormString As String = ""
        If cboMaterialNorm.SelectedItem IsNot Nothing Then
            sBufferOldMatNormString = cboMaterialNorm.SelectedItem.ToString()
        Else
            sBufferOldMatNormString = ""
        End If

        If resetSelItem = True Then sBufferOldMatNormString = ""

        cboMaterialNorm.BeginUpdate()
        cboMaterialNorm.Items.Clear()
        ' 1. Wenn der Nutzer / Anwender einen Zugstab auslegen will, muss er sich für eine Norm entscheiden
        ' 1a. Wenn er eine nicht rostende Norm wählt, entfällt die Option ETA.
        ' 2. Wenn es ein Druckglied auslegen will, so möchte er dies auf Grundlage einer Normvorschrift tun.
        ' hierfür stehen die beiden Normen ETA und Eurocode zur Verfügung. Mit dem Unterschied, dass die Nutzung einer 
        ' ETA auch eine Sonderrohrberechnung zulässt, nicht jedoch mit Eurocode, da hier keine Auslegungstabellen bestehen,
        ' auf Basis welcher poliert werden kann!
        If IsZUG = True Then
            cboMaterialNorm.Items.AddRange(arrMatNorm_ZUG_Stab)
        Else
            If IsStab = True Then
                cboMaterialNorm.Items.AddRange(arrMatNorm_DRUCK_Stab)
            Else
                cboMaterialNorm.Items.AddRange(arrMatNorm_DRUCK_Rohr)
            End If
        End If

        Dim bMatItemFound As Boolean = False

        For iBuffer = 0 To cboMaterialNorm.Items.Count - 1

            If cboMaterialNorm.Items.Item(iBuffer).ToString = sBufferOldMatNormString Then
                cboMaterialNorm.SelectedIndex = iBuffer
                bMatItemFound = True
                Exit For
            End If
        Next

        If Not bMatItemFound Then
            If resetSelItem = True Then
                If cboMaterialNorm.Items.Count - 1 >= MatNorm_Index Then
                    cboMaterialNorm.SelectedIndex = MatNorm_Index
                Else
                    cboMaterialNorm.SelectedIndex = 0
                End If
            Else
                If IsZUG Then
                    If cboMaterialNorm.Items.Count >= 2 Then
                        cboMaterialNorm.SelectedIndex = 1
                    Else
                        cboMaterialNorm.SelectedIndex = 0
                    End If

                Else
                    If cboMaterialNorm.Items.Count >= 3 Then
                        cboMaterialNorm.SelectedIndex = 2
                    Else
                        cboMaterialNorm.SelectedIndex = 0
                    End If
                End If
            End If

            ' When no match was found in the Nz case, radZugstab_Click resets the Nz state. Its
            ' nested call to this method finds the text just selected, so it does not recurse
            ' again.
            If IsZUG = True Then
                radZugstab_Click(radZugstab, EventArgs.Empty)
            End If
        End If

        cboMaterialNorm.EndUpdate()


    End Sub

    ''' <summary>
    ''' Gabel list per material: arrGabel_Stahl_S460N_ETA for material 0 in the Nz case,
    ''' arrGabel_Stahl for material 0 in the Nd case, arrGabel_Duplexstahl for material 1. After
    ''' Items.Clear nothing is selected, so an out-of-range Gabel_Index or -1 ends with no selection
    ''' and the fallback below chooses 0. Example: index 12 on the 10-entry list becomes "auto".
    ''' </summary>
    Private Sub Set_GabelComboBox(ByVal MatNorm_Index As Integer, ByVal IsZUG As Boolean, ByVal Gabel_Index As Integer)
        cboGabel.BeginUpdate()

        cboGabel.Items.Clear()
        Select Case MatNorm_Index
            Case 0
                If IsZUG Then
                    'S460N unter normale Bedingungen
                    cboGabel.Items.AddRange(arrGabel_Stahl_S460N_ETA) 's460N ETA
                Else
                    cboGabel.Items.AddRange(arrGabel_Stahl)
                End If
            Case 1
                ' 1.4462 unter korrosiven Bedingungen
                cboGabel.Items.AddRange(arrGabel_Duplexstahl)

        End Select


        If cboGabel.Items.Count > 0 Then
            If cboGabel.Items.Count - 1 >= Gabel_Index Then
                cboGabel.SelectedIndex = Gabel_Index
            End If
        End If


        ' Searching for the selected text lands on the same index again. What matters here is the
        ' fallback to 0 when nothing is selected.
        Dim sGabelString As String = ""

        If cboGabel.SelectedItem IsNot Nothing Then
            sGabelString = cboGabel.SelectedItem.ToString()
        Else
            sGabelString = ""
        End If

        Dim bValueFound As Boolean = False
        For iBuffer = 0 To cboGabel.Items.Count - 1
            If cboGabel.Items.Item(iBuffer).ToString = sGabelString Then
                cboGabel.SelectedIndex = iBuffer
                bValueFound = True
                Exit For
            End If
        Next

        If Not bValueFound Then cboGabel.SelectedIndex = 0

        cboGabel.EndUpdate()

    End Sub

    ''' <summary>
    ''' Overload that picks the entries by the IsZUG flag instead of bar type. Material 0 gets the
    ''' same two entries either way. Material 1 gets three entries when IsZUG is True and the single
    ''' polished entry otherwise.
    ''' </summary>
    Private Sub Set_MatAusfuehrungComboBox(ByVal MatNorm_Index As Integer, ByVal IsZUG As Boolean, ByVal Gabel_Index As Integer)

        Dim sBufferOldMatAusfuehrung As String = ""

        If cboMatAusfuehrung.SelectedItem IsNot Nothing Then
            sBufferOldMatAusfuehrung = cboMatAusfuehrung.SelectedItem.ToString()
        Else
            sBufferOldMatAusfuehrung = ""
        End If

        Dim arrMatAusfuehrung_Buffer() As String = {}

        Select Case MatNorm_Index
            Case 0 '(S460N)

                If IsZUG Then              ' roh               verzinkt
                    arrMatAusfuehrung_Buffer = {My.Resources.frmInput_Black, My.Resources.frmInput_HotDipGalvanised}
                Else                        '  roh                 verzinkt
                    arrMatAusfuehrung_Buffer = {My.Resources.frmInput_Black, My.Resources.frmInput_HotDipGalvanised}
                End If
            Case 1 '(1.4462)

                If IsZUG Then              '         mechanisch   elektrolytisch    säure
                    arrMatAusfuehrung_Buffer = {My.Resources.frmInput_EP, My.Resources.frmInput_SP, My.Resources.frmInput_HP}
                Else                        '  poliert
                    arrMatAusfuehrung_Buffer = {My.Resources.frmInput_Polished}
                End If
        End Select

        cboMatAusfuehrung.BeginUpdate()
        cboMatAusfuehrung.Items.Clear()
        cboMatAusfuehrung.Items.AddRange(arrMatAusfuehrung_Buffer)

        Dim bAusfuehrungFound As Boolean = False
        For iBuffer = 0 To cboMatAusfuehrung.Items.Count - 1
            If cboMatAusfuehrung.Items.Item(iBuffer).ToString = sBufferOldMatAusfuehrung Then
                cboMatAusfuehrung.SelectedIndex = iBuffer
                bAusfuehrungFound = True
                Exit For
            End If
        Next
        If bAusfuehrungFound = False Then cboMatAusfuehrung.SelectedIndex = 0
        cboMatAusfuehrung.EndUpdate()
    End Sub

    ''' <summary>
    ''' Overload used throughout the form: material 0 gets two entries, and material 1 gets three
    ''' for a Vollstab or the single polished entry for a Rohr. The previously shown text is
    ''' reselected if the new list contains it, so rebuilding the same list after a Gabel change
    ''' keeps the user's pick. Otherwise entry 0 is chosen.
    ''' </summary>
    Private Sub Set_MatAusfuehrungComboBox(ByVal MatNorm_Index As Integer, ByVal bStab As Boolean)

        Dim sBufferOldMatAusfuehrung As String = ""
        If cboMatAusfuehrung.SelectedItem IsNot Nothing Then
            sBufferOldMatAusfuehrung = cboMatAusfuehrung.SelectedItem.ToString()
        Else
            sBufferOldMatAusfuehrung = ""
        End If

        Dim arrMatAusfuehrung_Buffer() As String = {}

        Select Case MatNorm_Index
            Case 0 ' S460 (ETA)

                '  roh                 verzinkt
                arrMatAusfuehrung_Buffer = {My.Resources.frmInput_Black, My.Resources.frmInput_HotDipGalvanised}

            Case 1 ' 1.4462
                If bStab Then
                    '         mechanisch   elektrolytisch    säure
                    arrMatAusfuehrung_Buffer = {My.Resources.frmInput_EP, My.Resources.frmInput_SP, My.Resources.frmInput_HP}
                Else
                    '  poliert
                    arrMatAusfuehrung_Buffer = {My.Resources.frmInput_Polished}
                End If
        End Select

        cboMatAusfuehrung.BeginUpdate()
        cboMatAusfuehrung.Items.Clear()
        cboMatAusfuehrung.Items.AddRange(arrMatAusfuehrung_Buffer)

        Dim bAusfuehrungFound As Boolean = False
        For iBuffer = 0 To cboMatAusfuehrung.Items.Count - 1
            If cboMatAusfuehrung.Items.Item(iBuffer).ToString = sBufferOldMatAusfuehrung Then
                cboMatAusfuehrung.SelectedIndex = iBuffer
                bAusfuehrungFound = True
                Exit For
            End If
        Next
        If bAusfuehrungFound = False Then cboMatAusfuehrung.SelectedIndex = 0
        cboMatAusfuehrung.EndUpdate()
    End Sub

    ''' <summary>
    ''' The new element is loaded first and then calculated, so D_extra, t_extra and MovexConfig
    ''' come from its own run. The resulting form state is then written into the local, current and
    ''' begin-edit copies, so all three match what is shown. IsMovexConfigValid is cleared after the
    ''' run.
    ''' </summary>
    Public Sub _Data_IndexChanged() Handles _Data.IndexChanged
        RestoreInputValuesFromCurrElement()

        Call btnCalculation_Click(btnCalculation, EventArgs.Empty)
        _Calculation.IsMovexConfigValid = False
        SaveInputValuesToDataElement(_Data.LocalDataElement)

        _Calculation.IsMovexConfigValid = False

        Call SaveInputValuesToDataElement(_Data.CurrElement)
        Call SaveInputValuesToDataElement( _
            _Data.LocalDataElementAtBeginEdit)
    End Sub

    ''' <summary>
    ''' Not bound to an event. It calculates the shown inputs and stores them in the local element
    ''' only.
    ''' </summary>
    Public Sub _Data_BeforeIndexChanged()
        Call btnCalculation_Click(btnCalculation, EventArgs.Empty)
        SaveInputValuesToDataElement(_Data.LocalDataElement)
    End Sub

    ''' <summary>
    ''' Runs only for a True answer while the form is visible. It saves into the current element and
    ''' also refreshes the begin-edit copy to the same values.
    ''' </summary>
    Public Sub SaveValuesResult_EventHandler(ByVal userAnswer As Boolean) Handles _Data.SaveValuesResult
        If userAnswer = True And Me.Visible Then

            Call SaveInputValuesToCurrElement()
            Call SaveInputValuesToDataElement( _
                _Data.LocalDataElementAtBeginEdit)
        End If
    End Sub

    ''' <summary>
    ''' SetFormsStrings writes into _Data and sets sUserInput, so it must come before the norm combo
    ''' is built below.
    ''' </summary>
    Private Sub frmInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormsStrings()

        ' The Rohr list starts with the material 1 entries. The designer's index is read before
        ' Items.Clear and written back afterwards.
        Dim i As Integer = cboRohr.SelectedIndex
        cboRohr.BeginUpdate()
        cboRohr.Items.Clear()
        cboRohr.Items.AddRange(arrRohrAbmessungen_Edelstahl)
        cboRohr.SelectedIndex = i
        cboRohr.EndUpdate()


        'Combobox Berechnungsvorschrift aufbauen
        Dim CalculationNormString As String
        Dim arrCalculationNormNames() As String
        'im designer soll imgCboBerechnVorschrift.SelectedIndex = enCalculationNorm.Germany sein
        Dim i_temp As Integer = ImgCboBerechnVorschrift.SelectedIndex
        ImgCboBerechnVorschrift.ImageList = frmSplash.BuildImageListFromResources_NationalFlags
        ImgCboBerechnVorschrift.BeginUpdate()
        ImgCboBerechnVorschrift.Items.Clear()
        ' Enum.GetNames returns names ordered by value, so combo position n holds the n-th member.
        ' Elsewhere SelectedIndex is parsed back as the enum value, which matches only while the
        ' members are numbered 0, 1, 2 … without gaps. The last member is shown with the localized
        ' user-input text and no image. The named members get image indices 0 to 10, and any other
        ' name gets 11.
        arrCalculationNormNames = System.Enum.GetNames(GetType(enCalculationNorm))
        For iNorm As Integer = 0 To arrCalculationNormNames.GetLength(0) - 1
            If iNorm = arrCalculationNormNames.GetLength(0) - 1 Then
                ImgCboBerechnVorschrift.Items.Add(New ImageComboItem(sUserInput))
            Else
                Dim ImageIndex As Integer = 0
                CalculationNormString = arrCalculationNormNames(iNorm)
                Select Case CalculationNormString
                    Case "Germany"
                        ImageIndex = 0
                    Case "UK"
                        ImageIndex = 1
                    Case "France"
                        ImageIndex = 2
                    Case "Poland"
                        ImageIndex = 3
                    Case "Netherlands"
                        ImageIndex = 4
                    Case "Czechia"
                        ImageIndex = 5
                    Case "Italy"
                        ImageIndex = 6
                    Case "Spain"
                        ImageIndex = 7
                    Case "Sweden"
                        ImageIndex = 8
                    Case "Denmark"
                        ImageIndex = 9
                    Case "Finland"
                        ImageIndex = 10
                    Case Else
                        ImageIndex = 11
                End Select
                ImgCboBerechnVorschrift.Items.Add(New ImageComboItem(CalculationNormString, ImageIndex))
            End If
        Next
        ImgCboBerechnVorschrift.SelectedIndex = i_temp
        ImgCboBerechnVorschrift.EndUpdate()

        ' The delivery-time button is sized to the combo height, aligned with the bar-type combo
        ' and hidden. The D/t button is sized and aligned to the Rohr combo.
        btnLieferzeitRohre.Size = New Size(btnLieferzeitRohre.Width, cboRohr.Height)
        btnLieferzeitRohre.Location = New Point(btnLieferzeitRohre.Location.X, cboStabTyp.Location.Y)
        btnLieferzeitRohre.Visible = False

        btnRohrDt.Size = New Size(btnRohrDt.Width, cboRohr.Height)
        btnRohrDt.Location = New Point(btnRohrDt.Location.X, cboRohr.Location.Y)

        'hashtable mit Variablen füllen, die zur Laufzeit verändert werden können
        htRunTimeBcpValues.Add(numAnzahl.Name, 1)
        htRunTimeBcpValues.Add(txtKdnPraegung.Name, "")

    End Sub

    ''' <summary>
    ''' Also called directly from _Data_IndexChanged and _Data_BeforeIndexChanged. Results then
    ''' count as valid until the next reported input change.
    ''' </summary>
    Public Sub btnCalculation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalculation.Click
        CalculateInputValues()
        ValidResults = True
    End Sub

    ''' <summary>
    ''' Every input goes from the controls into the calculation object, and then the calculation
    ''' runs. Index 0 of the Gabel and Rohr combos means automatic with an empty preselection.
    ''' Otherwise Gabel passes the trimmed entry, such as "20", and Rohr the trimmed text before
    ''' "/", so "168,3 / 4,5" gives "168,3" and the special entry " D / t " gives "D".
    ''' </summary>
    Public Sub CalculateInputValues()
        Dim rohrDurchm_vorwahl_Buffer As String
        With _Calculation
            .Nz = numNz_Zugkraft.Value
            .Nd = numNd_Druckkraft.Value
            .Sl = numSysLaenge.Value

            .gamma_f = gf_NumEdit.Value
            .gamma_m = gm_NumEdit.Value
            .fyk = fyk_NumEdit.Value
            .fuk = fuk_NumEdit.Value
            .EMod = EMod_NumEdit.Value

            .GabelIndex = cboGabel.SelectedIndex
            .VollstabOderRohrIndex = cboStabTyp.SelectedIndex

            If cboRohr.SelectedIndex = cboRohr.Items.Count - 1 Then
                .RohrModus = enRohrModus.sonder
            Else
                .RohrModus = enRohrModus.standard
            End If

            .RohrIndex = cboRohr.SelectedIndex
            .MaterialIndex = cboMaterialNorm.SelectedIndex

            ' For material 0 the combo index is passed. For material 1 a Vollstab passes index +
            ' 2, and a Rohr always passes poliert regardless of the combo.
            If .MaterialIndex = 0 Then ' Zug oder Druck, S460N
                .MatAusfuehrung = CInt(System.Enum.Parse(GetType(enMaterialAusfuehrung), cboMatAusfuehrung.SelectedIndex))

            ElseIf .VollstabOderRohrIndex = 0 Then ' nichtrostend, Vollstab
                .MatAusfuehrung = CInt(System.Enum.Parse(GetType(enMaterialAusfuehrung), cboMatAusfuehrung.SelectedIndex + 2))

            ElseIf .VollstabOderRohrIndex = 1 Then ' Druck, nichtrostend, Rohr
                .MatAusfuehrung = enMaterialAusfuehrung.poliert
            End If

            .CalculationNorm = CInt(System.Enum.Parse(GetType(enCalculationNorm), ImgCboBerechnVorschrift.SelectedIndex))
            If .CalculationNorm = enCalculationNorm.UserInput Then
                .gamma_M0_UserInput = Convert.ToDouble(numUpDownGammaM0.Value)
                .gamma_M1_UserInput = Convert.ToDouble(numUpDownGammaM1.Value)
                .gamma_M2_UserInput = Convert.ToDouble(numUpDownGammaM2.Value)
                .CalculationNorm = enCalculationNorm.UserInput
            End If

            If .GabelIndex = 0 Then
                .IsGabelAuto = True
                .Gabel_Vorwahl = ""
            Else
                .IsGabelAuto = False
                .Gabel_Vorwahl = cboGabel.SelectedItem.ToString.Trim
            End If

            If .RohrIndex = 0 Then
                .IsRohrAuto = True
                .RohrDurchm_Vorwahl = ""
            Else
                .IsRohrAuto = False
                rohrDurchm_vorwahl_Buffer = cboRohr.SelectedItem.ToString
                rohrDurchm_vorwahl_Buffer = rohrDurchm_vorwahl_Buffer.Substring(0, rohrDurchm_vorwahl_Buffer.IndexOf("/")).Trim
                .RohrDurchm_Vorwahl = rohrDurchm_vorwahl_Buffer
            End If

            .Stueck = CInt(numAnzahl.Value)
            .KdnPraegung = txtKdnPraegung.Text

            ' Set_Stahl runs after Calculation, so strength values it writes into the boxes reach
            ' the calculation only on the next run.
            .Calculation()
        End With
        Call Set_Stahl()
    End Sub

    ''' <summary>
    ''' Writes fyk, fuk and EMod (plus gamma_m for material 0) from material, bar type and Gabel
    ''' size. "auto" is taken as the list's second entry, and no selection gives -1. The Gabel text
    ''' is converted to Integer by late binding. Example: Vollstab, material 0, Gabel "20" gives 520
    ''' and 720, while "auto" reads "10" and gives 355 and 510. Material 1 ignores the Gabel and
    ''' leaves gamma_m alone. Any other material index changes nothing.
    ''' </summary>
    Public Sub Set_Stahl()
        Dim GabelValue As Integer
        '----------------------------
        If cboGabel.SelectedIndex = -1 Then
            GabelValue = -1
        Else
            If CStr(cboGabel.SelectedItem) = "auto" Then
                GabelValue = cboGabel.Items.Item(1)
            Else
                GabelValue = cboGabel.Items.Item(cboGabel.SelectedIndex)
            End If
        End If


        '------------------------------
        Select Case cboMaterialNorm.SelectedIndex
            Case 0 ' S460N
                If cboStabTyp.SelectedIndex = 0 Then  ' Vollstab
                    ' Bands are up to 12, 16 to 76, and above 76. Every listed size and -1 falls
                    ' into the first two.
                    If GabelValue <= 12 Then
                        fyk_NumEdit.Value = 355 ' S355
                        fuk_NumEdit.Value = 510 ' S355
                    ElseIf GabelValue >= 16 And GabelValue <= 76 Then
                        fyk_NumEdit.Value = 520 ' S460
                        fuk_NumEdit.Value = 720 ' S460
                    ElseIf GabelValue > 76 Then
                        fyk_NumEdit.Value = 470 ' S460
                        fuk_NumEdit.Value = 700 ' S460 
                    End If

                    EMod_NumEdit.Value = 210000
                    gm_NumEdit.Value = 1.1
                Else ' Rohr
                    fyk_NumEdit.Value = 355 ' S355
                    fuk_NumEdit.Value = 510 ' S355
                    EMod_NumEdit.Value = 210000
                    gm_NumEdit.Value = 1.1

                End If
            Case 1 ' 1.4404
                If cboStabTyp.SelectedIndex = 0 Then '   Vollstab
                    fyk_NumEdit.Value = 460
                    fuk_NumEdit.Value = 650
                Else                                 ' Rohr
                    fyk_NumEdit.Value = 200
                    fuk_NumEdit.Value = 500
                End If
                EMod_NumEdit.Value = 200000
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Switches to the Nz case. Nd is zeroed and locked, Nz is set to 10 if it was 0, the bar type
    ''' is forced to 0 and locked, and Rohr goes back to "auto" and is locked. The material list is
    ''' rebuilt here only if the bar type was already 0. Otherwise the bar type's index change
    ''' raises Stab_ComboBox_SelectedIndexChanged, which rebuilds it.
    ''' </summary>
    Private Sub radZugstab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radZugstab.Click

        Dim iStabIndex_Buffer As Integer = cboStabTyp.SelectedIndex
        Dim iMatNormIndex_Buffer As Integer = cboMaterialNorm.SelectedIndex

        numNd_Druckkraft.Value = 0
        numNd_Druckkraft.Enabled = False
        numNz_Zugkraft.Enabled = True
        If numNz_Zugkraft.Value = 0 Then numNz_Zugkraft.Value = 10
        If cboStabTyp.Items.Count > 0 Then cboStabTyp.SelectedIndex = 0
        cboStabTyp.Enabled = False

        If iStabIndex_Buffer = 0 Then
            Set_MatNormComboBox(True, True, iMatNormIndex_Buffer, False)
        End If

        If cboRohr.Items.Count > 0 Then cboRohr.SelectedIndex = 0

        cboRohr.Enabled = False


        Call Set_Stahl()
        RaiseEvent statusbarmessage(arrAppStrings(0)) '"Druckstäbe müssen geometrisch und strukturell vorgekrümmt sein.")
        RaiseEvent UpdateResultsTitle()
    End Sub

    ''' <summary>
    ''' Switches to the Nd case. Nz is zeroed, Nd is set to 10 if it was 0, the bar type is set to 1
    ''' and unlocked, and Rohr goes back to "auto" and is enabled. The material list is rebuilt
    ''' through the bar type's change event whenever that index actually moves.
    ''' </summary>
    Private Sub radDruckstab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radDruckstab.Click
        numNz_Zugkraft.Value = 0
        numNz_Zugkraft.Enabled = False
        numNd_Druckkraft.Enabled = True
        If numNd_Druckkraft.Value = 0 Then numNd_Druckkraft.Value = 10
        If cboStabTyp.Items.Count > 0 Then cboStabTyp.SelectedIndex = 1
        cboStabTyp.Enabled = True
        If cboRohr.Items.Count > 0 Then cboRohr.SelectedIndex = 0
        cboRohr.Enabled = True


        Call Set_Stahl()
        RaiseEvent statusbarmessage(arrAppStrings(1)) '"Zugstäbe müssen geometrisch und strukturell vorgekrümmt sein.")
        RaiseEvent UpdateResultsTitle()
    End Sub

    ''' <summary>
    ''' For the new material, the Gabel and Rohr lists are rebuilt (Rohr forced to standard mode)
    ''' and the strength values and Ausfuehrung entries refreshed. The factor boxes are then
    ''' refilled from a temporary element that holds the current element's user factors, the new
    ''' material and the selected norm. _Data.CurrElement must be set whenever this fires.
    ''' </summary>
    Private Sub Mat_ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaterialNorm.SelectedIndexChanged
        Dim bZUG As Boolean = False
        If numNz_Zugkraft.Value > 0 Then bZUG = True

        Dim bStab As Boolean = False
        If cboStabTyp.SelectedIndex = 0 Then bStab = True

        Set_GabelComboBox(cboMaterialNorm.SelectedIndex, bZUG, cboGabel.SelectedIndex)
        Set_RohrComboBox(bStab, enRohrModus.standard, cboRohr.SelectedIndex, cboMaterialNorm.SelectedIndex)

        Call Set_Stahl()
        Set_MatAusfuehrungComboBox(cboMaterialNorm.SelectedIndex, bStab)

        panBerechnVorschrift.Visible = True

        Dim dataElement As New cDataElement
        dataElement.gamma_M0_UserInput = _Data.CurrElement.gamma_M0_UserInput
        dataElement.gamma_M1_UserInput = _Data.CurrElement.gamma_M1_UserInput
        dataElement.gamma_M2_UserInput = _Data.CurrElement.gamma_M2_UserInput
        dataElement.Mat = cboMaterialNorm.SelectedIndex
        _Data.LocalDataElement.Mat = cboMaterialNorm.SelectedIndex

        dataElement.CalculationNorm = CInt(System.Enum.Parse(GetType(enCalculationNorm), ImgCboBerechnVorschrift.SelectedIndex))
        numUpDownGammaM0.Value = dataElement.gamma_M0
        numUpDownGammaM1.Value = dataElement.gamma_M1
        numUpDownGammaM2.Value = dataElement.gamma_M2
    End Sub

    ''' <summary>
    ''' Rohr mode and indices are captured before Set_MatNormComboBox, whose selection change can
    ''' rebuild the Rohr list through Mat_ComboBox_SelectedIndexChanged. The list is then rebuilt
    ''' from the captured values. Choosing Rohr enables the delivery-time button and counts as an
    ''' edit.
    ''' </summary>
    Private Sub Stab_ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStabTyp.SelectedIndexChanged

        Dim RohrModus As enRohrModus

        If cboRohr.SelectedIndex = cboRohr.Items.Count - 1 Then
            RohrModus = enRohrModus.sonder
        Else
            RohrModus = enRohrModus.standard
        End If

        Dim Rohr_Index As Integer = cboRohr.SelectedIndex
        Dim MatNorm_Index As Integer = cboMaterialNorm.SelectedIndex

        Dim bZUG As Boolean = False
        If numNz_Zugkraft.Value > 0 Then bZUG = True

        Dim bStab As Boolean = False
        If cboStabTyp.SelectedIndex = 0 Then bStab = True

        Set_MatNormComboBox(bZUG, bStab, MatNorm_Index, False)

        Set_RohrComboBox(bStab, RohrModus, Rohr_Index, MatNorm_Index)
        If bStab Then
            btnLieferzeitRohre.Enabled = False
        Else
            btnLieferzeitRohre.Enabled = True
            NumEdit.Changed = True
        End If
        Call Set_Stahl()
        RaiseEvent InvalidatePreview(enPreviewType.Bemessung_StabRohr)

    End Sub

    ''' <summary>
    ''' The D/t button is usable only while the last Rohr entry is selected.
    ''' </summary>
    Private Sub Rohr_ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRohr.SelectedIndexChanged
        If cboRohr.SelectedIndex = cboRohr.Items.Count - 1 Then
            btnRohrDt.Enabled = True
        Else
            btnRohrDt.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' A Gabel change counts as an edit. It refreshes the Ausfuehrung entries and reruns Set_Stahl,
    ''' because the strength band depends on the Gabel size.
    ''' </summary>
    Private Sub Gabel_ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGabel.SelectedIndexChanged
        NumEdit.Changed = True
        Dim bZUG As Boolean = False
        If numNz_Zugkraft.Value > 0 Then bZUG = True

        Dim bStab As Boolean = False
        If cboStabTyp.SelectedIndex = 0 Then bStab = True

        Set_MatAusfuehrungComboBox(cboMaterialNorm.SelectedIndex, bStab)

        Call Set_Stahl()
    End Sub

    ''' <summary>
    ''' Both force boxes show message 6 on entry and message 5 on leaving.
    ''' </summary>
    Private Sub Nd_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles numNd_Druckkraft.Enter
        RaiseEvent statusbarmessage(arrAppStrings(6)) '"Bitte geben Sie den Normalkraftwert als Druckkraft ein.")
    End Sub
    Private Sub Nd_NumEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles numNd_Druckkraft.Leave
        RaiseEvent statusbarmessage(arrAppStrings(5)) '" ")
    End Sub
    Private Sub Nz_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles numNz_Zugkraft.Enter
        RaiseEvent statusbarmessage(arrAppStrings(6)) '"Bitte geben Sie den Normalkraftwert als Druckkraft ein.")
    End Sub
    Private Sub Nz_NumEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles numNz_Zugkraft.Leave
        RaiseEvent statusbarmessage(arrAppStrings(5)) '" ")
    End Sub

    ''' <summary>
    ''' F1 opens Hilfe.chm from the program folder at the keyword index entry "Eingaben".
    ''' </summary>
    Private Sub frmInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "/Hilfe.chm", HelpNavigator.KeywordIndex, "Eingaben")
        End If
    End Sub

#Region " Rand um Eingabefarben "
    ''' <summary>
    ''' Draws a dotted rule 10 px from the top, inset 4 px on each side, with a 1-on/2-off dash
    ''' pattern.
    ''' </summary>
    Private Sub panBackground_Bottom_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panBackground_Bottom.Paint
        Dim DrawArea As Graphics = e.Graphics
        Dim LinePen As New Pen(System.Drawing.SystemColors.ControlDark)
        Dim DashValues() As Single = {1, 2, 1, 2}
        LinePen.DashPattern = DashValues
        DrawArea.DrawLine(LinePen, 4, 10, panBackground_Bottom.Width - 4, 10)
        LinePen.DashStyle = DashStyle.Solid
        LinePen.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a one-pixel frame on the four edges. The top-right, bottom-left and bottom-right
    ''' corner pixels are left blank.
    ''' </summary>
    Private Sub panBackground_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panBackground.Paint
        '***************
        Dim DrawArea As Graphics = e.Graphics
        Dim LinePen As New Pen(System.Drawing.SystemColors.ControlDark)
        DrawArea.DrawLine(LinePen, 0, 0, panBackground.Width - 2, 0)
        DrawArea.DrawLine(LinePen, 1, panBackground.Height - 1, panBackground.Width - 2, panBackground.Height - 1)
        DrawArea.DrawLine(LinePen, 0, 1, 0, panBackground.Height - 2)
        DrawArea.DrawLine(LinePen, panBackground.Width - 1, 1, panBackground.Width - 1, panBackground.Height - 2)
        LinePen.Dispose()
        '***************
    End Sub
    ''' <summary>
    ''' The frame depends on the panel size, so a resize repaints the whole panel and not only the
    ''' newly exposed area.
    ''' </summary>
    Private Sub panBackground_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panBackground.Resize
        panBackground.Invalidate()
    End Sub

#End Region 'Paintevent

#Region " Werteveränderungen "

    ''' <summary>
    ''' Shared handler for every input whose change makes results stale. It also fires for changes
    ''' made from code, so restoring an element clears ValidResults until the next calculation.
    ''' </summary>
    Private Sub NumEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numNz_Zugkraft.TextChanged, numNd_Druckkraft.TextChanged, numSysLaenge.TextChanged, cboMaterialNorm.SelectedIndexChanged, cboStabTyp.SelectedIndexChanged, cboGabel.SelectedIndexChanged, cboRohr.SelectedIndexChanged, ImgCboBerechnVorschrift.SelectedIndexChanged, numUpDownGammaM2.ValueChanged, numUpDownGammaM1.ValueChanged, numUpDownGammaM0.ValueChanged
        RaiseEvent InvalidateResults()
        ValidResults = False
    End Sub

#End Region 'Veränderungen

    ''' <summary>
    ''' Only raises AdoptPosition; the form does nothing else itself.
    ''' </summary>
    Public Sub btnAdoptPosition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdoptPosition.Click

        RaiseEvent AdoptPosition()

    End Sub

    ''' <summary>
    ''' Copies every input, including Anzahl, KdnPraegung and Bemerkung, into the given element. For
    ''' material 1 the Ausfuehrung index is always stored + 2, so the single polished Rohr entry at
    ''' index 0 is stored as 2.
    ''' </summary>
    Public Sub SaveInputValuesToDataElement(ByRef localDataElement As cDataElement)

        With localDataElement
            .Anzahl = numAnzahl.Value
            .KdnPraegung = txtKdnPraegung.Text
            .Bemerkung = txtBemerkung.Text
            .Nz = numNz_Zugkraft.Value
            .Nd = numNd_Druckkraft.Value
            .Sl = numSysLaenge.Value

            .gamma_f = gf_NumEdit.Value
            .gamma_m = gm_NumEdit.Value
            .fyk = fyk_NumEdit.Value
            .fuk = fuk_NumEdit.Value
            .EMod = EMod_NumEdit.Value

            .Gabel = cboGabel.SelectedIndex
            .Stab = cboStabTyp.SelectedIndex

            If cboRohr.SelectedIndex = cboRohr.Items.Count - 1 Then
                .RohrModus = enRohrModus.sonder
            Else
                .RohrModus = enRohrModus.standard
            End If

            .Rohr = cboRohr.SelectedIndex
            .Mat = cboMaterialNorm.SelectedIndex

            .D_extra = _Calculation.D_extra
            .t_extra = _Calculation.t_extra

            .CalculationNorm = CInt(System.Enum.Parse(GetType(enCalculationNorm), ImgCboBerechnVorschrift.SelectedIndex))
            If .CalculationNorm = enCalculationNorm.UserInput Then
                .gamma_M0_UserInput = Convert.ToDouble(numUpDownGammaM0.Value)
                .gamma_M1_UserInput = Convert.ToDouble(numUpDownGammaM1.Value)
                .gamma_M2_UserInput = Convert.ToDouble(numUpDownGammaM2.Value)
                .CalculationNorm = enCalculationNorm.UserInput
            End If

            If .Mat = 0 Then ' Zug oder Druck, S460N
                .MatAusfuehrung = CInt(System.Enum.Parse(GetType(enMaterialAusfuehrung), cboMatAusfuehrung.SelectedIndex))
            ElseIf .Mat = 1 Then ' Druck, nichtrostend
                .MatAusfuehrung = CInt(System.Enum.Parse(GetType(enMaterialAusfuehrung), cboMatAusfuehrung.SelectedIndex + 2))
            End If

            ' The element's MovexConfig is emptied and then filled with the calculation's entries
            ' as they stand now.
            .MovexConfig.Clear()
            For Each entry As List(Of DictionaryEntry) In _Calculation.MovexConfig
                .MovexConfig.Add(entry)
            Next

        End With
    End Sub

#Region "Aufzeichnen und Zurücksetzen von Eigenschaft einer Instanz während der Laufzeit"
    ''' <summary>
    ''' The count is remembered on focus. Leaving with a different value sets BasicDataChanged,
    ''' while a value changed and then restored before leaving does not.
    ''' </summary>
    Private Sub numAnzahl_Enter(sender As Object, e As EventArgs) Handles numAnzahl.Enter
        htRunTimeBcpValues(numAnzahl.Name) = numAnzahl.Value
    End Sub

    Private Sub numAnzahl_Leave(sender As Object, e As EventArgs) Handles numAnzahl.Leave
        If numAnzahl.Value <> htRunTimeBcpValues.Item(numAnzahl.Name) Then
            _Data.BasicDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Same focus-based comparison for KdnPraegung.
    ''' </summary>
    Private Sub txtKdnPraegung_Enter(sender As Object, e As EventArgs) Handles txtKdnPraegung.Enter
        htRunTimeBcpValues(txtKdnPraegung.Name) = txtKdnPraegung.Text
    End Sub

    Private Sub txtKdnPraegung_Leave(sender As Object, e As EventArgs) Handles txtKdnPraegung.Leave
        If txtKdnPraegung.Text <> htRunTimeBcpValues.Item(txtKdnPraegung.Name) Then

            _Data.BasicDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' This key is never seeded, so the first lookup returns Nothing, which the late-bound
    ''' comparison treats as 0. A first change to index 0 therefore raises nothing. Afterwards each
    ''' real index change invalidates the results and updates the remembered index.
    ''' </summary>
    Private Sub cboMaterialAusfuehrung_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMatAusfuehrung.SelectedIndexChanged
        If htRunTimeBcpValues.Item(cboMatAusfuehrung.Name) <> cboMatAusfuehrung.SelectedIndex Then
            RaiseEvent InvalidateResults()
            ValidResults = False
            htRunTimeBcpValues(cboMatAusfuehrung.Name) = cboMatAusfuehrung.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Renaming the position by hand, as in the configurator: the name before the edit is kept for
    ''' Escape and for a name that is refused; meanwhile the position and its tree node follow the
    ''' text.
    ''' </summary>
    Private Sub txtPositionName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionName.Enter
        strPosNameBackup = txtPositionName.Text
        _bRenameMode = True
    End Sub

    ''' <summary>
    ''' Enter commits the name through Leave and immediately opens a new session, so the committed
    ''' text becomes the new backup. Escape puts the backup back, and TextChanged then writes it
    ''' into the data while rename mode is still on.
    ''' </summary>
    Private Sub txtPositionName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPositionName.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPositionName_Leave(sender, e)
            txtPositionName_Enter(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            txtPositionName.Text = strPosNameBackup
        End If
    End Sub

    Private Sub txtPositionName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionName.TextChanged
        If Not _bRenameMode OrElse _Data.CurrElement Is Nothing Then Exit Sub
        _Data.CurrElement.Position = txtPositionName.Text
        _Data.LocalDataElement.Position = txtPositionName.Text
        RaiseEvent PositionStringChanged()
    End Sub

    ''' <summary>
    ''' Only an accepted name that differs from the backup sets BasicDataChanged. After this,
    ''' TextChanged stops writing into the data.
    ''' </summary>
    Private Sub txtPositionName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionName.Leave
        If Not _bRenameMode OrElse _Data.CurrElement Is Nothing Then Exit Sub
        If Not IsPositionNameValid(_Data, txtPositionName.Text) Then txtPositionName.Text = strPosNameBackup
        If txtPositionName.Text <> strPosNameBackup Then _Data.BasicDataChanged = True
        _bRenameMode = False
    End Sub

#End Region ' Eigenschaft zur Laufzeit

    ''' <summary>
    ''' Runs only when frmOptions.IsPlusToolsActive is True. The dialog is prefilled only with
    ''' values inside 10 &lt; D &lt; 250 and 0 &lt; t &lt; 20; otherwise it keeps its own values. On
    ''' OK both values go to the calculation and a calculation is triggered. The dialog is disposed
    ''' either way.
    ''' </summary>
    Private Sub btnRohrDt_Click(sender As Object, e As EventArgs) Handles btnRohrDt.Click
        If frmOptions.IsPlusToolsActive = True Then
            Dim frm As New frmRohrCombo

            If _Calculation.D_extra > 10 And _Calculation.D_extra < 250 Then
                frm.numAussenDurchmesser.Value = _Calculation.D_extra
            End If

            If _Calculation.t_extra > 0 And _Calculation.t_extra < 20 Then
                frm.numWandstarke.Value = _Calculation.t_extra
            End If

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                _Calculation.D_extra = frm.numAussenDurchmesser.Value
                _Calculation.t_extra = frm.numWandstarke.Value
                btnCalculation.PerformClick()
            End If
            frm.Dispose()
        Else
            MessageBox.Show(My.Resources.frmResult_Error_HelpICT, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' The norm is stored in the local element, and the three factor boxes are refilled from it.
    ''' Only UserInput makes them editable, with 0.05 steps. ReadOnly alone still lets the up/down
    ''' buttons step a NumericUpDown, so the increment is also set to 0.
    ''' </summary>
    Private Sub cboCalcNorm_SelectedIndexChanged_ForNumUpDownGammas(sender As Object, e As EventArgs) Handles ImgCboBerechnVorschrift.SelectedIndexChanged
        _Data.LocalDataElement.CalculationNorm = CInt(System.Enum.Parse(GetType(enCalculationNorm), ImgCboBerechnVorschrift.SelectedIndex))
        numUpDownGammaM0.Value = _Data.LocalDataElement.gamma_M0
        numUpDownGammaM1.Value = _Data.LocalDataElement.gamma_M1
        numUpDownGammaM2.Value = _Data.LocalDataElement.gamma_M2

        If _Data.LocalDataElement.CalculationNorm = enCalculationNorm.UserInput Then
            numUpDownGammaM0.Increment = 0.05D
            numUpDownGammaM0.ReadOnly = False
            numUpDownGammaM1.Increment = 0.05D
            numUpDownGammaM1.ReadOnly = False
            numUpDownGammaM2.Increment = 0.05D
            numUpDownGammaM2.ReadOnly = False
        Else
            numUpDownGammaM0.Increment = 0
            numUpDownGammaM0.ReadOnly = True
            numUpDownGammaM1.Increment = 0
            numUpDownGammaM1.ReadOnly = True
            numUpDownGammaM2.Increment = 0
            numUpDownGammaM2.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving an editable factor box under UserInput stores its value as the local element's user
    ''' factor. The M1 and M2 handlers below do the same.
    ''' </summary>
    Private Sub numUpDownGammaM0_Leave(sender As Object, e As EventArgs) Handles numUpDownGammaM0.Leave
        If numUpDownGammaM0.ReadOnly = False Then
            If _Data.LocalDataElement.CalculationNorm = enCalculationNorm.UserInput Then
                _Data.LocalDataElement.gamma_M0_UserInput = Convert.ToDouble(numUpDownGammaM0.Value)
                _Data.LocalDataElement.CalculationNorm = enCalculationNorm.UserInput
            End If
        End If
    End Sub
    Private Sub numUpDownGammaM1_Leave(sender As Object, e As EventArgs) Handles numUpDownGammaM1.Leave
        If numUpDownGammaM1.ReadOnly = False Then
            If _Data.LocalDataElement.CalculationNorm = enCalculationNorm.UserInput Then
                _Data.LocalDataElement.gamma_M1_UserInput = Convert.ToDouble(numUpDownGammaM1.Value)
                _Data.LocalDataElement.CalculationNorm = enCalculationNorm.UserInput
            End If
        End If
    End Sub
    Private Sub numUpDownGammaM2_Leave(sender As Object, e As EventArgs) Handles numUpDownGammaM2.Leave
        If numUpDownGammaM2.ReadOnly = False Then
            If _Data.LocalDataElement.CalculationNorm = enCalculationNorm.UserInput Then
                _Data.LocalDataElement.gamma_M2_UserInput = Convert.ToDouble(numUpDownGammaM2.Value)
                _Data.LocalDataElement.CalculationNorm = enCalculationNorm.UserInput
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the delivery-time dialog modally and disposes it afterwards.
    ''' </summary>
    Private Sub btnLieferzeitenRohre_Click(sender As Object, e As EventArgs) Handles btnLieferzeitRohre.Click
        Dim frm As New frmLieferzeitenRohre
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the calculation's current gamma_f and gamma_m in a message box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        With _Calculation
            MessageBox.Show("gamma_f = " & .gamma_f.ToString & " | gamma_m = " & .gamma_m.ToString)
        End With

    End Sub

    ''' <summary>
    ''' Paints a force label whose own text is blank: the word right-aligned and vertically centred,
    ''' a smaller index at the bottom and a colon at the right edge. The fit test measures word +
    ''' index + ":". A left edge under 2 px tries, if the font height is at least 9 px, one point
    ''' smaller, then the narrow font at full size, then that font one point smaller. Example: a 70
    ''' px string in a 60 px label gives X = -10.
    ''' </summary>
    Private Sub lblZugkraft_Paint(sender As Object, e As PaintEventArgs) Handles lblZugkraft.Paint, lblDruckkraft.Paint
        Dim myLabel As Label = DirectCast(sender, Label)
        Dim g As Graphics = e.Graphics
        ' create an auto font using font family from Font.Regular & label height
        Dim textFont As Font = New Font(myLabel.Font.FontFamily, myLabel.Font.SizeInPoints)

        Dim bufferFont As Font
        If myLabel Is lblZugkraft Then

            Dim textSize As SizeF = g.MeasureString(My.Resources.frmInput_Zugkraft & My.Resources.frmInput_Index_d & ":", textFont)
            Dim point As PointF = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)

            If point.X < 2 Then
                If textFont.Height >= 9 Then
                    ' try smaller font
                    ReplaceFont(textFont, New Font(myLabel.Font.FontFamily, textFont.SizeInPoints - 1))
                    textSize = g.MeasureString(My.Resources.frmInput_Zugkraft & My.Resources.frmInput_Index_d & ":", textFont)
                    point = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)

                    If point.X < 2 Then
                        ReplaceFont(textFont, New Font("Arial Narrow", myLabel.Font.SizeInPoints))
                        textSize = g.MeasureString(My.Resources.frmInput_Zugkraft & My.Resources.frmInput_Index_d & ":", textFont)
                        point = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)

                        If point.X < 2 Then
                            ReplaceFont(textFont, New Font("Arial Narrow", textFont.SizeInPoints - 1))
                            textSize = g.MeasureString(My.Resources.frmInput_Zugkraft & My.Resources.frmInput_Index_d & ":", textFont)
                            point = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)
                        End If

                    End If

                End If
            End If

            ' The word starts where the whole measured string would start, leaving room on its
            ' right for the index and the colon.
            g.DrawString(My.Resources.frmInput_Zugkraft, textFont, System.Drawing.Brushes.Black, point)

            ' The index font is one point smaller. It is positioned by the width of index + ":" so
            ' that it ends where the colon begins, and it sits on the label bottom.
            bufferFont = New Font(textFont.FontFamily, textFont.SizeInPoints - 1)
            textSize = g.MeasureString(My.Resources.frmInput_Index_d & ":", bufferFont)
            point = New PointF(myLabel.Width - textSize.Width, myLabel.Height - textSize.Height)

            g.DrawString(My.Resources.frmInput_Index_d, bufferFont, System.Drawing.Brushes.Black, point)

            textSize = g.MeasureString(":", textFont)
            point = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)

            g.DrawString(":", textFont, System.Drawing.Brushes.Black, point)
            bufferFont.Dispose()

        ElseIf myLabel Is lblDruckkraft Then
            ' Same layout and fallbacks for the other label, using its own word.
            Dim textSize As SizeF = g.MeasureString(My.Resources.frmInput_Druckkraft & My.Resources.frmInput_Index_d & ":", textFont)
            Dim point As PointF = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)

            If point.X < 2 Then
                If textFont.Height >= 9 Then
                    ' try smaller font
                    ReplaceFont(textFont, New Font(myLabel.Font.FontFamily, textFont.SizeInPoints - 1))
                    textSize = g.MeasureString(My.Resources.frmInput_Druckkraft & My.Resources.frmInput_Index_d & ":", textFont)
                    point = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)

                    If point.X < 2 Then
                        ReplaceFont(textFont, New Font("Arial Narrow", myLabel.Font.SizeInPoints))
                        textSize = g.MeasureString(My.Resources.frmInput_Druckkraft & My.Resources.frmInput_Index_d & ":", textFont)
                        point = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)

                        If point.X < 2 Then
                            ReplaceFont(textFont, New Font("Arial Narrow", textFont.SizeInPoints - 1))
                            textSize = g.MeasureString(My.Resources.frmInput_Druckkraft & My.Resources.frmInput_Index_d & ":", textFont)
                            point = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)
                        End If

                    End If

                End If
            End If

            g.DrawString(My.Resources.frmInput_Druckkraft, textFont, System.Drawing.Brushes.Black, point)

            bufferFont = New Font(textFont.FontFamily, textFont.SizeInPoints - 1)
            textSize = g.MeasureString(My.Resources.frmInput_Index_d & ":", bufferFont)
            point = New PointF(myLabel.Width - textSize.Width, myLabel.Height - textSize.Height)

            g.DrawString(My.Resources.frmInput_Index_d, bufferFont, System.Drawing.Brushes.Black, point)

            textSize = g.MeasureString(":", textFont)
            point = New PointF(myLabel.Width - textSize.Width, (myLabel.Height - textSize.Height) / 2)

            g.DrawString(":", textFont, System.Drawing.Brushes.Black, point)
            bufferFont.Dispose()
        End If
        textFont.Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the font held by the caller and makes the caller's variable point at the new one.
    ''' ByRef is what lets textFont in the paint handler follow the replacement.
    ''' </summary>
    Private Sub ReplaceFont(ByRef target As Font, ByVal newFont As Font)
        target.Dispose()
        target = newFont
    End Sub

    ''' <summary>
    ''' _Calculation is assigned only in Display, so a text change raised before that finds it
    ''' Nothing. Otherwise the change clears IsMovexConfigValid and marks the results stale.
    ''' </summary>
    Private Sub txtKdnPraegung_TextChanged(sender As Object, e As EventArgs) Handles txtKdnPraegung.TextChanged
        If _Calculation IsNot Nothing Then
            _Calculation.IsMovexConfigValid = False
        End If
        RaiseEvent InvalidateResults()
        ValidResults = False
    End Sub

    ''' <summary>
    ''' A count change clears IsMovexConfigValid and marks the results stale, like a KdnPraegung
    ''' change.
    ''' </summary>
    Private Sub numAnzahl_TextChanged(sender As Object, e As EventArgs) Handles numAnzahl.TextChanged
        If _Calculation IsNot Nothing Then
            _Calculation.IsMovexConfigValid = False
        End If
        RaiseEvent InvalidateResults()
        ValidResults = False
    End Sub

End Class
