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
    ''' Rebuilds the sleeve choices for the chosen cross connection, then the material and diameter
    ''' lists that depend on it.
    ''' </summary>
    Private Sub cboKV_KreuzVerbindung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' All handlers are detached while lists are cleared and refilled. Otherwise every
        ' Items.Clear and SelectedIndex assignment below would re-enter these handlers.
        RemoveEventHandlers()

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

        ' The current diameter is kept as text and re-selected after the list is rebuilt, so the
        ' choice survives when the new list still offers it.
        Dim currentTube As String = ""
        If cboStabDurchmesser.SelectedItem IsNot Nothing Then
            currentTube = cboStabDurchmesser.SelectedItem.ToString
        End If

        ' Count - 1 is the last connection entry, the cross sleeve under the three cases above.
        ' Other handlers test this same case with the literal 2, so both agree only while the list
        ' keeps three entries.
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
            SetSelectedIndex(cboMaterial, currentMaterial)
            ' With events detached, the material handler is run by hand so controls depending on
            ' the material follow the rebuilt list.
            cboMaterial_SelectedIndexChanged(cboMaterial, System.EventArgs.Empty)

            cboStabDurchmesser.Items.Clear()

            ' The prestress sleeve only counts while the sleeve type box is enabled. cboKV_Muffen
            ' disables it when no sleeves are chosen.
            If cboKV_Muffentyp.Enabled AndAlso cboKV_Muffentyp.SelectedIndex = 1 Then
                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Vorspannmuffe)
            Else
                ' Index 0 is steel because the material array is always built as steel, then
                ' duplex steel.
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
        SetSelectedIndex(cboStabDurchmesser, currentTube)

        ' Unlike the sleeve type handler, this choice is recorded for runtime values.
        htRunTimeBcpValues(cboKV_KreuzVerbindung.Name) = cboKV_KreuzVerbindung.SelectedIndex

        RaiseEvent InvalidatePreview(enPreviewType.Konfig_Kreuzverband)
        RaiseEvent InvalidateResults()
        ' Any change invalidates earlier results until they are recalculated.
        ValidResults = False
        AddEventHandlers()
    End Sub
    ''' <summary>
    ''' A prestress sleeve forces steel and the prestress diameter list whatever the connection
    ''' type. Otherwise the cross sleeve keeps its own steel list.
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
            ' A prestress sleeve allows steel only. A previously chosen duplex steel cannot be
            ' restored and the selection falls back.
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
    ''' Rebuilds material and diameter lists for the sleeve choice and enables the sleeve type only
    ''' when sleeves are present.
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
                arrMaterial = New String() {My.Resources.frmInput_Manuell_cboMaterial_Stahl, My.Resources.frmInput_Manuell_cboMaterial_Duplexstahl}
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
        SetSelectedIndex(cboStabDurchmesser, currentTube)

        htRunTimeBcpValues(cboKV_Muffen.Name) = cboKV_Muffen.SelectedIndex

        ' Sender is cboKV_Muffen. Index 0 means no sleeves, so the sleeve type becomes irrelevant
        ' and is disabled. The diameter lists above were already chosen from the old enabled
        ' state.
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

#Region " Properties"

    ''' <summary>
    ''' Shows an error box and returns False when the cross sleeve angle lies outside 40° to 140°.
    ''' </summary>
    Private Function IsKreuzmuffeWinkelValid() As Boolean
        Dim thisSize As New SizeF(1.0F, 1.0F)
        thisSize.Width = CSng(numKV_Breite.Value)
        thisSize.Height = CSng(numKV_Hoehe.Value)
        Dim minAngel As Single = 40.0F
        Dim maxAngel As Single = 140.0F
        ' The included angle of the diagonals is 2 × atan(height / width); 57.29577951308232 is
        ' 180/π. Example: width 1000, height 1000 gives atan(1) = 45°, so 90°. Width 0 with
        ' positive height makes the Single ratio infinite, giving 180°.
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
    Private Function IsKreisscheibeWinkelValid() As Boolean
        Dim thisSize As New SizeF(1.0F, 1.0F)
        thisSize.Width = CSng(numKV_Breite.Value)
        thisSize.Height = CSng(numKV_Hoehe.Value)
        Dim minAngel As Single = 40.0F
        Dim maxAngel As Single = 180.0F
        Dim currAngel As Single = CSng(Math.Atan(thisSize.Height / thisSize.Width) * 57.29577951308232 * 2)
        ' Both the included angle and its supplement must reach 40°, so the accepted range is 40°
        ' to 140°. Example: height 3, width 1 gives 143.13°, whose supplement 36.87° fails.
        If currAngel < minAngel Or (maxAngel - currAngel) < minAngel Then
            Dim message As String
            ' The message reports whichever of the two angles is the smaller one, since that is
            ' the one below the limit.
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
    ''' Writes all four configurations regardless of which type is selected. ConfigType decides
    ''' which one applies. Does nothing while the material list is still empty.
    ''' </summary>
    Public Sub SaveInputValuesToDataElement(ByRef dataElement As cDataElement)

        If cboMaterial.Items.Count = 0 Then
            Exit Sub
        End If

        With dataElement
            .Anzahl = CInt(numAnzahl.Value)
            .KdnPraegung = txtKdnPraegung.Text

            ' MovexConfig is copied from PositionData below, so it is recalculated first when
            ' marked invalid.
            If _Calculation.IsMovexConfigValid = False Then
                _Calculation.Calculation()
            End If

            ' Copying is skipped when Equals reports the element equal to PositionData. If both
            ' were the same object, Clear would empty the list the loop then copies from.
            If dataElement.Equals(_Calculation.PositionData) = False Then
                .DetanConfig.MovexConfig.Clear()
                For Each liEntry As List(Of DictionaryEntry) In _Calculation.PositionData.DetanConfig.MovexConfig
                    .DetanConfig.MovexConfig.Add(liEntry)
                Next
            End If
            ' With no radio button checked the fork piece type is stored.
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
                ' Enum.Parse on the index text relies on enum values matching the combo order,
                ' e.g. "0" → value 0. A missing selection parses "-1" without error.
                .Material = CType(System.Enum.Parse(GetType(enMaterial), CStr(cboMaterial.SelectedIndex)), enMaterial)
                ' liCurrMatAusf runs parallel to the execution combo. An index of -1 throws here.
                .MatAusfuehrung = liCurrMatAusf(cboMaterialAusfuehrung.SelectedIndex)
                ' The diameter items are integer text, e.g. "16" → 16. No selection converts
                ' Nothing to 0.
                .StabDurchmesser = CInt(Me.cboStabDurchmesser.SelectedItem)

                .SysLaenge = CSng(numMS_SystemLaenge.Value)
                .GabelKonfig = CType(System.Enum.Parse(GetType(enGabelConfig), CStr(cboMS_Gabel.SelectedIndex)), enGabelConfig)
                ' Side 1 always takes the left thread settings and side 2 the right.
                .Gewindetyp_1 = frmStabGewinde.GewTyp_Links
                .Gewindetyp_2 = frmStabGewinde.GewTyp_Rechts
                .GewindelaengeModus_1 = frmStabGewinde.GewLaengeModus_Links
                .GewindelaengeModus_2 = frmStabGewinde.GewLaengeModus_Rechts
                .Gewindelaenge_1 = frmStabGewinde.GewLaenge_Links
                .Gewindelaenge_2 = frmStabGewinde.GewLaenge_Rechts
                .MitKreisscheibe = False
                .MitKreuzmuffe = False
                ' Without a cross connection the sleeve index is the sleeve count. With a circular
                ' plate or cross sleeve, any nonzero choice is stored as 2. Example: index 1 with
                ' a plate gives MuffenAnzahl 2.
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

                .arrMuffentyp(0) = CType(cboMS_Muffe1.SelectedIndex, enMuffentyp)
                .arrMuffentyp(1) = CType(cboMS_Muffe2.SelectedIndex, enMuffentyp)
                .arrMuffentyp(2) = CType(cboMS_Muffe3.SelectedIndex, enMuffentyp)
                .TeilLaengenVerteilung = CType(System.Enum.Parse(GetType(enVerteilungsTyp), CStr(cboMS_Teillaengen.SelectedIndex)), enVerteilungsTyp)
                ' The target array length drives both loops. The form's value and lock arrays must
                ' be at least that long, and arrTeillaengenSperre at least as long as
                ' arrTeillaengen.
                For idx As Integer = 0 To .arrTeillaengen.GetLength(0) - 1
                    .arrTeillaengen(idx) = arrTeilLaengenValues(idx)
                Next
                For idx As Integer = 0 To .arrTeillaengen.GetLength(0) - 1
                    .arrTeillaengenSperre(idx) = arrTeilLaengenSecurs(idx)
                Next
                ' The number of part lengths in use is stored apart from the fixed array length.
                .TeillaengenAnzahl = localTeillaengenAnzahl
            End With
            With .DetanConfig.Kreuzverband
                .Material = CType(System.Enum.Parse(GetType(enMaterial), CStr(cboMaterial.SelectedIndex)), enMaterial)
                .MatAusfuehrung = liCurrMatAusf(cboMaterialAusfuehrung.SelectedIndex)
                .StabDurchmesser = CInt(Me.cboStabDurchmesser.SelectedItem)

                .Hoehe = CSng(Me.numKV_Hoehe.Value)
                .Breite = CSng(Me.numKV_Breite.Value)

                .KreuzVerbindung = CType(Me.cboKV_KreuzVerbindung.SelectedIndex, enKreuzVerbindung)
                ' For plate and cross sleeve the list is no/yes, so index 1 means yes.
                .MuffenAnzahl = Me.cboKV_Muffen.SelectedIndex
                ' Only indexes 0 and 1 set a type. Otherwise Muffentyp keeps its previous value.
                If cboKV_Muffentyp.SelectedIndex = 0 Then .Muffentyp = enMuffentyp.Standardmuffe
                If cboKV_Muffentyp.SelectedIndex = 1 Then .Muffentyp = enMuffentyp.Vorspannmuffe
            End With
            With .DetanConfig.Kreisscheibe
                .Material = CType(System.Enum.Parse(GetType(enMaterial), CStr(cboMaterial.SelectedIndex)), enMaterial)
                .MatAusfuehrung = liCurrMatAusf(cboMaterialAusfuehrung.SelectedIndex)
                .StabDurchmesser = CInt(cboStabDurchmesser.SelectedItem)

                .LoecherAnzahl = CInt(numKS_LoecherAnzahl.Value)
                .WinkelVerteilung = CType(System.Enum.Parse(GetType(enVerteilungsTyp), CStr(cboKS_WinkelVerteilung.SelectedIndex)), enVerteilungsTyp)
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
                If cboZubehorOption.Items.Count > 0 AndAlso cboZubehorOption.SelectedIndex <> -1 Then
                    Select Case .ZubehorGruppe
                        Case enZubehorGruppe.AnschlussSet, enZubehorGruppe.Gabelstueck
                            Select Case cboZubehorOption.SelectedIndex
                                Case 0
                                    .ZubehorOption = enZubehorOption.Linksgewinde
                                Case 1
                                    .ZubehorOption = enZubehorOption.Rechtsgewinde
                            End Select
                            ' The part name is built as group and option joined by "_", e.g.
                            ' "Kontermutter_Linksgewinde". enZubehorteil must have a member with
                            ' exactly that name, or Enum.Parse throws. An option index outside the
                            ' cases leaves ZubehorOption at its previous value.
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
                            ' Groups without options are looked up by the group name alone.
                            .Zubehorteil = CType([Enum].Parse(GetType(enZubehorteil), CStr(.ZubehorGruppe.ToString)), enZubehorteil)
                    End Select
                Else
                    ' With no option list or no selection, each group falls back to its first
                    ' option.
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
