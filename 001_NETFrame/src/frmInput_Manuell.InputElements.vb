' Fills the manual-input form's dependent option lists (material finish, rod diameter, sleeve
' counts) from an element's configuration and the choices already made, and copies a data
' element's stored values into the form's controls. When the data object's selected element
' changes, the values are restored, the calculation button handler is run, and the form state is
' saved back into three element objects. The restore rebuilds the lists in dependency order
' (material, finish, diameter) and calls the needed selection handlers directly between
' RemoveEventHandlers and AddEventHandlers. Helpers keep backing arrays, lock arrays and controls
' for part lengths and plate angles in step, and share a system length or 360° evenly or around
' locked values. Image lists and the positions of the four configuration panels, which all share
' one location, are also built here.
#Enable Warning

Partial Public Class frmInput_Manuell
    Inherits frmBasis

#Region "TOC"
    '   SetMaterialAusfuehrung
    '   SetStabDurchmesser
    '   SetMS_Muffen
    '   SetKV_Muffen
    '   RestoreInputValuesFromCurrElement
    '   RestoreInputValuesFromDataElement
    '   _Data_IndexChanged
    '   BuildImageListFromResources_TeilWinkel
    '   SetPanelsLocation
#End Region


#Region "Input Elements: SetOptionsForMaterialAusfuehrung"
    ''' <summary>
    ''' Rebuilds cboMaterialAusfuehrung for a material index and rebuilds liCurrMatAusf alongside
    ''' it, so that liCurrMatAusf(i) is the finish enum behind item i of the box. The restore code
    ''' relies on this pairing when it calls liCurrMatAusf.IndexOf with a stored finish to get the
    ''' box index. Material 0 offers two finishes, except for a circular plate, which offers only
    ''' the galvanized one. Material 1 offers three polishes and material 2 offers one. For any
    ''' other material index no case matches and the box stays empty.
    ''' </summary>
    Private Sub SetMaterialAusfuehrung(ByVal dataElement As cDataElement,
                                                       ByVal materialIndex As Integer,
                                                       ByVal stabDurchm As Integer)
        ' When no element is given, neither the box nor liCurrMatAusf is touched.
        If dataElement Is Nothing Then Exit Sub
        With cboMaterialAusfuehrung

            ' BeginUpdate and EndUpdate keep the box from repainting for each added item, and
            ' Clear makes every call replace the whole list rather than add to it.
            .BeginUpdate()
            .Items.Clear()

            With dataElement
                With .DetanConfig
                    Select Case materialIndex
                        Case 0
                            If .ConfigType = enDetanConfigType.Kreuzverband Then
                                ' Für Kreuzverband nur walzblank/verzinkt
                                cboMaterialAusfuehrung.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMatAusfuehrung_walzblank,
                                                           My.Resources.frmInput_Manuell_cboMatAusfuehrung_feuerverzinkt})
                                liCurrMatAusf.Clear()
                                liCurrMatAusf.Add(enMaterialAusfuehrung.walzblank)
                                liCurrMatAusf.Add(enMaterialAusfuehrung.feuerverzinkt)
                            ElseIf .ConfigType = enDetanConfigType.Gabelstueck Then
                                ' Für Zubehör, insb. AnschlussGabel nur walzblank/verzinkt
                                cboMaterialAusfuehrung.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMatAusfuehrung_walzblank,
                                                           My.Resources.frmInput_Manuell_cboMatAusfuehrung_feuerverzinkt})
                                liCurrMatAusf.Clear()
                                liCurrMatAusf.Add(enMaterialAusfuehrung.walzblank)
                                liCurrMatAusf.Add(enMaterialAusfuehrung.feuerverzinkt)
                            ' Example: a steel circular plate whose stored finish is walzblank
                            ' finds no entry in liCurrMatAusf. IndexOf then returns -1, and the
                            ' restore code leaves the finish box with no selection.
                            ElseIf .ConfigType = enDetanConfigType.Kreisscheibe Then
                                ' Für Kreisscheibe nur verzinkt
                                cboMaterialAusfuehrung.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMatAusfuehrung_feuerverzinkt})
                                liCurrMatAusf.Clear()
                                liCurrMatAusf.Add(enMaterialAusfuehrung.feuerverzinkt)
                            Else
                                cboMaterialAusfuehrung.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMatAusfuehrung_walzblank,
                                                           My.Resources.frmInput_Manuell_cboMatAusfuehrung_feuerverzinkt})
                                liCurrMatAusf.Clear()
                                liCurrMatAusf.Add(enMaterialAusfuehrung.walzblank)
                                liCurrMatAusf.Add(enMaterialAusfuehrung.feuerverzinkt)
                            End If
                        Case 1
                            ' The display strings and the enum values are added in the same order.
                            ' Changing one list without the other breaks the index mapping.
                            cboMaterialAusfuehrung.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMatAusfuehrung_ep,
                                                       My.Resources.frmInput_Manuell_cboMatAusfuehrung_hp,
                                                       My.Resources.frmInput_Manuell_cboMatAusfuehrung_sp})
                            liCurrMatAusf.Clear()
                            liCurrMatAusf.Add(enMaterialAusfuehrung.elektropoliert)
                            liCurrMatAusf.Add(enMaterialAusfuehrung.handpoliert)
                            liCurrMatAusf.Add(enMaterialAusfuehrung.satinpoliert)
                        Case 2
                            cboMaterialAusfuehrung.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMatAusfuehrung_poliert})
                            liCurrMatAusf.Clear()
                            liCurrMatAusf.Add(enMaterialAusfuehrung.poliert)
                    End Select
                End With
            End With
            ' EndUpdate is reached on every path after BeginUpdate, including the case of an
            ' unmatched material index.
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' The list depends on dataElement (type, accessory group, cross connection, couplers) and on
    ''' the current cboZubehorOption selection, not only on the material. The accessory option must
    ''' therefore be selected before this runs to get the matching diameters.
    ''' </summary>
    Private Sub SetStabDurchmesser(ByVal dataElement As cDataElement, ByVal materialIndex As Integer, ByVal matAusfuehrungIndex As Integer)
        ' Returns without rebuilding when the form has no current element. Otherwise the diameter
        ' list is rebuilt from scratch, and any material index other than 0, 1 or 2 leaves it
        ' empty.
        If _Data.CurrElement Is Nothing Then Exit Sub
        With cboStabDurchmesser
            .BeginUpdate()
            .Items.Clear()
            With dataElement
                With .DetanConfig
                    Select Case materialIndex
                        Case 0 ' Stahl
                            If .ConfigType = enDetanConfigType.Kreuzverband Then
                                ' For steel, a cross connection made with a cross sleeve uses the
                                ' cross-sleeve list, and every other cross connection uses the
                                ' plain steel list.
                                If .Kreuzverband.KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then
                                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Kreuzmuffe)
                                Else
                                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)
                                End If
                            ElseIf .ConfigType = enDetanConfigType.MuffenStab Then
                                ' A cross sleeve on the rod decides the list before the sleeve
                                ' types are looked at. A sail sleeve only matters when there is no
                                ' cross sleeve.
                                If .Einzelstabsystem.MitKreuzmuffe Then
                                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Kreuzmuffe)
                                Else
                                    ' All three Or operands are evaluated, so arrMuffentyp needs
                                    ' at least three entries. A sail sleeve in any position
                                    ' selects the sail list; for example, the types Standard,
                                    ' MitSegel, Standard give the MitSegel list.
                                    If (.Einzelstabsystem.arrMuffentyp(0) = enMuffentyp.StandardmuffeMitSegel) Or
                                       (.Einzelstabsystem.arrMuffentyp(1) = enMuffentyp.StandardmuffeMitSegel) Or
                                       (.Einzelstabsystem.arrMuffentyp(2) = enMuffentyp.StandardmuffeMitSegel) Then
                                        cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_MuffenSet_MitSegel)
                                    Else
                                        cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)
                                    End If
                                End If
                            ' For accessories the accessory group decides the list, and for some
                            ' groups the accessory option box is read exactly as it stands when
                            ' this runs.
                            ElseIf .ConfigType = enDetanConfigType.Gabelstueck Then
                                With .Zubehor

                                    Select Case .ZubehorGruppe

                                        Case enZubehorGruppe.Hakenschluessel
                                            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Hakenschluessel)

                                        Case enZubehorGruppe.MuffenSet, enZubehorGruppe.Muffe

                                            ' For sleeves the list follows the option box index.
                                            ' Index 0 picks the list without sail and index 1 the
                                            ' list with sail. Every other value, including 2 and
                                            ' -1 when nothing is selected, falls through to the
                                            ' prestress-sleeve list.
                                            If cboZubehorOption.SelectedIndex = 0 Then ' enZubehorOption.OhneSegel
                                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_MuffenSet_OhneSegel)

                                            ElseIf cboZubehorOption.SelectedIndex = 1 Then
                                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_MuffenSet_MitSegel)

                                            Else
                                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Vorspannmuffe)

                                            End If

                                        Case enZubehorGruppe.Dichtung
                                            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Dichtung)

                                        Case enZubehorGruppe.Kontermutter
                                            ' Options 2 and 3 are the positions the restore code
                                            ' gives to Linksgewinde_Lang and Rechtsgewinde_Lang.
                                            ' Indices 0 and 1, and -1 when nothing is selected,
                                            ' use the plain steel list.
                                            If (cboZubehorOption.SelectedIndex = 2 Or cboZubehorOption.SelectedIndex = 3) Then
                                                ' Langgewinde
                                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Vorspannmuffe)
                                            Else
                                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)
                                            End If

                                        Case enZubehorGruppe.KreuzmuffenSet, enZubehorGruppe.Kreuzmuffe
                                            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Kreuzmuffe)

                                        Case Else
                                            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)

                                    End Select

                                End With
                            Else
                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl)
                            End If
                        Case 1 ' Duplexstahl
                            ' Duplex has no cross-sleeve list. A cross bond of any connection
                            ' type, and a rod with a cross sleeve, get the plain or sail duplex
                            ' list.
                            If .ConfigType = enDetanConfigType.Kreuzverband Then
                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                            ElseIf .ConfigType = enDetanConfigType.MuffenStab Then
                                If (.Einzelstabsystem.arrMuffentyp(0) = enMuffentyp.StandardmuffeMitSegel) Or
                                   (.Einzelstabsystem.arrMuffentyp(1) = enMuffentyp.StandardmuffeMitSegel) Or
                                   (.Einzelstabsystem.arrMuffentyp(2) = enMuffentyp.StandardmuffeMitSegel) Then
                                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl_MuffenSet_MitSegel)
                                Else
                                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                                End If
                            ElseIf .ConfigType = enDetanConfigType.Gabelstueck Then
                                With .Zubehor
                                    Select Case .ZubehorGruppe
                                        Case enZubehorGruppe.Hakenschluessel
                                            ' Hook spanner diameters come from the steel list for
                                            ' every material.
                                            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Hakenschluessel)
                                        Case enZubehorGruppe.MuffenSet, enZubehorGruppe.Muffe
                                            ' Unlike steel, duplex sleeves only handle options 0
                                            ' and 1. Any other option index, including -1, adds
                                            ' nothing and leaves the box empty.
                                            If cboZubehorOption.SelectedIndex = 0 Then ' enZubehorOption.OhneSegel
                                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                                            ElseIf cboZubehorOption.SelectedIndex = 1 Then
                                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl_MuffenSet_MitSegel)
                                            End If
                                        Case Else
                                            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                                    End Select
                                End With
                            Else
                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Duplexstahl)
                            End If
                        Case 2 ' Edelstahl
                            If .ConfigType = enDetanConfigType.Kreuzverband Then
                                If .Kreuzverband.KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then
                                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl_Kreuzmuffe)
                                Else
                                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl)
                                End If
                            ElseIf .ConfigType = enDetanConfigType.MuffenStab Then
                                If .Einzelstabsystem.MitKreuzmuffe Then
                                    cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl_Kreuzmuffe)
                                Else
                                    If (.Einzelstabsystem.arrMuffentyp(0) = enMuffentyp.StandardmuffeMitSegel) Or
                                       (.Einzelstabsystem.arrMuffentyp(1) = enMuffentyp.StandardmuffeMitSegel) Or
                                       (.Einzelstabsystem.arrMuffentyp(2) = enMuffentyp.StandardmuffeMitSegel) Then
                                        cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl_MuffenSet_MitSegel)
                                    Else
                                        cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl)
                                    End If
                                End If
                            ElseIf .ConfigType = enDetanConfigType.Gabelstueck Then
                                With .Zubehor
                                    Select Case .ZubehorGruppe
                                        Case enZubehorGruppe.Hakenschluessel
                                            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Stahl_Hakenschluessel)
                                        Case enZubehorGruppe.MuffenSet, enZubehorGruppe.Muffe
                                            ' Same rule as for duplex: option indices other than 0
                                            ' and 1 leave the diameter box empty.
                                            If cboZubehorOption.SelectedIndex = 0 Then ' enZubehorOption.OhneSegel
                                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl)
                                            ElseIf cboZubehorOption.SelectedIndex = 1 Then
                                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl_MuffenSet_MitSegel)
                                            End If
                                        ' Stainless accessories have their own cross-sleeve list.
                                        ' For duplex these two groups fall to Case Else.
                                        Case enZubehorGruppe.KreuzmuffenSet, enZubehorGruppe.Kreuzmuffe
                                            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl_Kreuzmuffe)
                                        Case Else
                                            cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl)
                                    End Select
                                End With

                            Else
                                cboStabDurchmesser.Items.AddRange(arrStabDurchm_Edelstahl)
                            End If
                    End Select
                End With
            End With
            ' The list is complete before EndUpdate. No item is selected here; callers choose the
            ' diameter afterwards.
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Builds cboMS_Muffen so that its index encodes the sleeve count. Without a cross connection
    ''' the items are none, 1, 2 and 3, so the index equals the count. With cross connection 1 or 2
    ''' only none and "2" are offered, so index 1 stands for two sleeves. Any other index, such as
    ''' -1, leaves the box empty. RestoreInputValuesFromDataElement sets the sleeve index on exactly
    ''' these assumptions.
    ''' </summary>
    Private Sub SetMS_Muffen(ByVal kreuzverbindungsIndex As Integer)
        If _Data.CurrElement Is Nothing Then Exit Sub
        With cboMS_Muffen
            .BeginUpdate()
            .Items.Clear()
            With _Data.CurrElement
                With .DetanConfig
                    Select Case kreuzverbindungsIndex
                        Case 0 ' Keine Kreuzverbindung
                            cboMS_Muffen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMuffen_Keine,
                                                                           "1",
                                                                           "2",
                                                                           "3"})
                        Case 1, 2
                            cboMS_Muffen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMuffen_Keine,
                                                                           "2"})
                    End Select
                End With
            End With
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Works like SetMS_Muffen for the cross bond. Index 0 gives none, 1 and 2, so the selected
    ''' index equals the sleeve count. Indices 1 and 2 offer no and yes instead. The restore code
    ''' writes MuffenAnzahl straight into the index, so there 0 means no and 1 means yes.
    ''' </summary>
    Private Sub SetKV_Muffen(ByVal kreuzverbindungIndex As Integer)
        If _Data.CurrElement Is Nothing Then Exit Sub
        With cboKV_Muffen
            .BeginUpdate()
            .Items.Clear()
            With _Data.CurrElement
                With .DetanConfig
                    Select Case kreuzverbindungIndex
                        Case 0
                            cboKV_Muffen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboMuffen_Keine,
                                                                           "1",
                                                                           "2"})
                        Case 1 ' Kreisscheibe
                            cboKV_Muffen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboKreisscheibe_Nein,
                                                                           My.Resources.frmInput_Manuell_cboKreisscheibe_Ja})
                        Case 2
                            cboKV_Muffen.Items.AddRange(New String() {My.Resources.frmInput_Manuell_cboKreisscheibe_Nein,
                                                                           My.Resources.frmInput_Manuell_cboKreisscheibe_Ja})
                    End Select
                End With
            End With
            .EndUpdate()
        End With
    End Sub
#End Region

#Region "RestoreInputValuesFromDataElement"
    ''' <summary>
    ''' Does nothing while _flag is True; otherwise it restores from _Data.CurrElement.
    ''' </summary>
    Public Sub RestoreInputValuesFromCurrElement()
        If Not (_flag) Then
            RestoreInputValuesFromDataElement(_Data.CurrElement)
        End If
    End Sub
    Public Sub RestoreInputValuesFromDataElement(localDataElement As cDataElement)
        ' With no material items the index writes below would have nothing to select. The method
        ' then leaves without touching any control or handler.
        If cboMaterial.Items.Count = 0 Then
            Exit Sub
        End If

        ' Every control write below happens between this call and AddEventHandlers at the end. The
        ' handlers the restore does need are called directly instead. An early exit between the
        ' two calls would leave the handlers detached.
        RemoveEventHandlers()

        If Not (localDataElement Is Nothing) Then
            With localDataElement

                '
                ' Position / Anzahl Elemente
                '
                txtPositionName.Text = .Position
                numAnzahl.Value = .Anzahl
                txtKdnPraegung.Text = .KdnPraegung

                '
                ' verbindungs-unabhängige Werte füllen.
                '

                With .DetanConfig.Einzelstabsystem

                    '1.74.0.2 / 05.09.2014
                    'Wenn wir von ElementSerie / EBZ / Kantenlänge / Diagonale aufrufen mit einem 12m Element, dann erscheinen alle
                    'Knöpfe in der Materialauswahl disabled. Dies kommt, weil zuvor kein SK aufgerufen wurde und somit kein Material
                    'tatsächlich ausgewählt ist. Es macht also Sinn, erstmal das Material zu setzen.
                    SetMaterial(localDataElement)
                    ' The material box index is set to the stored enum value, and SetMaterial runs
                    ' first so that this selection is possible.
                    cboMaterial.SelectedIndex = .Material

                    ' Materialauswahl,-ausführung,-durchmesser von Einzelstabsystem abholen
                    SetMaterialAusfuehrung(localDataElement, .Material, .StabDurchmesser)
                    ' IndexOf turns the stored finish enum into its position in the list just
                    ' built. A finish not offered for this material and type gives -1, which means
                    ' no selection.
                    cboMaterialAusfuehrung.SelectedIndex = liCurrMatAusf.IndexOf(.MatAusfuehrung)
                    ' This must follow the two lines above so the diameter list fits the restored
                    ' material. For accessories the list also depends on cboZubehorOption, which
                    ' at this point still holds its previous selection, because the accessory
                    ' option is restored only further down.
                    SetStabDurchmesser(localDataElement, .Material, cboMaterialAusfuehrung.SelectedIndex)

                    ' The diameter is selected as the string CStr produces, so only an item equal
                    ' to that string becomes selected.
                    cboStabDurchmesser.SelectedItem = CStr(.StabDurchmesser)

                    ' Optionen der Kreisscheibe
                    chkKSDrehen.Checked = cPreview2D_Kreisscheibe.KreisscheibeDrehen
                    chkShowGabel.Checked = cPreview2D_Kreisscheibe.GabelZeigen

                End With

                '
                ' Masken-Einstellungen (Radio-Buttons MuffenStab / Kreuzverband / Kreisscheibe setzen)
                '
                With .DetanConfig
                    If .ConfigType = enDetanConfigType.MuffenStab Then
                        ' Setting Checked when it is already True raises no CheckedChanged, and
                        ' the handlers are detached anyway. So the panel switch is run by calling
                        ' radKonfigOption_CheckedChanged directly, and previousConfigOption
                        ' records the radio now shown. The other three element types follow the
                        ' same pattern.
                        If Not (radStab.Checked) Then radStab.Checked = True
                        radKonfigOption_CheckedChanged(radStab, EventArgs.Empty)
                        Me.previousConfigOption = radStab

                        With .Einzelstabsystem

                            ' Muffenstab Oberflächenparameter setzen
                            numMS_SystemLaenge.Value = .SysLaenge
                            cboMS_Gabel.SelectedIndex = .GabelKonfig
                            ' The gable handler is called by hand because the index write above
                            ' runs while the event handlers are detached.
                            cboMS_Gabel_SelectedIndexChanged(cboMS_Gabel, EventArgs.Empty)
                            ' Thread type, length mode and length of end 1 go to the left side of
                            ' frmStabGewinde, and those of end 2 go to the right side.
                            frmStabGewinde.GewTyp_Links = .Gewindetyp_1
                            frmStabGewinde.GewTyp_Rechts = .Gewindetyp_2
                            frmStabGewinde.GewLaengeModus_Links = .GewindelaengeModus_1
                            frmStabGewinde.GewLaengeModus_Rechts = .GewindelaengeModus_2
                            frmStabGewinde.GewLaenge_Links = .Gewindelaenge_1
                            frmStabGewinde.GewLaenge_Rechts = .Gewindelaenge_2

                            ' Muffenstab Muffen-Parameter setzen
                            If .MitKreisscheibe Or .MitKreuzmuffe Then
                                ' When both flags are set, the cross-sleeve write runs second, so
                                ' index 2 wins.
                                If .MitKreisscheibe Then cboMS_Kreuzverbindung.SelectedIndex = 1
                                If .MitKreuzmuffe Then cboMS_Kreuzverbindung.SelectedIndex = 2
                                ' The sleeve list has to be rebuilt for the new cross-connection
                                ' index before a sleeve index is written into it.
                                SetMS_Muffen(cboMS_Kreuzverbindung.SelectedIndex)

                                ' Für Muffenstab mit Kreisscheibe und Kreuzmuffe gibt es maximal eine Kreuzverbindung
                                If .MuffenAnzahl = 0 Then ' nichts ausgewählt
                                    cboMS_Muffen.SelectedIndex = 0
                                Else ' wert wird übereinstimmen (0+1=1 oder 1+1=2). Siehe SetMS_Muffen()
                                    cboMS_Muffen.SelectedIndex = 1
                                End If
                            Else
                                ' The list built here has four items, so the stored MuffenAnzahl
                                ' has to lie between 0 and 3. For example, three sleeves give
                                ' index 3.
                                cboMS_Kreuzverbindung.SelectedIndex = 0
                                SetMS_Muffen(cboMS_Kreuzverbindung.SelectedIndex)

                                ' Direkt Wert übernehmen, da es keine KK gibt.
                                ' Die Aufreihenfolge eins zu eins mit CBO aufbauen.
                                cboMS_Muffen.SelectedIndex = .MuffenAnzahl

                                ' Label UpdateLochkreisInfo_KS anpassen
                            End If
                            ' This runs after both the cross connection and the diameter are set,
                            ' since the tooltip text reads both boxes.
                            UpdateLochkreisInfo_KS()


                            ' Dieser Schritt aktualisiert Muffentypen und Ringösen/Gabelkonfig.
                            cboMS_Muffen_SelectedIndexChanged(cboMS_Muffen, EventArgs.Empty)
                            ' The sleeve type boxes are written only after
                            ' cboMS_Muffen_SelectedIndexChanged has run. Each box index equals the
                            ' stored enum value for its sleeve position.
                            cboMS_Muffe1.SelectedIndex = .arrMuffentyp(0)
                            cboMS_Muffe2.SelectedIndex = .arrMuffentyp(1)
                            cboMS_Muffe3.SelectedIndex = .arrMuffentyp(2)

                            ' Muffenstab Stablängen-Parameter setzen

                            cboMS_Teillaengen.SelectedIndex = .TeilLaengenVerteilung

                            ' The loop runs over the element's array length, so the form's value,
                            ' lock, control and check arrays need at least that many entries. The
                            ' backing value is written before the control so that both hold the
                            ' same number.
                            For i = 0 To .arrTeillaengen.GetLength(0) - 1
                                arrTeilLaengenValues(i) = .arrTeillaengen(i)
                                arrTeilLaengenControls(i).Value = arrTeilLaengenValues(i)
                            Next

                            ' The element's lock states go into the form's locks and check boxes.
                            For i = 0 To .arrTeillaengen.GetLength(0) - 1
                                arrTeilLaengenSecurs(i) = .arrTeillaengenSperre(i)
                                arrTeilLaengenChecks(i).Checked = arrTeilLaengenSecurs(i)
                            Next

                            ' localTeillaengenAnzahl is set before chkMS_TeilLaengen_Click is
                            ' called, so the handler works with the element's part count.
                            localTeillaengenAnzahl = .TeillaengenAnzahl
                            chkMS_TeilLaengen_Click(Me, EventArgs.Empty)
                        End With

                    ' For a cross bond, height and width are written first. Then comes the
                    ' connection index, which is the stored enum value.
                    ElseIf .ConfigType = enDetanConfigType.Kreuzverband Then
                        If Not (radKreuzverband.Checked) Then radKreuzverband.Checked = True
                        radKonfigOption_CheckedChanged(radKreuzverband, EventArgs.Empty)
                        Me.previousConfigOption = radKreuzverband

                        With .Kreuzverband
                            numKV_Hoehe.Value = .Hoehe
                            numKV_Breite.Value = .Breite
                            cboKV_KreuzVerbindung.SelectedIndex = .KreuzVerbindung
                            ' SetKV_Muffen must run before MuffenAnzahl is used as an index, so
                            ' the box holds the items that value refers to.
                            SetKV_Muffen(cboKV_KreuzVerbindung.SelectedIndex)
                            cboKV_Muffen.SelectedIndex = .MuffenAnzahl
                            ' Only standard and prestress sleeves map to an index. Any other
                            ' sleeve type leaves cboKV_Muffentyp as it was.
                            If .Muffentyp = enMuffentyp.Standardmuffe Then cboKV_Muffentyp.SelectedIndex = 0
                            If .Muffentyp = enMuffentyp.Vorspannmuffe Then cboKV_Muffentyp.SelectedIndex = 1
                        End With

                    ' For a circular plate, the hole count and the distribution index are written
                    ' before the angle arrays. The distribution index equals the stored enum
                    ' value.
                    ElseIf .ConfigType = enDetanConfigType.Kreisscheibe Then
                        If Not (radKreisscheibe.Checked) Then radKreisscheibe.Checked = True
                        radKonfigOption_CheckedChanged(radKreisscheibe, EventArgs.Empty)
                        Me.previousConfigOption = radKreisscheibe

                        With .Kreisscheibe
                            numKS_LoecherAnzahl.Value = .LoecherAnzahl
                            cboKS_WinkelVerteilung.SelectedIndex = .WinkelVerteilung

                            ' dk860
                            ' disable TextChanged and Click event
                            ' for numCtrl and chkCtrl

                            RemoveHandler_numTeilWinkel()
                            ' Detaching the per-control TextChanged and Click handlers keeps them
                            ' from reacting while angles and locks are written one by one. They
                            ' are reattached after both loops.
                            RemoveHandler_chkTeilWinkel()

                            ' With even distribution this loop makes every angle read-only. The
                            ' second loop sets ReadOnly only for free distribution, where a locked
                            ' angle is read-only and an unlocked one editable. Each control
                            ' covered by the loops therefore gets exactly one ReadOnly write.
                            For i = 0 To .arrWinkel.GetLength(0) - 1
                                arrTeilWinkelValues(i) = .arrWinkel(i)
                                arrTeilWinkelControls(i).Value = arrTeilWinkelValues(i)
                                If .WinkelVerteilung = enVerteilungsTyp.Gleichmaessig Then
                                    arrTeilWinkelControls(i).ReadOnly = True
                                End If
                            Next

                            For i = 0 To .arrWinkel.GetLength(0) - 1
                                arrTeilWinkelSecurs(i) = .arrWinkelSperre(i)
                                arrTeilWinkelChecks(i).Checked = arrTeilWinkelSecurs(i)
                                If .WinkelVerteilung <> enVerteilungsTyp.Gleichmaessig Then
                                    arrTeilWinkelControls(i).ReadOnly = arrTeilWinkelSecurs(i)
                                End If
                            Next

                            chkKSDrehen.Checked = cPreview2D_Kreisscheibe.KreisscheibeDrehen
                            chkShowGabel.Checked = cPreview2D_Kreisscheibe.GabelZeigen

                            AddHandler_numTeilWinkel()
                            AddHandler_chkTeilWinkel()

                        End With
                    ElseIf .ConfigType = enDetanConfigType.Gabelstueck Then
                        If Not (radZubehor.Checked) Then radZubehor.Checked = True
                        radKonfigOption_CheckedChanged(radZubehor, EventArgs.Empty)
                        Me.previousConfigOption = radZubehor

                        With .Zubehor
                            ' The group index is the stored enum value, and its change handler
                            ' runs before the option is chosen. The option index set below
                            ' therefore applies to the box as that handler left it.
                            cboZubehorGruppe.SelectedIndex = .ZubehorGruppe
                            cboZubehorGruppe_SelectedIndexChanged(cboZubehorGruppe, EventArgs.Empty)

                            ' Each group maps its options to fixed box positions. For example, a
                            ' lock nut with Rechtsgewinde_Lang gets index 3 and a sleeve with
                            ' Vorspannmuffe gets index 2. Groups not listed get index 0. An option
                            ' not listed for its group leaves the index as the group handler left
                            ' it.
                            If .ZubehorOption <> enZubehorOption.Keine Then
                                Select Case .ZubehorGruppe

                                    Case enZubehorGruppe.Gabelstueck, enZubehorGruppe.AnschlussSet
                                        Select Case .ZubehorOption
                                            Case enZubehorOption.Linksgewinde
                                                cboZubehorOption.SelectedIndex = 0
                                            Case enZubehorOption.Rechtsgewinde
                                                cboZubehorOption.SelectedIndex = 1
                                        End Select


                                    Case enZubehorGruppe.Kontermutter
                                        Select Case .ZubehorOption
                                            Case enZubehorOption.Linksgewinde
                                                cboZubehorOption.SelectedIndex = 0
                                            Case enZubehorOption.Rechtsgewinde
                                                cboZubehorOption.SelectedIndex = 1
                                            Case enZubehorOption.Linksgewinde_Lang
                                                cboZubehorOption.SelectedIndex = 2
                                            Case enZubehorOption.Rechtsgewinde_Lang
                                                cboZubehorOption.SelectedIndex = 3
                                        End Select


                                    Case enZubehorGruppe.MuffenSet, enZubehorGruppe.Muffe
                                        Select Case .ZubehorOption
                                            Case enZubehorOption.OhneSegel
                                                cboZubehorOption.SelectedIndex = 0
                                            Case enZubehorOption.MitSegel
                                                cboZubehorOption.SelectedIndex = 1
                                            Case enZubehorOption.Vorspannmuffe
                                                cboZubehorOption.SelectedIndex = 2
                                        End Select

                                    Case enZubehorGruppe.Dichtung
                                        Select Case .ZubehorOption
                                            Case enZubehorOption.Flachdichtung
                                                cboZubehorOption.SelectedIndex = 0
                                            Case enZubehorOption.Runddichtung
                                                cboZubehorOption.SelectedIndex = 1
                                        End Select

                                    Case Else
                                        cboZubehorOption.SelectedIndex = 0

                                End Select
                            Else
                                ' reset SelectedIndex
                                cboZubehorOption.SelectedIndex = -1
                            End If
                            ' The option handler is called in every accessory case, including
                            ' after the reset to -1.
                            cboZubehorOption_SelectedIndexChanged(cboZubehorOption, EventArgs.Empty)
                        End With
                    End If
                End With
            End With
        End If

        ' This also runs when no element was given. While the form is visible, the handler for
        ' whichever radio is checked runs once more, now with all values in place.
        If Me.Visible = True Then
            If radStab.Checked Then
                radKonfigOption_CheckedChanged(radStab, EventArgs.Empty)
            ElseIf radKreuzverband.Checked Then
                radKonfigOption_CheckedChanged(radKreuzverband, EventArgs.Empty)
            ElseIf radKreisscheibe.Checked Then
                radKonfigOption_CheckedChanged(radKreisscheibe, EventArgs.Empty)
            ElseIf radZubehor.Checked Then
                radKonfigOption_CheckedChanged(radZubehor, EventArgs.Empty)
            End If
        End If

        ' Results are marked invalid before the event handlers are reattached.
        RaiseEvent InvalidateResults()
        ValidResults = False

        AddEventHandlers()
    End Sub

#End Region

    ''' <summary>
    ''' Restoring comes first because each save below reads the controls just filled. The same form
    ''' state is then written into LocalDataElement, CurrElement and LocalDataElementAtBeginEdit, so
    ''' all three hold the same values after a switch.
    ''' </summary>
    Public Sub _Data_IndexChanged() Handles _Data.IndexChanged
        ' Just another element is selected and
        ' we should restore all values.
        RestoreInputValuesFromCurrElement()


        ' 4.44.0.1
        ' immediately after load the last element
        ' after a reload all elements

        ' dk910 27.12.2018
        ' fix issue for first element ber controls are not loaded well
        ' The function DrawPictureAbHier is called via events in restore input values and it will fail
        ' because the controls are not set.
        ' A direct call of  Btn_Cal_Click after restore input valuessolves the problem 
        ' This is necessry for the LoadRutenblattCommand as call the indexer for the first element
        ' The problem is that by changing the element in the ribbon SetValueToControl je Feldtyp
        ' but the SetValueToControl shoul only be called during update maskchanged and not 
        ' by swichting elements
        ' otherwise also doube rendering will occur.
        ' 
        ' the direct call of BTN_Cal_Click because the BTNCalWillBeCalledAfterThisMethod lees properly working
        ' for the current implementation.
        ' Without spliting of the methode into private an public method another solution possible
        ' is to look if the list of interface commands is empty and call the BTN cal in this case
        Btn_Cal_Click(Btn_Cal, EventArgs.Empty)

        ' The flag is set after Btn_Cal_Click, so it ends up False whatever that call left in it.
        _Calculation.IsMovexConfigValid = False

        ' additionally save data back to current element.
        ' dk900 06.03.2018
        SaveInputValuesToDataElement(_Data.LocalDataElement)

        ' dk900 31.10.2018
        _Calculation.IsMovexConfigValid = False
        SaveInputValuesToDataElement(_Data.CurrElement)
        '
        ' 4.45.0.33 / 31.12.2018
        ' Achtung neue Werte: IsDirty Flag wurde im Aufruf fälschlicherweise
        ' anLocalDE übergeben. Behebung des Fehlers: IsDirty beim Wechsel von
        ' Elementen oder Reload von DB ist falsch.
        ' Konsequenzen für neue Werte: Elementrahmen um Grafik entfallen.
        '
        SaveInputValuesToDataElement(_Data.LocalDataElementAtBeginEdit)
    End Sub


    ''' <summary>
    ''' The image order fixes the indices: 0 is the unlocked picture and 1 the locked one.
    ''' </summary>
    Private Function BuildImageListFromResources_TeilWinkel() As ImageList
        Dim imgList As New ImageList

        With imgList.Images
            .Add(My.Resources.entsperrt)
            .Add(My.Resources.gesperrt)
        End With

        Return imgList
    End Function

    ''' <summary>
    ''' Indices 0 to 4 hold, in this order, the circular plate, end piece, rod crossing, rod and
    ''' accessory pictures.
    ''' </summary>
    Private Function BuildImageListFromResources_ElementTyp() As ImageList
        Dim imgList As New ImageList

        With imgList.Images
            .Add(My.Resources.Kreisscheibe)
            .Add(My.Resources.Endstueck)
            .Add(My.Resources.Stab_Kreuzung)
            .Add(My.Resources.Stab)
            .Add(My.Resources.Zubehoer)
        End With

        Return imgList
    End Function



    Private Sub SetPanelsLocation()
        ' Height / 2 is a Double, while New Point takes Integers, so the sum is rounded half to
        ' even. For example, a Y of 100 plus a height of 13 gives 106.5, which becomes 106. Both
        ' lines use the X of Line3D1.
        Line3D1.Location = New Point(Line3D1.Location.X, lblElementAuswahl.Location.Y + lblElementAuswahl.Height / 2)
        Line3D2.Location = New Point(Line3D1.Location.X, lblSystemAuswahl.Location.Y + lblSystemAuswahl.Height / 2)

        ' vDiff is the vertical gap between the system and material labels. All four panels get
        ' the same location, one gap below lblElementAuswahl, and only their heights differ.
        ' Example: label tops 40 and 64 give a vDiff of 24, so each panel height is the Bottom of
        ' its named control plus 12.
        Dim vDiff As Integer = lblMaterial.Top - lblSystemAuswahl.Top
        Dim location As New Point(0, lblElementAuswahl.Top + vDiff)
        panMuffenStab.Location = location
        panMuffenStab.Size = New System.Drawing.Size(Line3D1.Right, lblTeilLaenge_E.Bottom + vDiff / 2)

        panKreisscheibe.Location = location
        panKreisscheibe.Size = New System.Drawing.Size(Line3D1.Right, grpOptions.Bottom + vDiff / 2)

        panKreuzverband.Location = location
        panKreuzverband.Size = New System.Drawing.Size(Line3D1.Right, lblKreuzVerb_Muffentyp.Bottom + vDiff / 2)

        panZubehor.Location = location
        panZubehor.Size = New System.Drawing.Size(Line3D1.Right, panElementPreview.Bottom + vDiff / 2)
    End Sub

#Region "Input Helpers"
    ''' <summary>
    ''' Selects the item with the text value, or the first item when the list has no such item.
    ''' </summary>
    Private Sub SetSelectedIndex(ByVal cbo As ComboBox, ByVal value As String)
        ' FindStringExact ignores case and returns -1 when nothing matches. For an empty box the
        ' index stays -1, which clears the selection.
        Dim index As Integer = cbo.FindStringExact(value)
        If index < 0 AndAlso cbo.Items.Count > 0 Then index = 0
        cbo.SelectedIndex = index
    End Sub

    ''' <summary>
    ''' The number in the field, 0 while it holds none (empty while being typed).
    ''' </summary>
    Private Function GetValue(ByVal num As SellaVia.Windows.NumEdit) As Single
        Dim value As Single = 0
        ' Single.TryParse uses the current culture and sets value to 0 when parsing fails.
        Single.TryParse(num.Value, value)
        Return value
    End Function

    ''' <summary>
    ''' The radios are checked in this order. The rod system is the result whenever none of the
    ''' other three is checked.
    ''' </summary>
    Private Function GetPreviewType() As enPreviewType
        If radKreuzverband.Checked Then Return enPreviewType.Konfig_Kreuzverband
        If radKreisscheibe.Checked Then Return enPreviewType.Konfig_Kreisscheibe
        If radZubehor.Checked Then Return enPreviewType.Konfig_Zubehor
        Return enPreviewType.Konfig_Einzelstabsystem
    End Function

    ''' <summary>
    ''' An input changed: the order features and results are no longer valid, and the preview of
    ''' the shown system is redrawn.
    ''' </summary>
    Private Sub InvalidateKonfiguration()
        ' The flag is cleared before the events are raised, so their handlers already see the
        ' configuration as invalid.
        _Calculation.IsMovexConfigValid = False
        RaiseEvent InvalidatePreview(GetPreviewType())
        RaiseEvent InvalidateResults()
        ValidResults = False
    End Sub

    ''' <summary>
    ''' Every part in use gets the same share of the system length, e.g. 5000 mm in three parts
    ''' gives 1666.67 mm each; parts not in use get 0.
    ''' </summary>
    Private Sub UpdateTeilLaengenVerteilung_Gleichmaessig_MS()
        ' With a part count of 0 the condition i < 0 never holds, so no division by zero occurs
        ' and only the zeroing in SetTeilLaengenControls_MS applies.
        Dim sysLaenge As Single = GetValue(numMS_SystemLaenge)
        For i As Integer = 0 To arrTeilLaengenValues.GetLength(0) - 1
            If i < localTeillaengenAnzahl Then arrTeilLaengenValues(i) = sysLaenge / localTeillaengenAnzahl
        Next
        SetTeilLaengenControls_MS()
    End Sub

    ''' <summary>
    ''' Shares what the locked values and the value at fixIndex (-1 for none) leave of summe evenly
    ''' among the other values in use. Without such a value nothing changes.
    ''' </summary>
    Private Sub UpdateTeilVerteilung_Frei(ByVal values() As Single, ByVal securs() As Boolean, ByVal anzahl As Integer, ByVal summe As Single, ByVal fixIndex As Integer)
        ' values is changed in place. Example: summe 360, anzahl 4, index 0 locked at 90 and
        ' fixIndex -1 give a rest of 270 and freiAnzahl 3, so indices 1 to 3 each get 90. When the
        ' locked values exceed summe, the negative rest is shared out the same way. anzahl must
        ' not exceed the length of values or securs.
        Dim rest As Single = summe
        Dim freiAnzahl As Integer = 0
        For i As Integer = 0 To anzahl - 1
            If securs(i) OrElse i = fixIndex Then
                rest -= values(i)
            Else
                freiAnzahl += 1
            End If
        Next
        If freiAnzahl = 0 Then Exit Sub
        For i As Integer = 0 To anzahl - 1
            If Not (securs(i) OrElse i = fixIndex) Then values(i) = rest / freiAnzahl
        Next
    End Sub

    ''' <summary>
    ''' Shows the part lengths; parts not in use are 0.
    ''' </summary>
    Private Sub SetTeilLaengenControls_MS()
        For i As Integer = 0 To arrTeilLaengenValues.GetLength(0) - 1
            ' Values beyond the part count are zeroed in the backing array as well, not only in
            ' the display.
            If i >= localTeillaengenAnzahl Then arrTeilLaengenValues(i) = 0
            arrTeilLaengenControls(i).Value = arrTeilLaengenValues(i)
        Next
    End Sub

    ''' <summary>
    ''' The number of holes of the plate, which is the number of angles (at most 8).
    ''' </summary>
    Private Function GetLoecherAnzahl_KS() As Integer
        Dim anzahl As Integer = 0
        ' Integer.TryParse gives 0 on failure. The result is then held between 0 and the number of
        ' angle controls; for example, 12 with 8 controls gives 8.
        Integer.TryParse(numKS_LoecherAnzahl.Value, anzahl)
        Return Math.Max(0, Math.Min(anzahl, arrTeilWinkelControls.GetLength(0)))
    End Function

    ''' <summary>
    ''' One angle per hole: even angles are 360° shared out and cannot be typed; free ones can be
    ''' typed and locked, the unlocked ones sharing what the locked ones leave of 360°.
    ''' </summary>
    Private Sub UpdateTeilWinkelVerteilung_KS()
        Dim anzahl As Integer = GetLoecherAnzahl_KS()
        ' Any index other than 1, including -1 when nothing is selected, counts as even
        ' distribution.
        Dim gleich As Boolean = (cboKS_WinkelVerteilung.SelectedIndex <> 1)
        For i As Integer = 0 To arrTeilWinkelControls.GetLength(0) - 1
            arrTeilWinkelControls(i).Enabled = (i < anzahl)
            arrTeilWinkelChecks(i).Enabled = (i < anzahl) And Not gleich
            ' A locked angle is read-only in both modes, and lock boxes can only be used for holes
            ' in use under free distribution. Example: 3 even holes get 120 each. With 0 holes no
            ' value is assigned here, so nothing is divided by zero.
            arrTeilWinkelControls(i).ReadOnly = gleich Or arrTeilWinkelSecurs(i)
            If gleich And i < anzahl Then arrTeilWinkelValues(i) = 360 / anzahl
        Next
        ' In free mode the unlocked angles share what the locked ones leave. For example, 4 holes
        ' with one locked at 100 give the other three 260/3, about 86.67 each.
        If Not gleich Then UpdateTeilVerteilung_Frei(arrTeilWinkelValues, arrTeilWinkelSecurs, anzahl, 360, -1)
        SetTeilWinkelControls_KS()
    End Sub

    ''' <summary>
    ''' Shows the angles; angles without a hole are 0.
    ''' </summary>
    Private Sub SetTeilWinkelControls_KS()
        Dim anzahl As Integer = GetLoecherAnzahl_KS()
        For i As Integer = 0 To arrTeilWinkelValues.GetLength(0) - 1
            ' Angles beyond the hole count are zeroed in the backing array as well as in the
            ' display.
            If i >= anzahl Then arrTeilWinkelValues(i) = 0
            arrTeilWinkelControls(i).Value = arrTeilWinkelValues(i)
        Next
    End Sub

    ''' <summary>
    ''' A rod system with a circular plate shows the plate's bolt circle for the rod diameter (from
    ''' the DetanMasstab table) as the tip of its cross connection.
    ''' </summary>
    Private Sub UpdateLochkreisInfo_KS()
        Dim info As String = ""
        ' Only cross connection index 1 with a selected diameter gets tip text. Otherwise info
        ' stays empty and the tooltip shows no text.
        If cboMS_Kreuzverbindung.SelectedIndex = 1 AndAlso cboStabDurchmesser.SelectedItem IsNot Nothing Then
            Dim zeile As String = "KS_Lochkreis_fi_bei40"
            ' The row name gets the _Duplex suffix when the material box index equals
            ' enMaterial.Duplexstahl, so the box index is compared directly with the enum value.
            If cboMaterial.SelectedIndex = enMaterial.Duplexstahl Then zeile &= "_Duplex"
            Dim spalte As String = cboStabDurchmesser.SelectedItem.ToString
            Dim tabelle As DataTable = dsDetanSystem.Tables("DetanMasstab")
            ' The diameter text is used as the column name, so a diameter without a matching
            ' column leaves the tip empty. Every row whose Name matches overwrites info, so the
            ' last match wins.
            If tabelle.Columns.Contains(spalte) Then
                For Each row As DataRow In tabelle.Rows
                    If CStr(row("Name")) = zeile Then info = My.Resources.frmResult_cdcKS_Lochkreis_fi_bei40 & " = " & CStr(row(spalte)) & " mm"
                Next
            End If
        End If
        ToolTip1.SetToolTip(cboMS_Kreuzverbindung, info)
    End Sub

    ''' <summary>
    ''' Names the chosen accessory with its option below the accessory picture.
    ''' </summary>
    Private Sub UpdateZubehorInfo()
        Dim info As String = cboZubehorGruppe.Text
        ' With no option selected, only the group text is shown.
        If cboZubehorOption.SelectedIndex >= 0 Then info &= " - " & cboZubehorOption.Text
        lblZubehorInfo.Text = info
    End Sub

    ''' <summary>
    ''' Each call adds one more subscription per control, so additions and removals must come in
    ''' pairs, as in the circular plate restore. RemoveHandler for a handler that is not attached
    ''' does nothing.
    ''' </summary>
    Private Sub AddHandler_numTeilWinkel()
        For Each num As SellaVia.Windows.NumEdit In arrTeilWinkelControls
            AddHandler num.TextChanged, AddressOf numKS_TeilWinkel_TextChanged
        Next
    End Sub

    Private Sub RemoveHandler_numTeilWinkel()
        For Each num As SellaVia.Windows.NumEdit In arrTeilWinkelControls
            RemoveHandler num.TextChanged, AddressOf numKS_TeilWinkel_TextChanged
        Next
    End Sub

    ''' <summary>
    ''' Works the same way for the lock check boxes' Click event: calls must be paired with
    ''' RemoveHandler_chkTeilWinkel so each box keeps a single subscription.
    ''' </summary>
    Private Sub AddHandler_chkTeilWinkel()
        For Each chk As CheckBox In arrTeilWinkelChecks
            AddHandler chk.Click, AddressOf chkKS_TeilWinkel_Click
        Next
    End Sub

    Private Sub RemoveHandler_chkTeilWinkel()
        For Each chk As CheckBox In arrTeilWinkelChecks
            RemoveHandler chk.Click, AddressOf chkKS_TeilWinkel_Click
        Next
    End Sub
#End Region

End Class
