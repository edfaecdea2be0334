' Builds article-number lists and Movex configuration entries for a Detan calculation position,
' and resolves material, finish and order-number strings for single accessory parts. The
' Kreuzverband and Kreisscheibe routines first clear arlArtikelNummer and
' PositionData.DetanConfig.MovexConfig. They then append article strings carrying a detail suffix
' between asterisks. After that they add one configuration entry per rod group or disc, with a
' "Stueck" quantity inserted at position 1 and scaled from PositionData.Anzahl. The accessory
' routines build a lookup key from a material prefix ("S#", "D#", "E#"), the part name and, for
' Duplexstahl, a finish suffix. They pass this key, a column name and the rod diameter to
' _DetanValidierung.GetDetanItem. The order of steps matters: each configuration call reads the
' last list element, so the article string must be appended and suffixed first.
#Region "Imports"

Option Explicit On

#End Region ' Imports

Partial Public Class cCalculation_DetanKonfig
	Inherits SellaVia.CalculationBasis

#Region "Declarations"

	' Eingabedaten Manuelle/Automatische Eingabe...
#End Region ' Declarations


#Region "Explode Müssbausteine"

    ''' <summary>
    ''' Fills arlArtikelNummer with one string per rod, and per disc where present, for the
    ''' configured cross bracing. It adds MovexConfig entries whose "Stueck" counts the rods per
    ''' position, then records length notices for short net rod lengths in liFehlerMeldungen.
    ''' </summary>
    Private Sub GetArtikelNummer_Kreuzverband()

        Dim strKreuzverbandArtikelnummer As String = ""
        Dim fltLaenge As Single

        ' Both lists are emptied so that the results describe only this position; the
        ' configuration entries below depend on the list's last element being the current one.
        arlArtikelNummer.Clear()
        Me.PositionData.DetanConfig.MovexConfig.Clear()
        With PositionData.DetanConfig.MovexConfig

            ' Inside this nested With every leading dot refers to Kreuzverband, so MovexConfig is
            ' always addressed by its full path below.
            With PositionData.DetanConfig.Kreuzverband

                ' 20180502 Betonung von Duplexstahl und Edelstahl berücksichtigt...
                If .Material = enMaterial.Stahl Then
                    ' Steel rods of diameter 76 or more get the first number and thinner steel
                    ' rods the second. For example, 76 selects "0802.510" and 72 selects
                    ' "0802.500".
                    If .StabDurchmesser >= 76 Then
                        strKreuzverbandArtikelnummer = "0802.510"
                    Else
                        strKreuzverbandArtikelnummer = "0802.500"
                    End If
                Else ' Duplexstahl oder Edelstahl
                    ' Every material other than Stahl shares one rod number.
                    strKreuzverbandArtikelnummer = "0800.800"
                End If

                Select Case .KreuzVerbindung
                    Case enKreuzVerbindung.Keine
                        Me.arlArtikelNummer.Add(strKreuzverbandArtikelnummer)
                        ' The detail text from GetDetailString_KV with index 0 is appended as "
                        ' *...*" to the element just added, so the list entry carries both the
                        ' number and its detail.
                        Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"

                        Me.arlArtikelNummer.Add(strKreuzverbandArtikelnummer)
                        Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"

                        ' Only one configuration entry is made for the two identical rods above.
                        ' Its quantity is set to twice the position count instead of one entry per
                        ' rod.
                        Me.PositionData.DetanConfig.MovexConfig.Add(Me.GetMovexConfig_KV_Stab(PositionData, CStr(arlArtikelNummer(arlArtikelNummer.Count - 1)), 0))
                        ' The quantity is inserted at index 1 of the returned configuration,
                        ' directly after its first entry. For example, Anzahl 3 gives Stueck 6.
                        Me.PositionData.DetanConfig.MovexConfig(Me.PositionData.DetanConfig.MovexConfig.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 2))

                    Case enKreuzVerbindung.Kreisscheibe
                        ' With a disc connection, four identical rod strings are listed, followed
                        ' by one disc.
                        Me.arlArtikelNummer.Add(strKreuzverbandArtikelnummer)
                        Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"

                        Me.arlArtikelNummer.Add(strKreuzverbandArtikelnummer)
                        Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"

                        Me.arlArtikelNummer.Add(strKreuzverbandArtikelnummer)
                        Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"

                        Me.arlArtikelNummer.Add(strKreuzverbandArtikelnummer)
                        Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"

                        Me.PositionData.DetanConfig.MovexConfig.Add(Me.GetMovexConfig_KV_Stab(PositionData, CStr(arlArtikelNummer(arlArtikelNummer.Count - 1)), 0))
                        ' One rod configuration covers all four rods, so Anzahl 2 gives Stueck 8.
                        Me.PositionData.DetanConfig.MovexConfig(Me.PositionData.DetanConfig.MovexConfig.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 4))

                        ' The disc number follows the same material and diameter rules as in
                        ' GetArtikelNummer_Kreisscheibe: steel below 52 takes one number, steel of
                        ' 52 or more takes another, and Duplexstahl and Edelstahl each have their
                        ' own.
                        If .Material = enMaterial.Stahl Then
                            If .StabDurchmesser < 52 Then
                                Me.arlArtikelNummer.Add("0815.020")
                            Else
                                Me.arlArtikelNummer.Add("0815.029-00001")
                            End If
                        ElseIf .Material = enMaterial.Duplexstahl Then
                            Me.arlArtikelNummer.Add("0815.030")
                        ElseIf .Material = enMaterial.Edelstahl Then
                            Me.arlArtikelNummer.Add("0815.010")
                        End If
                        Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KS(PositionData) & "*"

                        Me.PositionData.DetanConfig.MovexConfig.Add(Me.GetMovexConfig_KV_Kreisscheibe(PositionData, CStr(arlArtikelNummer(arlArtikelNummer.Count - 1))))
                        ' One disc per position, so its Stueck equals Anzahl.
                        Me.PositionData.DetanConfig.MovexConfig(Me.PositionData.DetanConfig.MovexConfig.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

                    ' A Kreuzmuffe connection lists two rods with their own configurations, each
                    ' counted once per position.
                    Case enKreuzVerbindung.Kreuzmuffe
                        Me.arlArtikelNummer.Add(strKreuzverbandArtikelnummer)
                        Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"

                        Me.PositionData.DetanConfig.MovexConfig.Add(Me.GetMovexConfig_KV_Stab(PositionData, CStr(arlArtikelNummer(arlArtikelNummer.Count - 1)), 0))
                        Me.PositionData.DetanConfig.MovexConfig(Me.PositionData.DetanConfig.MovexConfig.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

                        Me.arlArtikelNummer.Add(strKreuzverbandArtikelnummer)
                        ' The second rod uses detail index 1, so both its detail text and its
                        ' configuration may differ from the first rod's, which uses index 0.
                        Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 1) & "*"

                        Me.PositionData.DetanConfig.MovexConfig.Add(Me.GetMovexConfig_KV_Stab(PositionData, CStr(arlArtikelNummer(arlArtikelNummer.Count - 1)), 1))
                        Me.PositionData.DetanConfig.MovexConfig(Me.PositionData.DetanConfig.MovexConfig.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))
                End Select

                ' Every net rod length is checked independently; the rod number shown to the user
                ' is the zero-based index plus one.
                For intIndex As Integer = 0 To Me.liKV_NettoStabLaengen.Count - 1
                    fltLaenge = Me.liKV_NettoStabLaengen(intIndex)

                    ' At most one notice is raised per rod. Steel below 900 mm gets the
                    ' shorter-limit text, and any material below 1000 mm gets the other. For
                    ' example, steel at 850 gets the first text, steel at 950 the second, and
                    ' Edelstahl at 850 the second, because the first branch requires Stahl.
                    If fltLaenge < 900 And .Material = enMaterial.Stahl Then
                        ' The length is printed with "F0", i.e. rounded to whole millimetres, so
                        ' 949.6 appears as "950 mm".
                        Dim strText As String = My.Resources.Resources.frmResult_cdcFehler_NettoStabLaenge & " " & "(" & My.Resources.Resources.frmResult_cdcStabnummer & " " & (intIndex + 1).ToString & ")" & " = " & String.Format("{0:F0}", fltLaenge) & " mm. " & My.Resources.Resources.frmResult_cdcFehler_EinzelstabKleiner90cm
                        ' The entries are stored as calcNotice, so they are reported as notices
                        ' rather than calculation errors.
                        Me.liFehlerMeldungen.Add(New cCalculationError(strText, cCalculationError.enErrorType.calcNotice))
                    ElseIf fltLaenge < 1000 Then
                        Dim strText As String = My.Resources.Resources.frmResult_cdcFehler_NettoStabLaenge & " " & "(" & My.Resources.Resources.frmResult_cdcStabnummer & " " & (intIndex + 1).ToString & ")" & " = " & String.Format("{0:F0}", fltLaenge) & " mm. " & My.Resources.Resources.frmResult_cdcFehler_EinzelstabKleiner100cm
                        Me.liFehlerMeldungen.Add(New cCalculationError(strText, cCalculationError.enErrorType.calcNotice))
                    End If
                Next

            End With

        End With

    End Sub


    ''' <summary>
    ''' Lists the single disc article with a configuration of Stueck = Anzahl. It then reads two
    ''' dimensions for the disc from the "DetanMasstab" table of dsDetanSystem into
    ''' KS_Lochkreis_fi_bei40 and KS_Aussen_fi_bei40.
    ''' </summary>
    Private Sub GetArtikelNummer_Kreisscheibe()

        Dim strKreisscheibeArtikelnummer As String

        Dim strDurchmesser As String
        Dim strSystem As String
        Dim lngRow As Integer

        arlArtikelNummer.Clear()
        Me.PositionData.DetanConfig.MovexConfig.Clear()
        With PositionData.DetanConfig.MovexConfig

            With PositionData.DetanConfig.Kreisscheibe

                ' Steel below diameter 52 takes "0815.020" and steel of 52 or more takes
                ' "0815.029-00001"; Duplexstahl and Edelstahl each map to one fixed number.
                If .Material = enMaterial.Stahl Then
                    If .StabDurchmesser < 52 Then
                        Me.arlArtikelNummer.Add("0815.020")
                    Else
                        Me.arlArtikelNummer.Add("0815.029-00001")
                    End If
                ElseIf .Material = enMaterial.Duplexstahl Then
                    Me.arlArtikelNummer.Add("0815.030")
                ElseIf .Material = enMaterial.Edelstahl Then
                    Me.arlArtikelNummer.Add("0815.010")
                End If
                Me.arlArtikelNummer(Me.arlArtikelNummer.Count - 1) += " *" & GetDetailString_KS(PositionData) & "*"

                Me.PositionData.DetanConfig.MovexConfig.Add(Me.GetMovexConfig_KS(PositionData, CStr(arlArtikelNummer(arlArtikelNummer.Count - 1))))
                ' Stueck is inserted at index 1 of the configuration returned by
                ' GetMovexConfig_KS, directly after its first entry.
                Me.PositionData.DetanConfig.MovexConfig(Me.PositionData.DetanConfig.MovexConfig.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))


                ' The diameter's text form is used as the column name in the table, so it must
                ' match a column exactly. The DataRow string indexer raises an exception for an
                ' unknown column.
                strDurchmesser = Me.PositionData.DetanConfig.Kreisscheibe.StabDurchmesser.ToString
                strSystem = "DetanMasstab"
                ' The first dimension is read from row 0 for most materials and from row 8 for
                ' Duplexstahl. For example, Duplexstahl with diameter 30 reads row 8, column "30".
                lngRow = 0
                If Me.PositionData.DetanConfig.Kreisscheibe.Material = enMaterial.Duplexstahl Then
                    lngRow = 8
                End If
                ' CSng converts the cell value to Single; a cell that cannot be converted raises
                ' an exception here.
                Me.KS_Lochkreis_fi_bei40 = CSng(Me.dsDetanSystem.Tables(strSystem).Rows(lngRow)(strDurchmesser))

                ' The second dimension uses row 1, or row 9 for Duplexstahl, i.e. the row after
                ' the first dimension's row.
                lngRow = 1
                If Me.PositionData.DetanConfig.Kreisscheibe.Material = enMaterial.Duplexstahl Then
                    lngRow = 9
                End If
                Me.KS_Aussen_fi_bei40 = CSng(Me.dsDetanSystem.Tables(strSystem).Rows(lngRow)(strDurchmesser))

            End With

        End With

    End Sub


    ''' <summary>
    ''' Builds one display string for a fork piece: a localized label, then "M" and the diameter.
    ''' Unlike the routines above, it leaves MovexConfig untouched.
    ''' </summary>
    Private Sub GetArtikelNummer_Gabelstueck()

        Dim strGabelStueckArtikelnummer As String = ""

        arlArtikelNummer.Clear()
        With PositionData.DetanConfig.Zubehor

            Dim strDurchmesser As String

            ' Diameters below 10 are padded to two digits, so 8 becomes "M08" and 24 stays "M24".
            If .StabDurchmesser < 10 Then
                strDurchmesser = "0" & .StabDurchmesser.ToString
            Else
                strDurchmesser = .StabDurchmesser.ToString
            End If

            strGabelStueckArtikelnummer = My.Resources.Resources.frmResult_calcGabel & " M" & strDurchmesser

            Me.arlArtikelNummer.Add(strGabelStueckArtikelnummer)

        End With

    End Sub

#End Region ' Explode Müssbausteine


#Region "Zugstäbe manuell"

    ''' <summary>
    ''' Returns the material name for a part of a single-rod system. Rods and discs get fixed names
    ''' chosen in code, while every other part is looked up in the "Material" column under a
    ''' composite key.
    ''' </summary>
    Private Function GetMaterial_Einzelstabsystem(ByVal zubehorTeil As enZubehorteil) As String

        Dim strZubehorteil As String = String.Empty

        With Me.PositionData.DetanConfig.Einzelstabsystem
            If .Material = enMaterial.Stahl Then
                ' The key starts with a material prefix: "S#" for Stahl, "D#" for Duplexstahl and
                ' "E#" for everything else.
                strZubehorteil &= "S#"
            ElseIf .Material = enMaterial.Duplexstahl Then
                strZubehorteil &= "D#"
            Else
                strZubehorteil &= "E#"
            End If

            If zubehorTeil = enZubehorteil.Zugstab Then
                If .Material = enMaterial.Stahl Then
                    ' Steel rod grade depends on diameter. Above 76 it is "S470", above 12 up to
                    ' 76 it is "S520", and 12 or less it is "S355J2". For example, 76 gives "S520"
                    ' and 12 gives "S355J2".
                    If .StabDurchmesser > 76 Then ' 20161026
                        Return "S470"
                    ElseIf .StabDurchmesser > 12 Then
                        Return "S520"
                    Else
                        Return "S355J2"
                    End If
                ElseIf .Material = enMaterial.Duplexstahl Then
                    Return "Duplexstahl"
                ElseIf .Material = enMaterial.Edelstahl Then
                    Return "Edelstahl_A4"
                End If
            ElseIf zubehorTeil = enZubehorteil.Kreisscheibe Then
                If .Material = enMaterial.Stahl Then
                    Return "S355J2"
                ElseIf .Material = enMaterial.Duplexstahl Then
                    Return "Duplexstahl"
                ElseIf .Material = enMaterial.Edelstahl Then
                    Return "Edelstahl_A4"
                End If
            Else
                strZubehorteil &= zubehorTeil.ToString
            End If

            ' Materialausführung prüfen...
            If .Material = enMaterial.Duplexstahl And Not zubehorTeil.ToString = "Bolzen" Then
                Select Case .MatAusfuehrung
                    Case enMaterialAusfuehrung.elektropoliert : strZubehorteil &= " EP"
                    Case enMaterialAusfuehrung.handpoliert : strZubehorteil &= " HP"
                    Case enMaterialAusfuehrung.satinpoliert : strZubehorteil &= " SP"
                End Select
            End If

            ' An Isolierscheibe is always looked up as "D#Isolierscheibe", whatever the material,
            ' and any suffix added above is discarded.
            If zubehorTeil.ToString = "Isolierscheibe" Then
                strZubehorteil = "D#"
                strZubehorteil &= zubehorTeil.ToString
            End If
            ' GetDetanItem receives the key, the column name and the rod diameter, and its result
            ' is returned unchanged.
            Return Me._DetanValidierung.GetDetanItem(strZubehorteil, "Material", .StabDurchmesser)

        End With

    End Function

    ''' <summary>
    ''' Returns the finish for a part of a single-rod system. For rods it is the enum name, and for
    ''' discs one of four fixed texts. Every other part is looked up with a column name chosen from
    ''' material and finish.
    ''' </summary>
    Private Function GetMatAusfuehrung_Einzelstabsystem(ByVal zubehorTeil As enZubehorteil) As String
        Dim strZubehorteil As String = String.Empty
        Dim strMatAusfuehrung As String = String.Empty

        With Me.PositionData.DetanConfig.Einzelstabsystem
            If zubehorTeil = enZubehorteil.Zugstab Then
                Return .MatAusfuehrung.ToString
            ElseIf zubehorTeil = enZubehorteil.Kreisscheibe Then
                ' For discs, walzblank is reported as "feuerverzinkt" and handpoliert as
                ' "poliert", so several finishes share one text.
                Select Case .MatAusfuehrung
                    Case enMaterialAusfuehrung.elektropoliert : Return "elektropoliert"
                    Case enMaterialAusfuehrung.feuerverzinkt, enMaterialAusfuehrung.walzblank : Return "feuerverzinkt"
                    Case enMaterialAusfuehrung.handpoliert, enMaterialAusfuehrung.poliert : Return "poliert"
                    Case enMaterialAusfuehrung.satinpoliert : Return "satinpoliert"
                End Select
            Else
                ' The column name depends on the material. For steel it is "MatAusfuehrung_wb" for
                ' walzblank and "MatAusfuehrung_fv" for feuerverzinkt, and other steel finishes
                ' leave it empty. Duplexstahl uses "MatAusfuehrung", and every other material uses
                ' "MatAusfuehrung_p".
                If .Material = enMaterial.Stahl Then
                    strZubehorteil &= "S#"
                    Select Case .MatAusfuehrung
                        Case enMaterialAusfuehrung.walzblank : strMatAusfuehrung = "MatAusfuehrung_wb"
                        Case enMaterialAusfuehrung.feuerverzinkt : strMatAusfuehrung = "MatAusfuehrung_fv"
                    End Select
                ElseIf .Material = enMaterial.Duplexstahl Then
                    strZubehorteil &= "D#"
                    strMatAusfuehrung = "MatAusfuehrung"
                Else
                    strZubehorteil &= "E#"
                    strMatAusfuehrung = "MatAusfuehrung_p"
                End If
                strZubehorteil &= zubehorTeil.ToString
            End If

            ' Materialausführung prüfen...
            If .Material = enMaterial.Duplexstahl And Not zubehorTeil.ToString = "Bolzen" Then
                Select Case .MatAusfuehrung
                    Case enMaterialAusfuehrung.elektropoliert : strZubehorteil &= " EP"
                    Case enMaterialAusfuehrung.handpoliert : strZubehorteil &= " HP"
                    Case enMaterialAusfuehrung.satinpoliert : strZubehorteil &= " SP"
                End Select
            End If

            If zubehorTeil.ToString = "Isolierscheibe" Then
                strZubehorteil = "D#"
                strZubehorteil &= zubehorTeil.ToString
                ' An Isolierscheibe overrides both the key and the column name, so its lookup is
                ' the same for every material.
                strMatAusfuehrung = "MatAusfuehrung"
            End If
            Return Me._DetanValidierung.GetDetanItem(strZubehorteil, strMatAusfuehrung, .StabDurchmesser)

        End With

    End Function

    ''' <summary>
    ''' The designation is just the enum member's name, e.g. "Zugstab".
    ''' </summary>
    Private Function GetBezeichnung_Einzelstabsystem(ByVal zubehorTeil As enZubehorteil) As String
        Return zubehorTeil.ToString
    End Function


    ''' <summary>
    ''' Puts one entry into arlArtikelNummer for a manually chosen accessory. The entry is the
    ''' article number looked up under the composite key, followed by a space and a localized
    ''' designation.
    ''' </summary>
    Private Sub GetArtikel_Zubehor()

        Dim strArtikelNummer As String = ""
        Dim strZubehorteil As String
        Dim strBezeichnung As String = String.Empty

        arlArtikelNummer.Clear()
        strZubehorteil = String.Empty
        With PositionData.DetanConfig.Zubehor

            ' The key rules here are the same as in GetBestellNr_Zubehor, GetMaterial_Zubehor and
            ' GetMatAusfuehrung_Zubehor. If the rule changes, all of them need the same change so
            ' that number, material and finish come from the same table row.
            If .Material = enMaterial.Stahl Then
                strZubehorteil &= "S#"
            ElseIf .Material = enMaterial.Duplexstahl Then
                strZubehorteil &= "D#"
            Else
                strZubehorteil &= "E#"
            End If
            strZubehorteil &= .Zubehorteil.ToString

            ' Materialausführung prüfen...
            If .Material = enMaterial.Duplexstahl And Not .Zubehorteil.ToString = "Bolzen" Then
                Select Case .MatAusfuehrung
                    Case enMaterialAusfuehrung.elektropoliert : strZubehorteil &= " EP"
                    Case enMaterialAusfuehrung.handpoliert : strZubehorteil &= " HP"
                    Case enMaterialAusfuehrung.satinpoliert : strZubehorteil &= " SP"
                End Select
            End If

            If .Zubehorteil.ToString = "Isolierscheibe" Then
                strZubehorteil = "D#"
                strZubehorteil &= .Zubehorteil.ToString
            End If
            strArtikelNummer = Me._DetanValidierung.GetDetanItem(strZubehorteil, "Artikelnummer", .StabDurchmesser)

            ' The match is on the enum name's text, so a renamed member falls into Case Else and
            ' leaves the designation empty. The entry then ends with a trailing space.
            Select Case .Zubehorteil.ToString
                Case "AnschlussSet_Linksgewinde" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_AnschlussSet_Linksgewinde
                Case "AnschlussSet_Rechtsgewinde" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_AnschlussSet_Rechtsgewinde
                Case "MuffenSet_OhneSegel" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_MuffenSet
                Case "MuffenSet_MitSegel" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_MuffenSet_MitSegel
                Case "MuffenSet_Vorspannmuffe" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_MuffenSet_Vorspannmuffe
                Case "KreuzmuffenSet" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_KreuzMuffenSet
                Case "Hakenschluessel" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Hakenschluessel
                Case "Bolzen" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Pin
                Case "Kontermutter_Linksgewinde" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Kontermutter_Linksgewinde
                Case "Kontermutter_Rechtsgewinde" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde
                Case "Kontermutter_Linksgewinde_Lang" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Kontermutter_Linksgewinde_Lang
                Case "Kontermutter_Rechtsgewinde_Lang" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde_Lang
                Case "Dichtung_Flachdichtung" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Flachdichtung
                Case "Dichtung_Runddichtung" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Runddichtung
                Case "Sicherungsring" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Sicherungsring
                Case "Muffe_OhneSegel" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Muffe_OhneSegel
                Case "Muffe_MitSegel" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Muffe_MitSegel
                Case "Muffe_Vorspannmuffe" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Vorspannmuffe
                Case "Kreuzmuffe" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Kreuzmuffe
                Case "Gabelstueck_Linksgewinde" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Gabelstueck_Linksgewinde
                Case "Gabelstueck_Rechtsgewinde" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Gabelstueck_Rechtsgewinde
                Case "Zugstab" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Zugstab
                Case "Kreisscheibe" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_radKreisscheibe
                Case "Spaten" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Spaten
                Case "Isolierscheibe" : strBezeichnung = My.Resources.Resources.frmInput_Manuell_Isolierscheibe
                Case Else
            End Select

            strArtikelNummer &= " " & strBezeichnung
            Me.arlArtikelNummer.Add(strArtikelNummer)

        End With

    End Sub


    ''' <summary>
    ''' Returns the raw article number for the accessory without a designation, and without touching
    ''' arlArtikelNummer.
    ''' </summary>
    Private Function GetBestellNr_Zubehor() As String

        Dim strZubehorteil = String.Empty

        With PositionData.DetanConfig.Zubehor

            If .Material = enMaterial.Stahl Then
                strZubehorteil &= "S#"
            ElseIf .Material = enMaterial.Duplexstahl Then
                strZubehorteil &= "D#"
            Else
                strZubehorteil &= "E#"
            End If
            strZubehorteil &= .Zubehorteil.ToString

            ' Materialausführung prüfen...
            If .Material = enMaterial.Duplexstahl And Not .Zubehorteil.ToString = "Bolzen" Then
                Select Case .MatAusfuehrung
                    Case enMaterialAusfuehrung.elektropoliert : strZubehorteil &= " EP"
                    Case enMaterialAusfuehrung.handpoliert : strZubehorteil &= " HP"
                    Case enMaterialAusfuehrung.satinpoliert : strZubehorteil &= " SP"
                End Select
            End If

            If .Zubehorteil.ToString = "Isolierscheibe" Then
                strZubehorteil = "D#"
                strZubehorteil &= .Zubehorteil.ToString
            End If

            Return Me._DetanValidierung.GetDetanItem(strZubehorteil, "Artikelnummer", .StabDurchmesser)

        End With

    End Function


    ''' <summary>
    ''' Returns the accessory's material from the "Material" column, using the same composite key as
    ''' the article number.
    ''' </summary>
    Private Function GetMaterial_Zubehor() As String

        Dim strZubehorteil = String.Empty

        With PositionData.DetanConfig.Zubehor

            If .Material = enMaterial.Stahl Then
                strZubehorteil &= "S#"
            ElseIf .Material = enMaterial.Duplexstahl Then
                strZubehorteil &= "D#"
            Else
                strZubehorteil &= "E#"
            End If
            strZubehorteil &= .Zubehorteil.ToString

            ' Materialausführung prüfen...
            If .Material = enMaterial.Duplexstahl And Not .Zubehorteil.ToString = "Bolzen" Then
                Select Case .MatAusfuehrung
                    Case enMaterialAusfuehrung.elektropoliert : strZubehorteil &= " EP"
                    Case enMaterialAusfuehrung.handpoliert : strZubehorteil &= " HP"
                    Case enMaterialAusfuehrung.satinpoliert : strZubehorteil &= " SP"
                End Select
            End If

            If .Zubehorteil.ToString = "Isolierscheibe" Then
                strZubehorteil = "D#"
                strZubehorteil &= .Zubehorteil.ToString
            End If

            Return Me._DetanValidierung.GetDetanItem(strZubehorteil, "Material", .StabDurchmesser)

        End With

    End Function


    ''' <summary>
    ''' Returns the accessory's finish, choosing the column name by material and finish in the same
    ''' way as GetMatAusfuehrung_Einzelstabsystem does for parts other than rods and discs.
    ''' </summary>
    Private Function GetMatAusfuehrung_Zubehor() As String

        Dim strZubehorteil As String = String.Empty
        Dim strMatAusfuehrung As String = String.Empty

        With Me.PositionData.DetanConfig.Zubehor

            If .Material = enMaterial.Stahl Then
                strZubehorteil &= "S#"
                Select Case .MatAusfuehrung
                    Case enMaterialAusfuehrung.walzblank : strMatAusfuehrung = "MatAusfuehrung_wb"
                    Case enMaterialAusfuehrung.feuerverzinkt : strMatAusfuehrung = "MatAusfuehrung_fv"
                End Select
            ElseIf .Material = enMaterial.Duplexstahl Then
                strZubehorteil &= "D#"
                strMatAusfuehrung = "MatAusfuehrung"
            Else
                strZubehorteil &= "E#"
                strMatAusfuehrung = "MatAusfuehrung_p"
            End If
            strZubehorteil &= .Zubehorteil.ToString

            ' Materialausführung prüfen...
            If .Material = enMaterial.Duplexstahl And Not .Zubehorteil.ToString = "Bolzen" Then
                Select Case .MatAusfuehrung
                    Case enMaterialAusfuehrung.elektropoliert : strZubehorteil &= " EP"
                    Case enMaterialAusfuehrung.handpoliert : strZubehorteil &= " HP"
                    Case enMaterialAusfuehrung.satinpoliert : strZubehorteil &= " SP"
                End Select
            End If

            If .Zubehorteil.ToString = "Isolierscheibe" Then
                strZubehorteil = "D#"
                strZubehorteil &= .Zubehorteil.ToString
                ' An Isolierscheibe always reads the "MatAusfuehrung" column under
                ' "D#Isolierscheibe".
                strMatAusfuehrung = "MatAusfuehrung"
            End If
            ' The diameter is read through the full path, which is the same object as the With
            ' target.
            Return Me._DetanValidierung.GetDetanItem(strZubehorteil, strMatAusfuehrung, Me.PositionData.DetanConfig.Zubehor.StabDurchmesser)

        End With

    End Function

#End Region ' Zugstäbe manuell

End Class
