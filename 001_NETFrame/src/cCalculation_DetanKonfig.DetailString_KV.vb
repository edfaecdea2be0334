Imports SellaVia.HDInterface
Imports meldeFen
Imports rennerix
Imports SellaVia

Partial Public Class cCalculation_DetanKonfig
    Inherits CalculationBasis

    ''' <summary>
    ''' Returns the order designation for a cross bracing and records the gross and net length of
    ''' each piece. stabNummer is only read for enKreuzVerbindung.Kreuzmuffe: 0 selects the rod
    ''' built with the cross coupler; any other value selects the crossing rod.
    ''' </summary>
    Private Function GetDetailString_KV(dataElement As cDataElement, Optional stabNummer As Integer = 0) As String
        'liest die Detail-String eines Kreuzverbandes aus
        If dataElement.DetanConfig.ConfigType <> enDetanConfigType.Kreuzverband Then Return ""

        'Konstantendefinition
        'Konstanten identisch mit P-CAD Documentation.version 7.99.z.24, 16.12.2010
        Dim sRtn As String = ""

        'verwendete Konstanten
        Dim drKonst As Hashtable = New Hashtable
        drKonst.Add("DETAN-S", "DETAN-S")
        drKonst.Add("DETAN-E", "DETAN-E")
        drKonst.Add("DETAN-D", "DETAN-D")
        drKonst.Add("WB", "WB")
        drKonst.Add("FV", "FV")
        drKonst.Add("P", "P")
        drKonst.Add("HP", "HP")
        drKonst.Add("EP", "EP")
        drKonst.Add("SP", "SP")
        drKonst.Add("M", "M")
        ' STAB is the only entry taken from resources, so its text follows the resource setting.
        ' All other entries map to their own key.
        drKonst.Add("STAB", My.Resources.frmResult_STAB)
        drKonst.Add("GS", "GS")
        drKonst.Add("MO", "MO")
        drKonst.Add("MS", "MS")
        drKonst.Add("MV", "MV")
        drKonst.Add("KS", "KS")
        drKonst.Add("KRZ", "KRZ")
        ' --------------------------------------------------------------------------------

        Dim kv As cKreuzverband
        ' kv supplies every value the designation is built from: material, finish, diameter,
        ' connection type, coupler count and coupler type. Only its properties are read, and
        ' nothing on it is set.
        kv = dataElement.DetanConfig.Kreuzverband

        'Materialart 
        If kv.Material = enMaterial.Stahl Then sRtn += drKonst.Item("DETAN-S")
        ' Each check compares the same Material property, so at most one of the three codes is
        ' appended. A material outside these three adds nothing, and the string then starts with
        ' the dash alone.
        If kv.Material = enMaterial.Edelstahl Then sRtn += drKonst.Item("DETAN-E")
        If kv.Material = enMaterial.Duplexstahl Then sRtn += drKonst.Item("DETAN-D")
        sRtn &= "-"

        'Materialausführung
        If kv.MatAusfuehrung = enMaterialAusfuehrung.walzblank Then sRtn += drKonst.Item("WB")
        ' The finish works like the material step: each check compares the same MatAusfuehrung
        ' value, so at most one of the six codes is written before the dash.
        If kv.MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then sRtn += drKonst.Item("FV")
        If kv.MatAusfuehrung = enMaterialAusfuehrung.poliert Then sRtn += drKonst.Item("P")
        If kv.MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then sRtn += drKonst.Item("HP")
        If kv.MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then sRtn += drKonst.Item("EP")
        If kv.MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then sRtn += drKonst.Item("SP")
        sRtn &= "-"

        'Stabdurchmesser
        Dim sTemp As String
        ' Diameters below 10 get a leading zero so the code always has two digits: 8 becomes M08,
        ' 12 stays M12.
        If kv.StabDurchmesser < 10 Then
            sTemp = "0" + kv.StabDurchmesser.ToString
        Else
            sTemp = kv.StabDurchmesser.ToString
        End If
        ' The M code and the padded diameter are joined without a separator. For stainless steel,
        ' electropolished, diameter 8, the string now reads DETAN-E-EP-M08, and the next line adds
        ' the dash before the STAB text.
        sRtn += drKonst.Item("M") + sTemp
        sRtn &= "-"

        'STAB
        sRtn += drKonst.Item("STAB")
        ' After this dash the designation has the form material-finish-Mdiameter-STAB-. Every Case
        ' below appends the first system length next, before the bracketed piece list.
        sRtn &= "-"

        'Validierungswerte
        Dim sStabDurchmesser As String = GetStabDurchm(kv.StabDurchmesser)
        ' The diameter text and the rod material are derived once here. They are passed unchanged
        ' to every GetAbzugsmass and GetMaxStabLaenge call below, so from piece to piece only
        ' StabStatus changes the looked-up value.
        Dim StabMat As cRenneRix.enStabMaterial = GetStabMat(kv.Material, kv.MatAusfuehrung)
        ' StabStatus is set again just before each deduction lookup. lAbzugsmass is reused for
        ' every piece and holds only the most recent net length.
        Dim StabStatus As cRenneRix.enStabStatus, lAbzugsmass As Single

        'KV Längen
        Select Case kv.KreuzVerbindung
            ' Every branch follows one pattern: each piece length written into the brackets is
            ' added to liKV_StabTeilLaengen, and its net length is added to liKV_NettoStabLaengen.
            ' This method never clears either list, so each call appends after whatever entries
            ' the lists already hold.
            Case enKreuzVerbindung.Keine
                ' STAB 
                sRtn += String.Format("{0:F0}", arrMS_StabSysLaengen(0))
                ' Layout without couplers: system length, then GS-length-GS in brackets. With M12
                ' and 3000 this gives DETAN-...-M12-, the STAB text, then -3000 (GS-3000-GS).
                If kv.MuffenAnzahl = 0 Then
                    ' (GS-STAB SYSTEML.-GS)

                    sRtn += " ("
                    ' Inside the brackets, end codes, lengths and coupler codes alternate with
                    ' dashes. GS appears only at the two outer ends of the rod, and couplers sit
                    ' between the pieces they join.
                    sRtn += drKonst.Item("GS")
                    sRtn += "-"
                    ' F0 rounds the length to a whole number in the string, while the lists keep
                    ' the unrounded Single value. For example, 3000.4 is printed as 3000 but
                    ' stored as 3000.4.
                    sRtn += String.Format("{0:F0}", arrMS_StabSysLaengen(0))
                    sRtn += "-"

                    ' A rod without couplers is one piece of the full system length and uses the
                    ' Default deduction.
                    liKV_StabTeilLaengen.Add(arrMS_StabSysLaengen(0))
                    StabStatus = cRenneRix.enStabStatus.Default
                    ' GetAbzugsmass returns the deduction for this piece's end status. The
                    ' variable therefore holds the net length (gross minus deduction), not the
                    ' deduction itself. The net entry is always added right after its gross entry,
                    ' so both lists stay index-aligned.
                    lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                    liKV_NettoStabLaengen.Add(lAbzugsmass)

                    sRtn += drKonst.Item("GS")
                    sRtn += ")"
                ElseIf kv.MuffenAnzahl = 1 Then
                    ' (GS-MUFFE...
                    sRtn += " ("
                    sRtn += drKonst.Item("GS")
                    sRtn += "-"
                    ' With one coupler the rod is made of two pieces, taken from
                    ' arrMS_BolzMuffLaengen indices 0 and 1. The system length printed before the
                    ' bracket does not feed the piece lists in this case.
                    sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))
                    sRtn += "-"
                    liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(0))
                    ' Both pieces of the one-coupler rod use the Muffenende deduction. With only
                    ' two pieces there is no middle piece, so Kreuzverband_Mitte_mit_Abzug is not
                    ' used here.
                    StabStatus = cRenneRix.enStabStatus.Muffenende
                    lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                    liKV_NettoStabLaengen.Add(lAbzugsmass)
                    ' ...MUFFE...
                    If kv.Muffentyp = enMuffentyp.Standardmuffe Then
                        ' The two Muffentyp checks are exclusive, so at most one coupler code is
                        ' written. It sits between the two lengths it joins, e.g.
                        ' GS-1500-MO-1500-GS.
                        sRtn += drKonst.Item("MO")
                    End If
                    If kv.Muffentyp = enMuffentyp.Vorspannmuffe Then
                        sRtn += drKonst.Item("MV")
                    End If
                    sRtn += "-"
                    sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))
                    sRtn += "-"
                    liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(1))
                    StabStatus = cRenneRix.enStabStatus.Muffenende
                    lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                    liKV_NettoStabLaengen.Add(lAbzugsmass)

                    sRtn += drKonst.Item("GS")
                    sRtn += ")"
                Else
                    ' (GS-MUFFE...MUFFE...
                    sRtn += " ("
                    sRtn += drKonst.Item("GS")
                    sRtn += "-"
                    ' This Else catches every MuffenAnzahl other than 0 and 1. Any such count
                    ' builds exactly three pieces from arrMS_BolzMuffLaengen indices 0 to 2,
                    ' whatever the count is.
                    sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))
                    sRtn += "-"
                    liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(0))
                    StabStatus = cRenneRix.enStabStatus.Muffenende
                    lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                    liKV_NettoStabLaengen.Add(lAbzugsmass)
                    ' ...MUFFE...
                    If kv.Muffentyp = enMuffentyp.Standardmuffe Then
                        sRtn += drKonst.Item("MO")
                    End If
                    If kv.Muffentyp = enMuffentyp.Vorspannmuffe Then
                        sRtn += drKonst.Item("MV")
                    End If
                    sRtn += "-"
                    sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))
                    sRtn += "-"
                    liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(1))
                    ' In the three-piece layout the middle piece takes the
                    ' Kreuzverband_Mitte_mit_Abzug deduction, not the end deduction.
                    StabStatus = cRenneRix.enStabStatus.Kreuzverband_Mitte_mit_Abzug
                    lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                    liKV_NettoStabLaengen.Add(lAbzugsmass)
                    ' ...MUFFE...
                    If kv.Muffentyp = enMuffentyp.Standardmuffe Then
                        sRtn += drKonst.Item("MO")
                    End If
                    If kv.Muffentyp = enMuffentyp.Vorspannmuffe Then
                        sRtn += drKonst.Item("MV")
                    End If
                    sRtn += "-"
                    sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(2))
                    sRtn += "-"
                    liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(2))
                    StabStatus = cRenneRix.enStabStatus.Muffenende
                    ' This layout adds three gross and three net entries in the order they appear
                    ' in the brackets. Counted from where this call started appending, the nth
                    ' list entry matches the nth length in the string.
                    lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                    liKV_NettoStabLaengen.Add(lAbzugsmass)

                    sRtn += drKonst.Item("GS")
                    sRtn += ")"
                End If
            ' Any other enKreuzVerbindung value matches no Case. It then leaves the string ending
            ' after the STAB dash, with no length and no list entries.
            Case enKreuzVerbindung.Kreisscheibe
                ' STAB
                sRtn += String.Format("{0:F0}", arrMS_StabSysLaengen(0))
                ' Kreisscheibe only tells zero apart from non-zero. Any other coupler count,
                ' including 2 or more, is built as the two-piece layout with indices 0 and 1 and
                ' one coupler code.
                If kv.MuffenAnzahl = 0 Then
                    ' (GS-STAB SYSTEML.-GS)
                    sRtn += " ("
                    sRtn += drKonst.Item("GS")
                    sRtn += "-"
                    sRtn += String.Format("{0:F0}", arrMS_StabSysLaengen(0))
                    sRtn += "-"
                    ' This is the same as the Keine layout without couplers: one piece of the full
                    ' system length with the Default deduction.
                    liKV_StabTeilLaengen.Add(arrMS_StabSysLaengen(0))
                    StabStatus = cRenneRix.enStabStatus.Default
                    lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                    liKV_NettoStabLaengen.Add(lAbzugsmass)

                    sRtn += drKonst.Item("GS")
                    sRtn += ")"
                Else
                    ' (GS-MUFFE...
                    sRtn += " ("
                    sRtn += drKonst.Item("GS")
                    sRtn += "-"
                    sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))
                    sRtn += "-"
                    liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(0))
                    StabStatus = cRenneRix.enStabStatus.Muffenende
                    lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                    liKV_NettoStabLaengen.Add(lAbzugsmass)
                    ' ...MUFFE...
                    If kv.Muffentyp = enMuffentyp.Standardmuffe Then
                        sRtn += drKonst.Item("MO")
                    End If
                    If kv.Muffentyp = enMuffentyp.Vorspannmuffe Then
                        sRtn += drKonst.Item("MV")
                    End If
                    sRtn += "-"
                    sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))
                    sRtn += "-"
                    liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(1))
                    StabStatus = cRenneRix.enStabStatus.Muffenende
                    lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                    liKV_NettoStabLaengen.Add(lAbzugsmass)

                    sRtn += drKonst.Item("GS")
                    sRtn += ")"
                End If
            ' With a cross coupler, stabNummer chooses between the two rods of one bracing.
            ' Getting both designations takes two calls, one with 0 and one with another value,
            ' and each call appends its own pieces to the shared lists.
            Case enKreuzVerbindung.Kreuzmuffe
                ' STAB
                sRtn += String.Format("{0:F0}", arrMS_StabSysLaengen(0))
                ' The first rod carries the cross coupler (KRZ) between its pieces. The else
                ' branch builds the crossing rod, which has no KRZ.
                If stabNummer = 0 Then
                    ' (GS-MUFFE...KRZ...MUFFE...
                    If kv.MuffenAnzahl = 0 Then
                        sRtn += " ("
                        sRtn += drKonst.Item("GS")
                        sRtn += "-"
                        ' Even without couplers, the first rod has two pieces, indices 0 and 1.
                        ' They are joined by the KRZ code instead of MO or MV, and Muffentyp is
                        ' not checked in this branch.
                        sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(0))
                        ' Without couplers, both pieces of the first rod end at the cross coupler,
                        ' so both use Muffenende_mit_Bolzen.
                        StabStatus = cRenneRix.enStabStatus.Muffenende_mit_Bolzen
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)

                        sRtn += drKonst.Item("KRZ")
                        sRtn += "-"
                        sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(1))
                        StabStatus = cRenneRix.enStabStatus.Muffenende_mit_Bolzen
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)

                        sRtn += drKonst.Item("GS")
                        sRtn += ")"
                    Else
                        sRtn += " ("
                        sRtn += drKonst.Item("GS")
                        sRtn += "-"
                        ' With couplers, the first rod has four pieces, indices 0 to 3, written as
                        ' GS-L0-coupler-L1-KRZ-L2-coupler-L3-GS. For example:
                        ' GS-500-MO-1200-KRZ-1200-MO-500-GS.
                        sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(0))
                        StabStatus = cRenneRix.enStabStatus.Muffenende
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)
                        ' ...MUFFE...
                        If kv.Muffentyp = enMuffentyp.Standardmuffe Then
                            sRtn += drKonst.Item("MO")
                        End If
                        If kv.Muffentyp = enMuffentyp.Vorspannmuffe Then
                            sRtn += drKonst.Item("MV")
                        End If
                        sRtn += "-"
                        sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(1))
                        ' Pieces that touch the cross coupler use status Muffe. Only the two outer
                        ' pieces use Muffenende.
                        StabStatus = cRenneRix.enStabStatus.Muffe
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)

                        ' KRZ is written without any Muffentyp check, so it appears the same way
                        ' for standard and prestressing couplers.
                        sRtn += drKonst.Item("KRZ")
                        sRtn += "-"
                        sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(2))
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(2))
                        StabStatus = cRenneRix.enStabStatus.Muffe
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)

                        ' ...MUFFE...
                        If kv.Muffentyp = enMuffentyp.Standardmuffe Then
                            sRtn += drKonst.Item("MO")
                        End If
                        If kv.Muffentyp = enMuffentyp.Vorspannmuffe Then
                            sRtn += drKonst.Item("MV")
                        End If
                        sRtn += "-"
                        sRtn += String.Format("{0:F0}", arrMS_BolzMuffLaengen(3))
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(arrMS_BolzMuffLaengen(3))
                        ' The last piece mirrors the first. The four statuses on this rod run
                        ' Muffenende, Muffe, Muffe, Muffenende.
                        StabStatus = cRenneRix.enStabStatus.Muffenende
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)

                        sRtn += drKonst.Item("GS")
                        sRtn += ")"
                    End If
                Else
                    ' With no couplers, the crossing rod is one piece of the system length with
                    ' the Default deduction, the same as a Keine rod without couplers.
                    If kv.MuffenAnzahl = 0 Then
                        'Fall: keine Muffen GS-STB-GS
                        sRtn += " ("
                        sRtn += drKonst.Item("GS")
                        sRtn += "-"
                        sRtn += String.Format("{0:F0}", arrMS_StabSysLaengen(0))
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(arrMS_StabSysLaengen(0))
                        StabStatus = cRenneRix.enStabStatus.Default
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)

                        sRtn += drKonst.Item("GS")
                        sRtn += ")"
                    Else
                        ' 2.1 neuen Stab erstellen! Stablänge max. -(2*half muff)
                        Dim MalMuffL As Single = _DetanValidierung.GetMaxStabLaenge(cRenneRix.enStabStatus.Kreuzverband_Mitte_mit_Abzug, StabMat, sStabDurchmesser)

                        Dim lBolzGS As Single
                        Dim lBolzMuff As Single, lBolzMuffKv As Single
                        ' When the longest allowed middle piece (MalMuffL) is shorter than twice
                        ' arrMS_BolzMuffLaengen(1), the middle piece is capped at MalMuffL and the
                        ' excess is split evenly onto both end pieces. Example: 500, 1200, 600
                        ' with MalMuffL 2000 gives ends of Floor((500 + 2400 + 600 - 2000) / 2) =
                        ' 750 and a middle of 2000. Math.Floor can drop 1 from the total when the
                        ' remainder is odd.
                        If MalMuffL < 2 * arrMS_BolzMuffLaengen(1) Then
                            lBolzGS = Math.Floor((arrMS_BolzMuffLaengen(0) + 2 * arrMS_BolzMuffLaengen(1) + arrMS_BolzMuffLaengen(2) - MalMuffL) / 2.0)
                            lBolzMuff = MalMuffL
                            ' After capping, both ends get the same length, so the rod is
                            ' symmetric even when indices 0 and 2 differ. In the example, 500 and
                            ' 600 both become 750.
                            lBolzMuffKv = lBolzGS
                        Else
                            ' Without capping, each piece keeps its own length. For example, 500,
                            ' 600 and 700 with MalMuffL 2000 give pieces of 500, 1200 and 700,
                            ' because 2000 is not below 1200.
                            lBolzGS = arrMS_BolzMuffLaengen(0)
                            lBolzMuff = 2 * arrMS_BolzMuffLaengen(1)
                            lBolzMuffKv = arrMS_BolzMuffLaengen(2)
                        End If

                        ' a.) Stab suchen, ende des Stabes
                        sRtn += " ("
                        sRtn += drKonst.Item("GS")
                        sRtn += "-"
                        ' From here on, the string and the lists use lBolzGS, lBolzMuff and
                        ' lBolzMuffKv. Both therefore follow the capped values, not the raw
                        ' arrMS_BolzMuffLaengen entries.
                        sRtn += String.Format("{0:F0}", lBolzGS)
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(lBolzGS)
                        StabStatus = cRenneRix.enStabStatus.Muffenende
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)

                        ' b.) Muffe
                        If kv.Muffentyp = enMuffentyp.Standardmuffe Then
                            sRtn += drKonst.Item("MO")
                        End If
                        If kv.Muffentyp = enMuffentyp.Vorspannmuffe Then
                            sRtn += drKonst.Item("MV")
                        End If
                        sRtn += "-"
                        sRtn += String.Format("{0:F0}", lBolzMuff)
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(lBolzMuff)
                        ' The middle piece uses the same status that set MalMuffL, so the length
                        ' cap and the deduction come from the same status. Its net length is
                        ' lBolzMuff minus that deduction.
                        StabStatus = cRenneRix.enStabStatus.Kreuzverband_Mitte_mit_Abzug
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)

                        ' c.) Muffe
                        If kv.Muffentyp = enMuffentyp.Standardmuffe Then
                            ' Both couplers on the crossing rod use the same Muffentyp, and no KRZ
                            ' is written on this rod. For example: GS-750-MO-2000-MO-750-GS.
                            sRtn += drKonst.Item("MO")
                        End If
                        If kv.Muffentyp = enMuffentyp.Vorspannmuffe Then
                            sRtn += drKonst.Item("MV")
                        End If
                        sRtn += "-"
                        sRtn += String.Format("{0:F0}", lBolzMuffKv)
                        sRtn += "-"
                        liKV_StabTeilLaengen.Add(lBolzMuffKv)
                        ' The outer end pieces use Muffenende. The three statuses on this rod run
                        ' Muffenende, Kreuzverband_Mitte_mit_Abzug, Muffenende.
                        StabStatus = cRenneRix.enStabStatus.Muffenende
                        lAbzugsmass = Me.liKV_StabTeilLaengen(liKV_StabTeilLaengen.Count - 1) - _DetanValidierung.GetAbzugsmass(StabStatus, StabMat, sStabDurchmesser)
                        liKV_NettoStabLaengen.Add(lAbzugsmass)

                        sRtn += drKonst.Item("GS")
                        sRtn += ")"
                    End If
                End If
        End Select

        ' This only clears the local reference; the configuration's Kreuzverband object is not
        ' changed.
        kv = Nothing

        ' The lengths in the returned string are rounded by F0, while the list entries added
        ' during this call are not. The caller gets the designation from the return value and the
        ' piece lengths through the two shared lists.
        Return sRtn
    End Function
End Class
