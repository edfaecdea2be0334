' Turns the current data element's configuration into ordered lists of key/value feature entries,
' with one method for each configuration type: single-rod system, its disc, cross bracing disc,
' standalone disc and fork piece. Each method first checks the configuration type and returns
' Nothing if it is not the type it handles. Each then builds its list the same way: an "ArtNum"
' entry with the given designation first, then material, diameter and finish codes, then
' type-specific entries. Lengths and angles are not computed here but read from the class arrays
' arrMS_StabSysLaengen, arrMS_BolzMuffLaengen and arrKV_Winkel, so those must already be filled
' for the same data element before these methods are called.
Imports System.Windows.Forms
Imports SellaVia.Data
Imports rennerix
Imports SellaVia

Partial Public Class cCalculation_DetanKonfig
    Inherits CalculationBasis

#Region "MovexConfig"
    ''' <summary>
    ''' Builds the ordering feature list for one rod of a single-rod system. Returns Nothing unless
    ''' the configuration is a single-rod system. stabNummer 0 selects the first rod's lengths; any other
    ''' value selects the second rod's.
    ''' </summary>
    Private Function GetMovexConfig_MS_Stab(
                        ByVal dataElement As cDataElement,
                        ByVal artikelBezeichnung As String,
                        Optional ByVal stabNummer As Integer = 0
                        ) As List(Of DictionaryEntry)
        ' This guard means the method never touches Einzelstabsystem for other configuration
        ' types.
        If dataElement.DetanConfig.ConfigType <> enDetanConfigType.MuffenStab Then Return Nothing
        Dim ret As New List(Of DictionaryEntry)
        Dim s As cEinzelstabsystem = dataElement.DetanConfig.Einzelstabsystem

        ' The designation must stay the first entry, because the no-fork thread branch further
        ' down reads and replaces ret(0) by position.
        ret.Add(New DictionaryEntry("ArtNum", artikelBezeichnung))
        ' Only steel and stainless steel get a material entry here, and each uses its own key; any
        ' other material adds nothing.
        If s.Material = enMaterial.Stahl Then ret.Add(New DictionaryEntry("DTT95", "S460"))
        If s.Material = enMaterial.Edelstahl Then ret.Add(New DictionaryEntry("DTT97", "E"))
        ' Diameters of 76 and above get the set entry and no DTKRZ cross-sleeve flag (see the < 76
        ' check below). In the sleeve loops they also get extra ArtNum1..ArtNum6 part entries.
        If s.StabDurchmesser >= 76 Then ret.Add(New DictionaryEntry("DTSET", "UNMONTIERT"))

        Dim strZahlenformatfuerStabdurchmesser As String
        ' The diameter is zero-padded to two digits so the code has a fixed width: 8 gives "08"
        ' and then "M08", while 24 stays "24" and gives "M24". The same padded text is also passed
        ' to the thread lookups further down.
        If s.StabDurchmesser < 10 Then strZahlenformatfuerStabdurchmesser = "0" & s.StabDurchmesser.ToString _
         Else strZahlenformatfuerStabdurchmesser = s.StabDurchmesser.ToString

        ret.Add(New DictionaryEntry("DTDMS", "M" & strZahlenformatfuerStabdurchmesser))

        ' Only these four finishes map to a DTOBF code; any other finish leaves the key out.
        If s.MatAusfuehrung = enMaterialAusfuehrung.walzblank Then ret.Add(New DictionaryEntry("DTOBF", "1"))
        If s.MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then ret.Add(New DictionaryEntry("DTOBF", "3"))
        If s.MatAusfuehrung = enMaterialAusfuehrung.poliert Then ret.Add(New DictionaryEntry("DTOBF", "5"))
        If s.MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then ret.Add(New DictionaryEntry("DTOBF", "6"))

        ' DTGST is written only for forks at both ends or at none; other fork settings add no
        ' entry.
        If s.GabelKonfig = enGabelConfig.Beide Then ret.Add(New DictionaryEntry("DTGST", "R/L"))
        If s.GabelKonfig = enGabelConfig.Keine Then ret.Add(New DictionaryEntry("DTGST", "0"))

        If s.StabDurchmesser < 76 Then
            If s.MitKreuzmuffe Then ret.Add(New DictionaryEntry("DTKRZ", "1")) Else ret.Add(New DictionaryEntry("DTKRZ", "0"))
        End If

        ' With a disc, each rod's system length is indexed by stabNummer itself. Its two
        ' bolt/sleeve lengths come from pair 0/1 when stabNummer is 0 and from pair 2/3 for any
        ' other value.
        If s.MitKreisscheibe Then
            Dim BolzLaengeZaehler_A As Integer
            Dim BolzLaengeZaehler_B As Integer
            If stabNummer = 0 Then
                BolzLaengeZaehler_A = 0
                BolzLaengeZaehler_B = 1
            Else
                BolzLaengeZaehler_A = 2
                BolzLaengeZaehler_B = 3
            End If

            ' Each length goes through "{0:F0}", which rounds to a whole number with no decimals,
            ' so 1234.6 is written as "1235".
            If s.MuffenAnzahl = 0 Then
                ret.Add(New DictionaryEntry("DTANZ", "0"))
                ' With no sleeves the system length goes to DTSL0 for forks at both ends or to
                ' DTSTL for no forks. For any other fork setting no length entry is written.
                If s.GabelKonfig = enGabelConfig.Beide _
                 Then ret.Add(New DictionaryEntry("DTSL0", String.Format("{0:F0}", arrMS_StabSysLaengen(stabNummer))))
                If s.GabelKonfig = enGabelConfig.Keine Then ret.Add(New DictionaryEntry("DTSTL", String.Format("{0:F0}", arrMS_StabSysLaengen(stabNummer))))
                ret.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
            Else
                ' With a disc, any nonzero sleeve count is reported as a single sleeve. Only the
                ' one sleeve type that belongs to this rod is checked.
                ret.Add(New DictionaryEntry("DTANZ", 1))
                Dim Muffentyp As Integer
                ' The sleeve type index follows the length pair: the first rod (pair 0/1) reads
                ' arrMuffentyp(0) and the second rod (pair 2/3) reads arrMuffentyp(1).
                If BolzLaengeZaehler_A = 0 Then Muffentyp = 0 Else Muffentyp = 1
                If s.arrMuffentyp(Muffentyp) = enMuffentyp.StandardmuffeMitSegel Then ret.Add(New DictionaryEntry("DT300", "2")) Else ret.Add(New DictionaryEntry("DT300", "1"))
                ret.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(stabNummer))))
                If s.StabDurchmesser >= 76 Then ret.Add(New DictionaryEntry("ArtNum1", "0805.510"))
                ' The two lengths of the pair go to the first (DTSL1/DT351) and last (DTSL6/DT356)
                ' positions, and both get the same marking text from KdnPraegung.
                ret.Add(New DictionaryEntry("DTSL1", String.Format("{0:F0}", arrMS_BolzMuffLaengen(BolzLaengeZaehler_A))))
                ret.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                If s.StabDurchmesser >= 76 Then ret.Add(New DictionaryEntry("ArtNum6", "0805.560"))
                ret.Add(New DictionaryEntry("DTSL6", String.Format("{0:F0}", arrMS_BolzMuffLaengen(BolzLaengeZaehler_B))))
                ret.Add(New DictionaryEntry("DT356", dataElement.KdnPraegung))
            End If

        Else
            ' The cross-sleeve branch ignores stabNummer: it always uses system length 0 and the
            ' first bolt/sleeve lengths, whichever rod was asked for.
            If s.MitKreuzmuffe Then
                If s.MuffenAnzahl = 0 Then
                    ' With no sleeves, only the two lengths on either side of the cross sleeve are
                    ' written (indices 0 and 1).
                    ret.Add(New DictionaryEntry("DTANK", "0"))
                    ret.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                    ret.Add(New DictionaryEntry("DTSK1", String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))))
                    ret.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                    ret.Add(New DictionaryEntry("DTSK4", String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))))
                    ret.Add(New DictionaryEntry("DT354", dataElement.KdnPraegung))
                Else
                    ' With sleeves, the count is always reported as 2. Four lengths (indices 0 to
                    ' 3) and two sleeve types are read, so those arrays need at least that many
                    ' slots.
                    ret.Add(New DictionaryEntry("DTANK", "2"))
                    If s.arrMuffentyp(0) = enMuffentyp.StandardmuffeMitSegel Then ret.Add(New DictionaryEntry("DT300", "2")) Else ret.Add(New DictionaryEntry("DT300", "1"))
                    If s.arrMuffentyp(1) = enMuffentyp.StandardmuffeMitSegel Then ret.Add(New DictionaryEntry("DT301", "2")) Else ret.Add(New DictionaryEntry("DT301", "1"))
                    ret.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                    ret.Add(New DictionaryEntry("DTSL1", String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))))
                    ret.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                    ret.Add(New DictionaryEntry("DTSK2", String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))))
                    ret.Add(New DictionaryEntry("DT352", dataElement.KdnPraegung))
                    ret.Add(New DictionaryEntry("DTSK3", String.Format("{0:F0}", arrMS_BolzMuffLaengen(2))))
                    ret.Add(New DictionaryEntry("DT353", dataElement.KdnPraegung))
                    ret.Add(New DictionaryEntry("DTSL6", String.Format("{0:F0}", arrMS_BolzMuffLaengen(3))))
                    ret.Add(New DictionaryEntry("DT356", dataElement.KdnPraegung))
                End If


            Else
                ' This is the plain rod without disc or cross sleeve. The zero-sleeve case writes
                ' the length exactly as the disc case does, and may then add thread entries.
                If s.MuffenAnzahl = 0 Then
                    ret.Add(New DictionaryEntry("DTANZ", "0"))
                    If s.GabelKonfig = enGabelConfig.Beide _
                     Then ret.Add(New DictionaryEntry("DTSL0", String.Format("{0:F0}", arrMS_StabSysLaengen(stabNummer))))
                    If s.GabelKonfig = enGabelConfig.Keine Then ret.Add(New DictionaryEntry("DTSTL", String.Format("{0:F0}", arrMS_StabSysLaengen(stabNummer))))
                    ret.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))

                    ' Thread entries are only produced for rods with no forks, since a threaded
                    ' end replaces a fork end.
                    If s.GabelKonfig = enGabelConfig.Keine Then
                        'und Gabel keine 
                        Dim Gewinde_Parts As String = ""
                        ' DT000 encodes the pair of end threads, and it does not matter which end
                        ' has which: none/none gives 1, one right gives 2, right/right gives 3,
                        ' mixed gives 4, one left gives 5 and left/left gives 6.
                        Select Case s.Gewindetyp_1
                            Case enGewindetyp.ohne
                                Select Case s.Gewindetyp_2
                                    Case enGewindetyp.ohne
                                        ret.Add(New DictionaryEntry("DT000", "1"))
                                    Case enGewindetyp.linksgewinde
                                        ret.Add(New DictionaryEntry("DT000", "5"))
                                        ' The feature key is not fixed but looked up per thread
                                        ' hand and padded diameter. The value is the length of the
                                        ' end that has the thread.
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Linksgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_2))
                                    Case enGewindetyp.rechtsgewinde
                                        ret.Add(New DictionaryEntry("DT000", "2"))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Rechtsgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_2))
                                End Select
                            Case enGewindetyp.linksgewinde
                                Select Case s.Gewindetyp_2
                                    Case enGewindetyp.ohne
                                        ret.Add(New DictionaryEntry("DT000", "5"))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Linksgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_1))
                                    Case enGewindetyp.linksgewinde
                                        ret.Add(New DictionaryEntry("DT000", "6"))
                                        ' When both ends have the same hand, the second end uses
                                        ' the "_Zweit" key variant so that the two lengths end up
                                        ' under different keys.
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Linksgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_1))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Linksgewinde_Zweit", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_2))
                                    Case enGewindetyp.rechtsgewinde
                                        ret.Add(New DictionaryEntry("DT000", "4"))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Linksgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_1))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Rechtsgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_2))
                                End Select
                            Case enGewindetyp.rechtsgewinde
                                Select Case s.Gewindetyp_2
                                    Case enGewindetyp.ohne
                                        ret.Add(New DictionaryEntry("DT000", "2"))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Rechtsgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_1))
                                    Case enGewindetyp.linksgewinde
                                        ' In both mixed orders the left-hand key gets the length
                                        ' of the left-threaded end and the right-hand key gets the
                                        ' length of the right-threaded end, so here the lengths
                                        ' come out as 2 and then 1.
                                        ret.Add(New DictionaryEntry("DT000", "4"))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Linksgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_2))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Rechtsgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_1))
                                    Case enGewindetyp.rechtsgewinde
                                        ret.Add(New DictionaryEntry("DT000", "3"))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Rechtsgewinde", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_1))
                                        Gewinde_Parts = _DetanValidierung.GetDetanItem("Gewinde_SysL", "Merkmal_Rechtsgewinde_Zweit", "M" & strZahlenformatfuerStabdurchmesser)
                                        ret.Add(New DictionaryEntry(Gewinde_Parts, s.Gewindelaenge_2))
                                End Select
                        End Select

                        ' The designation is split at "*" and rebuilt with a material-specific
                        ' prefix. For example "X *A*B" gives parts "X ", "A", "B", and for steel
                        ' becomes "0805.590 *A*B". The designation must contain at least one "*",
                        ' otherwise Artikelnummer(1) is out of range.
                        Dim Artikelnummer As String() = ret(0).Value.ToString.Split(CType("*", Char))
                        ret.RemoveAt(0)
                        Dim GewindeBemaßung As String = ""
                        ' A third part is optional: if it is missing, "X *A" becomes "0805.590
                        ' *A*" with an empty tail.
                        If Artikelnummer.Length > 2 Then GewindeBemaßung += Artikelnummer(2)

                        ' The rebuilt designation goes back in at position 0 to keep it first.
                        ' Only these three materials reinsert an entry; for any other material the
                        ' list ends without an "ArtNum".
                        If s.Material = enMaterial.Stahl Then ret.Insert(0, New DictionaryEntry("ArtNum", "0805.590 *" & Artikelnummer(1) & "*" & GewindeBemaßung))
                        If s.Material = enMaterial.Edelstahl Then ret.Insert(0, New DictionaryEntry("ArtNum", "0805.790 *" & Artikelnummer(1) & "*" & GewindeBemaßung))
                        If s.Material = enMaterial.Duplexstahl Then ret.Insert(0, New DictionaryEntry("ArtNum", "0805.890 *" & Artikelnummer(1) & "*" & GewindeBemaßung))
                    End If
                Else
                    ' Here the real sleeve count is used, and one type entry is written per
                    ' sleeve: 2 sleeves give DT300 and DT301. Keys are built as "DT30" plus the
                    ' index, so they stay single-digit only below 10 sleeves.
                    ret.Add(New DictionaryEntry("DTANZ", s.MuffenAnzahl.ToString))
                    For i As Integer = 0 To s.MuffenAnzahl - 1
                        If s.arrMuffentyp(i) = enMuffentyp.StandardmuffeMitSegel _
                         Then ret.Add(New DictionaryEntry("DT30" & i.ToString, "2")) Else ret.Add(New DictionaryEntry("DT30" & i.ToString, "1"))
                    Next

                    ret.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(stabNummer))))
                    Dim str_ArtNum_A As String = "ArtNum"
                    Dim str_ArtNum_B As String = ""
                    Dim DTSL_A As String
                    Dim DT35X As String
                    ' This loop runs one step more than the sleeve count, because n sleeves split
                    ' the rod into n+1 bolt/sleeve lengths. arrMS_BolzMuffLaengen therefore needs
                    ' MuffenAnzahl+1 values.
                    For i As Integer = 0 To s.MuffenAnzahl

                        ' The last segment always uses position 6, whatever the count. With 2
                        ' sleeves the keys are DTSL1/DT351, DTSL2/DT352 and then DTSL6/DT356.
                        If i = s.MuffenAnzahl Then
                            If s.StabDurchmesser >= 76 Then
                                str_ArtNum_A = "ArtNum" & "6"
                                str_ArtNum_B = "0805.560"
                            End If
                            DTSL_A = "DTSL6"
                            DT35X = "DT356"
                        Else
                            ' For diameters of 76 and above, each inner segment also gets a part
                            ' entry numbered by its position: i=0 gives ArtNum1 "0805.510" and i=1
                            ' gives ArtNum2 "0805.520".
                            If s.StabDurchmesser >= 76 Then
                                str_ArtNum_A = "ArtNum" & (i + 1).ToString
                                str_ArtNum_B = "0805.5" & (i + 1).ToString & "0"
                            End If
                            DTSL_A = "DTSL" & (i + 1).ToString
                            DT35X = "DT35" & (i + 1).ToString
                        End If
                        ' str_ArtNum_A and str_ArtNum_B are only set inside the >= 76 checks, and
                        ' this line reads them under the same condition.
                        If s.StabDurchmesser >= 76 Then ret.Add(New DictionaryEntry(str_ArtNum_A, str_ArtNum_B))
                        ret.Add(New DictionaryEntry(DTSL_A, String.Format("{0:F0}", arrMS_BolzMuffLaengen(i))))
                        ret.Add(New DictionaryEntry(DT35X, dataElement.KdnPraegung))
                    Next
                End If

            End If

        End If

        ' Clearing the local only drops this method's reference; the configuration object itself
        ' is not changed.
        s = Nothing

        Return ret
    End Function
    ''' <summary>
    ''' Builds the disc entry for a single-rod system. Returns Nothing for other configuration types, and
    ''' also when the rod has no circular disc.
    ''' </summary>
    Private Function GetMovexConfig_MS_Kreisscheibe(
                        ByVal dataElement As cDataElement,
                        ByVal artikelBezeichnung As String
                        ) As List(Of DictionaryEntry)
        If dataElement.DetanConfig.ConfigType <> enDetanConfigType.MuffenStab Then Return Nothing
        Dim ret As New List(Of DictionaryEntry)
        Dim s As cEinzelstabsystem = dataElement.DetanConfig.Einzelstabsystem

        ' Without a disc the method returns Nothing rather than an empty list, so callers must
        ' check for Nothing.
        If s.MitKreisscheibe Then
            ret.Add(New DictionaryEntry("ArtNum", artikelBezeichnung))
            If s.Material = enMaterial.Stahl Then ret.Add(New DictionaryEntry("DTT95", "S460"))
            If s.Material = enMaterial.Edelstahl Then ret.Add(New DictionaryEntry("DTT97", "E"))

            Dim strZahlenformatfuerStabdurchmesser As String
            If s.StabDurchmesser < 10 Then strZahlenformatfuerStabdurchmesser = "0" & s.StabDurchmesser.ToString _
             Else strZahlenformatfuerStabdurchmesser = s.StabDurchmesser.ToString

            ' The diameter key depends on material: steel uses DS011 and stainless uses DE001. Any
            ' other material gets no diameter entry and no DTT95/DTT97 material entry either.
            If s.Material = enMaterial.Stahl Then ret.Add(New DictionaryEntry("DS011", "M" & strZahlenformatfuerStabdurchmesser))
            If s.Material = enMaterial.Edelstahl Then ret.Add(New DictionaryEntry("DE001", "M" & strZahlenformatfuerStabdurchmesser))
            ' Only the two polished finishes produce a DE002 code here. Other finishes, including
            ' rolled and galvanised, add nothing.
            If s.MatAusfuehrung = enMaterialAusfuehrung.poliert Then ret.Add(New DictionaryEntry("DE002", "2"))
            If s.MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then ret.Add(New DictionaryEntry("DE002", "3"))

            ' The disc on a single rod always has 2 holes, at the fixed angles 180 and 180.
            ret.Add(New DictionaryEntry("DT100", CInt(2)))
            ret.Add(New DictionaryEntry("DT111", CInt(180)))
            ret.Add(New DictionaryEntry("DT112", CInt(180)))

        Else
            Return Nothing
        End If

        s = Nothing

        Return ret
    End Function

    ''' <summary>
    ''' Builds the disc list for a cross-bracing configuration and returns Nothing for any other
    ''' configuration type. The diameter, material and finish entries are the same as for the
    ''' single-rod disc.
    ''' </summary>
    Private Function GetMovexConfig_KV_Kreisscheibe(
                            ByVal dataElement As cDataElement,
                            ByVal artikelBezeichnung As String
                        ) As List(Of DictionaryEntry)
        If dataElement.DetanConfig.ConfigType <> enDetanConfigType.Kreuzverband Then Return Nothing
        Dim ret As New List(Of DictionaryEntry)
        Dim k As cKreuzverband = dataElement.DetanConfig.Kreuzverband

        ret.Add(New DictionaryEntry("ArtNum", artikelBezeichnung))
        If k.Material = enMaterial.Stahl Then ret.Add(New DictionaryEntry("DTT95", "S460"))
        If k.Material = enMaterial.Edelstahl Then ret.Add(New DictionaryEntry("DTT97", "E"))

        Dim strZahlenformatfuerStabdurchmesser As String
        If k.StabDurchmesser < 10 Then strZahlenformatfuerStabdurchmesser = "0" & k.StabDurchmesser.ToString _
         Else strZahlenformatfuerStabdurchmesser = k.StabDurchmesser.ToString

        If k.Material = enMaterial.Stahl Then ret.Add(New DictionaryEntry("DS011", "M" & strZahlenformatfuerStabdurchmesser))
        If k.Material = enMaterial.Edelstahl Then ret.Add(New DictionaryEntry("DE001", "M" & strZahlenformatfuerStabdurchmesser))
        If k.MatAusfuehrung = enMaterialAusfuehrung.poliert Then ret.Add(New DictionaryEntry("DE002", "2"))
        If k.MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then ret.Add(New DictionaryEntry("DE002", "3"))
        ' A cross-bracing disc always has 4 holes. Their angles alternate between arrKV_Winkel(0)
        ' and arrKV_Winkel(1), so opposite holes share an angle and that array needs at least two
        ' values.
        ret.Add(New DictionaryEntry("DT100", CInt(4)))
        ret.Add(New DictionaryEntry("DT111", String.Format("{0:F0}", arrKV_Winkel(0))))
        ret.Add(New DictionaryEntry("DT112", String.Format("{0:F0}", arrKV_Winkel(1))))
        ret.Add(New DictionaryEntry("DT113", String.Format("{0:F0}", arrKV_Winkel(0))))
        ret.Add(New DictionaryEntry("DT114", String.Format("{0:F0}", arrKV_Winkel(1))))

        k = Nothing
        Return ret
    End Function
    ''' <summary>
    ''' Builds the list for a standalone disc and returns Nothing for any other configuration type.
    ''' Unlike the other disc lists, the hole count and angles come from the disc object itself
    ''' rather than the class arrays.
    ''' </summary>
    Private Function GetMovexConfig_KS(
                            ByVal dataElement As cDataElement,
                            ByVal artikelBezeichnung As String
                        ) As List(Of DictionaryEntry)
        If dataElement.DetanConfig.ConfigType <> enDetanConfigType.Kreisscheibe Then Return Nothing
        Dim ret As New List(Of DictionaryEntry)
        Dim ks As cKreisscheibe = dataElement.DetanConfig.Kreisscheibe
        ret.Add(New DictionaryEntry("ArtNum", artikelBezeichnung))
        If ks.Material = enMaterial.Stahl Then ret.Add(New DictionaryEntry("DTT95", "S460"))
        If ks.Material = enMaterial.Edelstahl Then ret.Add(New DictionaryEntry("DTT97", "E"))

        Dim strZahlenformatfuerStabdurchmesser As String
        If ks.StabDurchmesser < 10 Then strZahlenformatfuerStabdurchmesser = "0" & ks.StabDurchmesser.ToString _
         Else strZahlenformatfuerStabdurchmesser = ks.StabDurchmesser.ToString

        If ks.Material = enMaterial.Stahl Then ret.Add(New DictionaryEntry("DS011", "M" & strZahlenformatfuerStabdurchmesser))
        If ks.Material = enMaterial.Edelstahl Then ret.Add(New DictionaryEntry("DE001", "M" & strZahlenformatfuerStabdurchmesser))
        If ks.MatAusfuehrung = enMaterialAusfuehrung.poliert Then ret.Add(New DictionaryEntry("DE002", "2"))
        If ks.MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then ret.Add(New DictionaryEntry("DE002", "3"))

        ' The hole count is stored as a number, not as text. arrWinkel must hold at least
        ' LoecherAnzahl angles, each rounded to a whole number.
        ret.Add(New DictionaryEntry("DT100", ks.LoecherAnzahl))
        For i As Integer = 0 To ks.LoecherAnzahl - 1
            ' Keys are "DT11" plus the hole number: 3 holes give DT111, DT112 and DT113. A tenth
            ' hole would produce "DT1110".
            ret.Add(New DictionaryEntry("DT11" & (i + 1).ToString, String.Format("{0:F0}", ks.arrWinkel(i))))
        Next

        ks = Nothing
        Return ret
    End Function
    ''' <summary>
    ''' Builds the list for a fork piece and returns Nothing for any other configuration type. It
    ''' writes the same material, padded diameter and DTOBF finish codes as the single-rod list,
    ''' with no lengths.
    ''' </summary>
    Private Function GetMovexConfig_ZU(
                            ByVal dataElement As cDataElement,
                            ByVal artikelBezeichnung As String
                        ) As List(Of DictionaryEntry)
        If dataElement.DetanConfig.ConfigType <> enDetanConfigType.Gabelstueck Then Return Nothing
        Dim ret As New List(Of DictionaryEntry)
        Dim zu As cZubehor = dataElement.DetanConfig.Zubehor

        ret.Add(New DictionaryEntry("ArtNum", artikelBezeichnung))
        If zu.Material = enMaterial.Stahl Then ret.Add(New DictionaryEntry("DTT95", "S460"))
        If zu.Material = enMaterial.Edelstahl Then ret.Add(New DictionaryEntry("DTT97", "E"))

        Dim strZahlenformatfuerStabdurchmesser As String
        ' Same padding as the rod list: a diameter of 6 gives "M06" and 30 gives "M30".
        If zu.StabDurchmesser < 10 Then
            strZahlenformatfuerStabdurchmesser = "0" & zu.StabDurchmesser.ToString
        Else
            strZahlenformatfuerStabdurchmesser = zu.StabDurchmesser.ToString
        End If

        ret.Add(New DictionaryEntry("DTDMS", "M" & strZahlenformatfuerStabdurchmesser))
        If zu.MatAusfuehrung = enMaterialAusfuehrung.walzblank Then ret.Add(New DictionaryEntry("DTOBF", "1"))
        If zu.MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then ret.Add(New DictionaryEntry("DTOBF", "3"))
        If zu.MatAusfuehrung = enMaterialAusfuehrung.poliert Then ret.Add(New DictionaryEntry("DTOBF", "5"))
        If zu.MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then ret.Add(New DictionaryEntry("DTOBF", "6"))

        zu = Nothing
        Return ret
    End Function
#End Region

End Class
