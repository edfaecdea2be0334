' Sets up the manual input form's controls on load and checks the overall bar system length of a
' cross-sleeve bar against deliverable limits. The load handler first registers a default value
' per control name in htRunTimeBcpValues and wires event handlers. It then fills every dropdown
' from resource strings or enum names and disables the dependent controls. Finally it restores
' values from the current element and copies the control state into both the begin-edit and the
' local data element. The validation function derives minimum and maximum lengths per segment,
' clamps numMS_SystemLaenge (and the segment inputs) into range, and reports the limits through
' one of the message builders.
Partial Public Class frmInput_Manuell
    Inherits frmBasis

#Region "Members"

#End Region

    ''' <summary>
    ''' AddEventHandlers runs before any SelectedIndex below is set, so handlers it wires can fire
    ''' during this setup. RestoreInputValuesFromCurrElement runs last, so the defaults chosen here
    ''' only stay where the stored element gives no other value.
    ''' </summary>
    Private Sub frmInput_Manuell_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetFormsStrings()
        SetPanelsLocation()

        ' Defaults are keyed by control Name: 1 for the count, empty text for the customer
        ' marking, index 0 for each combo, False for each sleeve-sail check and 1000 for the cross
        ' connection width and height.
        Me.htRunTimeBcpValues.Add(Me.numAnzahl.Name, 1)
        Me.htRunTimeBcpValues.Add(Me.txtKdnPraegung.Name, "")
        Me.htRunTimeBcpValues.Add(Me.cboMaterial.Name, 0)
        Me.htRunTimeBcpValues.Add(Me.cboMaterialAusfuehrung.Name, 0)
        Me.htRunTimeBcpValues.Add(Me.cboStabDurchmesser.Name, 0)
        Me.htRunTimeBcpValues.Add(Me.cboMS_Kreuzverbindung.Name, 0)
        Me.htRunTimeBcpValues.Add(Me.cboMS_Muffen.Name, 0)
        Me.htRunTimeBcpValues.Add(Me.cboMS_Teillaengen.Name, 0)
        Me.htRunTimeBcpValues.Add(Me.chkMS_MuffenSegel1.Name, False)
        Me.htRunTimeBcpValues.Add(Me.chkMS_MuffenSegel2.Name, False)
        Me.htRunTimeBcpValues.Add(Me.chkMS_MuffenSegel3.Name, False)
        Me.htRunTimeBcpValues.Add(Me.cboKS_WinkelVerteilung.Name, 0)
        Me.htRunTimeBcpValues.Add(Me.numKV_Breite.Name, 1000)
        Me.htRunTimeBcpValues.Add(Me.numKV_Hoehe.Name, 1000)
        Me.htRunTimeBcpValues.Add(Me.cboKV_KreuzVerbindung.Name, 0)

        ' Gives the thread button the height and vertical position of cboMS_Gabel, so the two line
        ' up whatever the designer sizes are.
        btnStabGewinde.Size = New Size(btnStabGewinde.Width, Me.cboMS_Gabel.Height)
        btnStabGewinde.Location = New Point(btnStabGewinde.Location.X, Me.cboMS_Gabel.Location.Y)

        AddEventHandlers()

#Region "Material"

        ' Item order defines the index: 0 is the Stahl entry and 1 the Duplexstahl entry.
        Me.cboMaterial.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl,
                                                    My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl})
        Me.cboMaterial.SelectedIndex = 0
#End Region

#Region "Mittelstab"
        ' Index 1 selects the entry for forks on both ends as the default.
        Me.cboMS_Gabel.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboGabel_Keine,
                                                    My.Resources.frmInput_Manuell_cboGabel_Beide})
        Me.cboMS_Gabel.SelectedIndex = 1

        Me.cboMS_Kreuzverbindung.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboKreuzVerbindung_Keine,
                                                                My.Resources.frmInput_Manuell_cboKreuzVerbindung_Kreisscheibe,
                                                                My.Resources.frmInput_Manuell_cboKreuzVerbindung_Kreuzmuffe})
        Me.cboMS_Kreuzverbindung.SelectedIndex = 0

        Me.cboMS_Muffen.Items.Clear()
        ' Index 0 is the "none" text and indices 1 to 3 are the counts, so SelectedIndex equals
        ' the number of sleeves chosen.
        Me.cboMS_Muffen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMuffen_Keine, "1", "2", "3"})

        Me.cboMS_Muffen.SelectedIndex = 0
        ' With zero sleeves selected, none of the three sail checkboxes applies yet.
        Me.chkMS_MuffenSegel1.Enabled = False
        Me.chkMS_MuffenSegel2.Enabled = False
        Me.chkMS_MuffenSegel3.Enabled = False

        ' Each enum name is parsed back to its value and appended to all three arrMuffentypen
        ' lists in declaration order, in step with the items added to the three sleeve combos. A
        ' combo index therefore maps to the same position in its list. Names without a matching
        ' Case keep the raw enum name as display text.
        Dim lstMuffentypen As String() = System.Enum.GetNames(GetType(enMuffentyp))
        For Each item As String In lstMuffentypen
            arrMuffentypen(0).Add(System.Enum.Parse(GetType(enMuffentyp), item))
            arrMuffentypen(1).Add(System.Enum.Parse(GetType(enMuffentyp), item))
            arrMuffentypen(2).Add(System.Enum.Parse(GetType(enMuffentyp), item))

            Select Case item
                Case NameOf(enMuffentyp.Standardmuffe) : item = My.Resources.frmInput_Manuell_Standardmuffe
                Case NameOf(enMuffentyp.StandardmuffeMitSegel) : item = My.Resources.frmInput_Manuell_StandardMuffeMitSegel
                Case NameOf(enMuffentyp.Vorspannmuffe) : item = My.Resources.frmInput_Manuell_Vorspannmuffe
            End Select
            Me.cboMS_Muffe1.Items.Add(item)
            Me.cboMS_Muffe2.Items.Add(item)
            Me.cboMS_Muffe3.Items.Add(item)
        Next

        ' All three sleeve slots start as Standardmuffe, together with combo index 0.
        arrSelMuffentyp(0) = enMuffentyp.Standardmuffe
        arrSelMuffentyp(1) = enMuffentyp.Standardmuffe
        arrSelMuffentyp(2) = enMuffentyp.Standardmuffe

        Me.cboMS_Muffe1.SelectedIndex = 0
        Me.cboMS_Muffe2.SelectedIndex = 0
        Me.cboMS_Muffe3.SelectedIndex = 0
        ' The per-sleeve type combos stay disabled while the sleeve count is zero.
        Me.cboMS_Muffe1.Enabled = False
        Me.cboMS_Muffe2.Enabled = False
        Me.cboMS_Muffe3.Enabled = False

        ' GetLength(0) is the number of entries, so every segment length input is zeroed and
        ' disabled, whatever count the array holds.
        For index As Integer = 0 To Me.arrTeilLaengenControls.GetLength(0) - 1
            Me.arrTeilLaengenControls(index).Value = 0
            Me.arrTeilLaengenControls(index).Enabled = False
        Next
        For index As Integer = 0 To Me.arrTeilLaengenChecks.GetLength(0) - 1
            Me.arrTeilLaengenChecks(index).Checked = False
            Me.arrTeilLaengenChecks(index).Enabled = False
        Next

        ' The E segment is zeroed, disabled and read-only, so it cannot be typed into.
        Me.numTeilLaenge_E.Value = 0
        Me.numTeilLaenge_E.Enabled = False
        Me.numTeilLaenge_E.ReadOnly = True

        Me.cboMS_Teillaengen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboTeilLangenVerteilung_Gleich,
                                                        My.Resources.frmInput_Manuell_cboTeilLangenVerteilung_Frei})
        ' Index 0 means equal distribution and index 1 free distribution.
        ' ValidateGesamtStabSyslaenge_KreuzmuffenStab tests SelectedIndex = 1 to choose between
        ' them. The equal-distribution update then spreads the current system length over the
        ' segments.
        Me.cboMS_Teillaengen.SelectedIndex = 0
        Me.cboMS_Teillaengen.Enabled = False
        UpdateTeilLaengenVerteilung_Gleichmaessig_MS()

#End Region

#Region "KnotenStab"

        ' Angle inputs are only disabled, not zeroed, unlike the segment length inputs above.
        For index As Integer = 0 To Me.arrTeilWinkelControls.GetLength(0) - 1
            Me.arrTeilWinkelControls(index).Enabled = False
        Next
        For index As Integer = 0 To Me.arrTeilWinkelChecks.GetLength(0) - 1
            Me.arrTeilWinkelChecks(index).Checked = False
            Me.arrTeilWinkelChecks(index).Enabled = False
        Next

        Me.cboKS_WinkelVerteilung.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboTeilLangenVerteilung_Gleich,
                                                                My.Resources.frmInput_Manuell_cboTeilLangenVerteilung_Frei})
        Me.cboKS_WinkelVerteilung.SelectedIndex = 0

        ' The angle handlers are attached only after SelectedIndex has been set to 0, so that
        ' assignment does not reach them.
        AddHandler_numTeilWinkel()
        AddHandler_chkTeilWinkel()

        UpdateTeilWinkelVerteilung_KS()

#End Region

#Region "KreuzVerbindung"
        Me.cboKV_KreuzVerbindung.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboKreuzVerbindung_Keine,
                                                        My.Resources.frmInput_Manuell_cboKreuzVerbindung_Kreisscheibe,
                                                        My.Resources.frmInput_Manuell_cboKreuzVerbindung_Kreuzmuffe})
        Me.cboKV_KreuzVerbindung.SelectedIndex = 0

        ' StandardmuffeMitSegel is skipped here, so positions in cboKV_Muffentyp differ from
        ' positions in the arrMuffentypen lists after that enum member.
        For Each item As String In lstMuffentypen
            If item = NameOf(enMuffentyp.StandardmuffeMitSegel) Then Continue For
            Select Case item
                Case NameOf(enMuffentyp.Standardmuffe) : item = My.Resources.frmInput_Manuell_Standardmuffe
                Case NameOf(enMuffentyp.StandardmuffeMitSegel) : item = My.Resources.frmInput_Manuell_StandardMuffeMitSegel
                Case NameOf(enMuffentyp.Vorspannmuffe) : item = My.Resources.frmInput_Manuell_Vorspannmuffe
            End Select
            Me.cboKV_Muffentyp.Items.Add(item)
        Next
        Me.cboKV_Muffentyp.SelectedIndex = 0
        Me.cboKV_Muffentyp.Enabled = False

#End Region

#Region "Zubehör"

        ' Clearing first keeps the group list from holding duplicates if the combo already has
        ' items.
        Me.cboZubehorGruppe.Items.Clear()

        ' Each enum name is swapped for its localized text. Any name without a Case is shown as
        ' the raw enum name.
        Dim zubehorGruppen As String() = System.Enum.GetNames(GetType(enZubehorGruppe))
        For Each zubehorItem As String In zubehorGruppen
            Select Case zubehorItem
                Case NameOf(enZubehorGruppe.AnschlussSet) : zubehorItem = My.Resources.frmInput_Manuell_AnschlussSet
                Case NameOf(enZubehorGruppe.MuffenSet) : zubehorItem = My.Resources.frmInput_Manuell_MuffenSet
                Case NameOf(enZubehorGruppe.KreuzmuffenSet) : zubehorItem = My.Resources.frmInput_Manuell_KreuzMuffenSet

                Case NameOf(enZubehorGruppe.Muffe) : zubehorItem = My.Resources.frmInput_Manuell_Muffe
                Case NameOf(enZubehorGruppe.Kreuzmuffe) : zubehorItem = My.Resources.frmInput_Manuell_Kreuzmuffe
                Case NameOf(enZubehorGruppe.Gabelstueck) : zubehorItem = My.Resources.frmInput_Manuell_Gabelstueck
                Case NameOf(enZubehorGruppe.Bolzen) : zubehorItem = My.Resources.frmInput_Manuell_Pin
                Case NameOf(enZubehorGruppe.Kontermutter) : zubehorItem = My.Resources.frmInput_Manuell_Kontermutter
                Case NameOf(enZubehorGruppe.Dichtung) : zubehorItem = My.Resources.frmInput_Manuell_Dichtung
                Case NameOf(enZubehorGruppe.Sicherungsring) : zubehorItem = My.Resources.frmInput_Manuell_Sicherungsring
                Case NameOf(enZubehorGruppe.Hakenschluessel) : zubehorItem = My.Resources.frmInput_Manuell_Hakenschluessel
                Case NameOf(enZubehorGruppe.Isolierscheibe) : zubehorItem = My.Resources.frmInput_Manuell_Isolierscheibe
            End Select
            Me.cboZubehorGruppe.Items.Add(zubehorItem)
        Next
        Me.cboZubehorGruppe.SelectedIndex = 0

#End Region

        ' Stored values from the current element overwrite the defaults set above.
        RestoreInputValuesFromCurrElement()

        ' Both data elements receive the same control state, so the begin-edit snapshot and the
        ' working element start out equal.
        Me.SaveInputValuesToDataElement(_Data.LocalDataElementAtBeginEdit)
        Me.SaveInputValuesToDataElement(_Data.LocalDataElement)

    End Sub

    ''' <summary>
    ''' Builds the diameter code with an "M" prefix and pads single digits to two: 8 gives "M08" and
    ''' 16 gives "M16". The function name serves as the result variable.
    ''' </summary>
    Private Function GetStabDurchm(ByVal stabDurchm As Integer) As String
        GetStabDurchm = stabDurchm.ToString
        If GetStabDurchm.Trim.Length = 1 Then
            GetStabDurchm = "M0" + GetStabDurchm
        Else
            GetStabDurchm = "M" + GetStabDurchm
        End If
    End Function


    ''' <summary>
    ''' Maps material and finish to the rennerix bar material. Stahl gives the hot-dip galvanized
    ''' entry for feuerverzinkt and stStahl12LF2 otherwise. Duplexstahl gives the satin-polished,
    ''' hand-polished or pickled 1.4462 entry. Edelstahl gives 1.4404 for handpoliert and pickled
    ''' 1.4401 otherwise. Any other material falls through to stStahl12LF2.
    ''' </summary>
    Private Function GetStabMat(ByVal mat As enMaterial, ByVal matAuf As enMaterialAusfuehrung) As rennerix.cRenneRix.enStabMaterial

        Select Case mat
            Case enMaterial.Stahl
                If matAuf.Equals(enMaterialAusfuehrung.feuerverzinkt) Then
                    Return rennerix.cRenneRix.enStabMaterial.stStahlFeuerverzinkt
                Else
                    Return rennerix.cRenneRix.enStabMaterial.stStahl12LF2
                End If
            Case enMaterial.Duplexstahl
                If matAuf.Equals(enMaterialAusfuehrung.satinpoliert) Then
                    Return rennerix.cRenneRix.enStabMaterial.stStahl1_4462_satin_poliert
                ElseIf matAuf.Equals(enMaterialAusfuehrung.handpoliert) Then
                    Return rennerix.cRenneRix.enStabMaterial.stStahl1_4462_handpoliert
                Else
                    Return rennerix.cRenneRix.enStabMaterial.stStahl1_4462_gebeizt
                End If
            Case enMaterial.Edelstahl
                If matAuf.Equals(enMaterialAusfuehrung.handpoliert) Then
                    Return rennerix.cRenneRix.enStabMaterial.stStahl1_4404_handpoliert
                Else
                    Return rennerix.cRenneRix.enStabMaterial.stStahl1_4401_gebeizt
                End If
        End Select

        Return rennerix.cRenneRix.enStabMaterial.stStahl12LF2

    End Function


    ''' <summary>
    ''' Builds an error box with the two header lines, the selected diameter and material text from
    ''' the combos, and the overall min/max in mm. "{0:F0}" on an Integer prints it without
    ''' decimals.
    ''' </summary>
    Private Sub ShowError_ValidateStabSysLaengen(ByVal minLaenge As Integer, ByVal maxLaenge As Integer)

        Dim sMsg As String = ""

        sMsg &= My.Resources.frmInput_Manuell_MsgBox_ErrorStabSysLaenge_Zeile1 & vbCrLf
        sMsg &= My.Resources.frmInput_Manuell_MsgBox_ErrorStabSysLaenge_Zeile2 & vbCrLf & vbCrLf

        sMsg &= "Info : " & My.Resources.frmInput_Manuell_MsgBox_Stab & CStr(Me.cboStabDurchmesser.SelectedItem) & ", " & CStr(Me.cboMaterial.SelectedItem) & vbCrLf

        sMsg &= My.Resources.frmInput_Manuell_MsgBox_LieferbareSysLaengen
        sMsg &= " Min = " & String.Format("{0:F0}", minLaenge) & " mm ,"
        sMsg &= " Max = " & String.Format("{0:F0}", maxLaenge) & " mm"

        System.Windows.Forms.MessageBox.Show(sMsg, "DETAN", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Same message as the shorter overload, plus one line per segment A to D. A segment appears
    ''' only when its min or max is above zero, so segments left at 0 by the caller are omitted.
    ''' </summary>
    Private Sub ShowError_ValidateStabSysLaengen(ByVal minLaenge As Integer, ByVal maxLaenge As Integer,
                                                 ByVal minA As Integer, ByVal maxA As Integer,
                                                 ByVal minB As Integer, ByVal maxB As Integer,
                                                 ByVal minC As Integer, ByVal maxC As Integer,
                                                 ByVal minD As Integer, ByVal maxD As Integer)

        Dim sMsg As String = ""

        sMsg &= My.Resources.frmInput_Manuell_MsgBox_ErrorStabSysLaenge_Zeile1 & vbCrLf
        sMsg &= My.Resources.frmInput_Manuell_MsgBox_ErrorStabSysLaenge_Zeile2 & vbCrLf & vbCrLf

        sMsg &= "Info : " & My.Resources.frmInput_Manuell_MsgBox_Stab & CStr(Me.cboStabDurchmesser.SelectedItem) & ", " & CStr(Me.cboMaterial.SelectedItem) & vbCrLf

        sMsg &= My.Resources.frmInput_Manuell_MsgBox_LieferbareSysLaengen
        sMsg &= " Min = " & String.Format("{0:F0}", minLaenge) & " mm ,"
        sMsg &= " Max = " & String.Format("{0:F0}", maxLaenge) & " mm"

        If (minA > 0 Or maxA > 0) Then
            sMsg &= vbCrLf
            sMsg &= My.Resources.frmListing_dcTeillaenge_1 & ": "
            sMsg &= " Min = " & String.Format("{0:F0}", minA) & " mm ,"
            sMsg &= " Max = " & String.Format("{0:F0}", maxA) & " mm"
        End If

        If (minB > 0 Or maxB > 0) Then
            sMsg &= vbCrLf
            sMsg &= My.Resources.frmListing_dcTeillaenge_2 & ": "
            sMsg &= " Min = " & String.Format("{0:F0}", minB) & " mm ,"
            sMsg &= " Max = " & String.Format("{0:F0}", maxB) & " mm"
        End If

        If (minC > 0 Or maxC > 0) Then
            sMsg &= vbCrLf
            sMsg &= My.Resources.frmListing_dcTeillaenge_3 & ": "
            sMsg &= " Min = " & String.Format("{0:F0}", minC) & " mm ,"
            sMsg &= " Max = " & String.Format("{0:F0}", maxC) & " mm"
        End If

        If (minD > 0 Or maxD > 0) Then
            sMsg &= vbCrLf
            sMsg &= My.Resources.frmListing_dcTeillaenge_4 & ": "
            sMsg &= " Min = " & String.Format("{0:F0}", minD) & " mm ,"
            sMsg &= " Max = " & String.Format("{0:F0}", maxD) & " mm"
        End If

        System.Windows.Forms.MessageBox.Show(sMsg, "DETAN", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
    End Sub


    ''' <summary>
    ''' Same segment logic as the system-length message, but it starts with the single header line
    ''' for a segment length error instead of the two system-length lines.
    ''' </summary>
    Private Sub ShowError_ValidateStabTeilLaengen(ByVal minLaenge As Integer, ByVal maxLaenge As Integer,
                                                  ByVal minA As Integer, ByVal maxA As Integer,
                                                  ByVal minB As Integer, ByVal maxB As Integer,
                                                  ByVal minC As Integer, ByVal maxC As Integer,
                                                  ByVal minD As Integer, ByVal maxD As Integer
                                                  )

        Dim sMsg As String = ""

        sMsg &= My.Resources.frmInput_Manuell_MsgBox_KV_Keine_ErrorTeilLaenge & vbCrLf

        sMsg &= "Info : " & My.Resources.frmInput_Manuell_MsgBox_Stab & CStr(Me.cboStabDurchmesser.SelectedItem) & ", " & CStr(Me.cboMaterial.SelectedItem) & vbCrLf

        sMsg &= My.Resources.frmInput_Manuell_MsgBox_LieferbareSysLaengen
        sMsg &= " Min = " & String.Format("{0:F0}", minLaenge) & " mm ,"
        sMsg &= " Max = " & String.Format("{0:F0}", maxLaenge) & " mm"

        If (minA > 0 Or maxA > 0) Then
            sMsg &= vbCrLf
            sMsg &= My.Resources.frmListing_dcTeillaenge_1 & ": "
            sMsg &= " Min = " & String.Format("{0:F0}", minA) & " mm ,"
            sMsg &= " Max = " & String.Format("{0:F0}", maxA) & " mm"
        End If

        If (minB > 0 Or maxB > 0) Then
            sMsg &= vbCrLf
            sMsg &= My.Resources.frmListing_dcTeillaenge_2 & ": "
            sMsg &= " Min = " & String.Format("{0:F0}", minB) & " mm ,"
            sMsg &= " Max = " & String.Format("{0:F0}", maxB) & " mm"
        End If

        If (minC > 0 Or maxC > 0) Then
            sMsg &= vbCrLf
            sMsg &= My.Resources.frmListing_dcTeillaenge_3 & ": "
            sMsg &= " Min = " & String.Format("{0:F0}", minC) & " mm ,"
            sMsg &= " Max = " & String.Format("{0:F0}", maxC) & " mm"
        End If

        If (minD > 0 Or maxD > 0) Then
            sMsg &= vbCrLf
            sMsg &= My.Resources.frmListing_dcTeillaenge_4 & ": "
            sMsg &= " Min = " & String.Format("{0:F0}", minD) & " mm ,"
            sMsg &= " Max = " & String.Format("{0:F0}", maxD) & " mm"
        End If

        System.Windows.Forms.MessageBox.Show(sMsg, "DETAN", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
    End Sub


    ''' <summary>
    ''' Returns True when numMS_SystemLaenge lies within the computed bounds. Otherwise it moves the
    ''' value to the violated bound, shows the limits and returns False. Limits come from the
    ''' Einzelstabsystem configuration in _Calculation, not from the combos, and from
    ''' _DetanValidierung lookups by bar status, material and diameter code.
    ''' </summary>
    Private Function ValidateGesamtStabSyslaenge_KreuzmuffenStab() As Boolean

        Dim isErrorFound As Boolean
        Dim absMinLaenge As Integer
        Dim absMaxLaenge As Integer
        Dim stabStatus As rennerix.cRenneRix.enStabStatus = rennerix.cRenneRix.enStabStatus.stUndefiniert
        Dim stabMat As rennerix.cRenneRix.enStabMaterial = rennerix.cRenneRix.enStabMaterial.stStahl12LF2
        Dim stabDurchm As String = String.Empty
        Dim absMinLaengeAdjusted As Integer
        Dim absMaxLaengeAdjusted As Integer

        Dim minLaengeA As Integer = 0
        Dim maxLaengeA As Integer = 0
        Dim minLaengeB As Integer = 0
        Dim maxLaengeB As Integer = 0

        Dim minLaengeC As Integer = 0
        Dim maxLaengeC As Integer = 0
        Dim minLaengeD As Integer = 0
        Dim maxLaengeD As Integer = 0

        Dim einzelProfil As cEinzelstabsystem

        einzelProfil = Me._Calculation.PositionData.DetanConfig.Einzelstabsystem

        stabStatus = rennerix.cRenneRix.enStabStatus.stKreuzmuffenStab

        stabMat = GetStabMat(einzelProfil.Material, einzelProfil.MatAusfuehrung)
        stabDurchm = GetStabDurchm(einzelProfil.StabDurchmesser)

        ' With sleeves, the bar is treated as a symmetric A-B-C-D layout: A and D use the
        ' single-bar limits, and B and C use the sleeve/cross-sleeve bar limits. The total is (A +
        ' B) * 2; for example, minA = 500 and minB = 300 give absMin = 1600.
        If (einzelProfil.MuffenAnzahl > 0) Then

            minLaengeA = Me._DetanValidierung.GetMinStabLaenge(rennerix.cRenneRix.enStabStatus.stEinzelStab, stabMat, stabDurchm)
            absMinLaenge = minLaengeA

            minLaengeB = Me._DetanValidierung.GetMinStabLaenge(rennerix.cRenneRix.enStabStatus.stMuffenKreuzmuffenStab, stabMat, stabDurchm)
            absMinLaenge += minLaengeB

            absMinLaenge *= 2

            minLaengeC = minLaengeB

            minLaengeD = minLaengeA

            maxLaengeA = Me._DetanValidierung.GetMaxStabLaenge(rennerix.cRenneRix.enStabStatus.stEinzelStab, stabMat, stabDurchm)
            absMaxLaenge = maxLaengeA

            maxLaengeB = Me._DetanValidierung.GetMaxStabLaenge(rennerix.cRenneRix.enStabStatus.stMuffenKreuzmuffenStab, stabMat, stabDurchm)

            ' For Edelstahl with diameter 16 or more, the B maximum is cut by 6000, which also
            ' lowers C and the total. For example, maxB = 12000 becomes 6000.
            If einzelProfil.Material = enMaterial.Edelstahl And einzelProfil.StabDurchmesser >= 16 Then
                maxLaengeB -= 6000
            End If
            absMaxLaenge += maxLaengeB
            absMaxLaenge *= 2

            maxLaengeC = maxLaengeB
            maxLaengeD = maxLaengeA
        Else
            ' Without sleeves, both halves use the cross-sleeve bar limits, so absMin = 2 * minA.
            ' C and D stay 0, and the segment message leaves them out.
            minLaengeA = Me._DetanValidierung.GetMinStabLaenge(rennerix.cRenneRix.enStabStatus.stKreuzmuffenStab, stabMat, stabDurchm)
            absMinLaenge = minLaengeA
            absMinLaenge *= 2

            minLaengeB = minLaengeA

            maxLaengeA = Me._DetanValidierung.GetMaxStabLaenge(rennerix.cRenneRix.enStabStatus.stKreuzmuffenStab, stabMat, stabDurchm)

            If einzelProfil.Material = enMaterial.Edelstahl And einzelProfil.StabDurchmesser >= 16 Then
                maxLaengeA -= 6000
            End If
            absMaxLaenge = maxLaengeA
            absMaxLaenge *= 2

            maxLaengeB = maxLaengeA

        End If

        ' A lookup that yields zero or less for either bound stops validation with a plain
        ' message, before any input is changed.
        If absMinLaenge <= 0 Or absMaxLaenge <= 0 Then
            Windows.Forms.MessageBox.Show("No item found", "RenneRix")
            Return False
        End If

        ' Below the minimum, free distribution sets the system length and each segment to its
        ' minimum. Equal distribution needs each of the four equal parts to reach the largest
        ' segment minimum. With A = 500 and B = 300 that gives 500*2 + 500*2 = 2000, above absMin
        ' 1600. Without sleeves, C and D are 0, so the result is 2 * minA = absMin. Assigning a
        ' value outside a NumericUpDown's Minimum/Maximum throws.
        If Me.numMS_SystemLaenge.Value < absMinLaenge Then

            isErrorFound = True

            If Me.cboMS_Teillaengen.SelectedIndex = 1 Then
                Me.numMS_SystemLaenge.Value = absMinLaenge
                Me.numMS_TeilLaenge_A.Value = minLaengeA
                Me.numMS_TeilLaenge_B.Value = minLaengeB
                Me.numMS_TeilLaenge_C.Value = minLaengeC
                Me.numMS_TeilLaenge_D.Value = minLaengeD
            Else
                ' The Single result is converted implicitly to the Decimal Value.
                Dim systemLaengeMin As Single = Math.Max(minLaengeA, minLaengeB) * 2 + Math.Max(minLaengeC, minLaengeD) * 2
                Me.numMS_SystemLaenge.Value = systemLaengeMin
                UpdateTeilLaengenVerteilung_Gleichmaessig_MS()
            End If

            ' The adjusted bounds are set only on an error path and are read only when
            ' isErrorFound is True.
            absMinLaengeAdjusted = absMinLaenge
            absMaxLaengeAdjusted = absMaxLaenge
        End If

        ' Checked after any clamp to the minimum, so both branches can run only if the minimum
        ' exceeds the maximum.
        If Me.numMS_SystemLaenge.Value > absMaxLaenge Then

            isErrorFound = True

            If Me.cboMS_Teillaengen.SelectedIndex = 1 Then
                Me.numMS_SystemLaenge.Value = absMaxLaenge
                Me.numMS_TeilLaenge_A.Value = maxLaengeA
                Me.numMS_TeilLaenge_B.Value = maxLaengeB
                Me.numMS_TeilLaenge_C.Value = maxLaengeC
                Me.numMS_TeilLaenge_D.Value = maxLaengeD
            Else
                ' Equal distribution is limited by the smallest segment maximum. With maxA = 6000
                ' and maxB = 4000 that gives 4000*2 + 4000*2 = 16000, below absMax 20000. Without
                ' sleeves, min(maxC, maxD) is 0, so the result is 2 * maxA = absMax.
                Dim systemLaengeMax As Single = Math.Min(maxLaengeA, maxLaengeB) * 2 + Math.Min(maxLaengeC, maxLaengeD) * 2
                Me.numMS_SystemLaenge.Value = systemLaengeMax
                UpdateTeilLaengenVerteilung_Gleichmaessig_MS()
            End If

            absMinLaengeAdjusted = absMinLaenge
            absMaxLaengeAdjusted = absMaxLaenge
        End If

        ' The message appears after the inputs have been clamped and lists the overall bounds
        ' together with each segment's bounds.
        If isErrorFound Then
            ShowError_ValidateStabSysLaengen(absMinLaengeAdjusted, absMaxLaengeAdjusted, minLaengeA, maxLaengeA, minLaengeB, maxLaengeB, minLaengeC, maxLaengeC, minLaengeD, maxLaengeD)
            Return False
        End If

        einzelProfil = Nothing

        Return True

    End Function

End Class
