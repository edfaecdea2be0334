' Builds a compact designation string for a rod system configured as MuffenStab, from the settings
' in a data element's DetanConfig.Einzelstabsystem. The text is assembled left to right: material
' code, finish code, "M" plus a zero-padded diameter, the localized rod label, then an overall
' length and a parenthesized breakdown of end fittings, bolt/sleeve lengths and sleeve or
' cross-sleeve codes. Lengths come from the class-level arrays arrMS_StabSysLaengen and
' arrMS_BolzMuffLaengen, which this method only reads, so they must already hold values at every
' index it touches. Option Strict Off lets the Object values returned by the Hashtable be
' concatenated and assigned to String without casts.
Option Strict Off
Option Explicit On

Imports SellaVia

Partial Public Class cCalculation_DetanKonfig
    Inherits SellaVia.CalculationBasis

#Region "Helpers --> KomfortAusgabetexte"
    ''' <summary>
    ''' Returns the designation for one rod, or "" for any other config type. stabNummer 0 selects
    ''' the first rod. Any other value selects a later rod, but only the Kreisscheibe layout uses
    ''' it: it indexes arrMS_StabSysLaengen directly and switches to bolt/sleeve length indices 2
    ''' and 3 and to sleeve type index 1.
    ''' </summary>
    Private Function GetDetailString_MS(ByVal dataElement As cDataElement, Optional ByVal stabNummer As Integer = 0) As String

        If dataElement.DetanConfig.ConfigType <> enDetanConfigType.MuffenStab Then
            Return ""
        End If

        Dim tmpString As String = ""
        ' Each code is looked up by key below. A Hashtable indexer returns Nothing for a missing
        ' key, which concatenates as an empty string. A second Add with the same key would throw
        ' ArgumentException.
        Dim detailDict As New Hashtable
        ' Händischer Eingriff!
        detailDict.Add("DETAN-S", "DETAN-S")
        detailDict.Add("DETAN-E", "DETAN-E")
        detailDict.Add("DETAN-D", "DETAN-D")
        detailDict.Add("WB", "WB")
        detailDict.Add("FV", "FV")
        detailDict.Add("P", "P")
        detailDict.Add("HP", "HP")
        detailDict.Add("EP", "EP")
        detailDict.Add("SP", "SP")
        detailDict.Add("M", "M")
        ' STAB is the only entry whose text comes from resources, so this part of the designation
        ' follows the current UI culture.
        detailDict.Add("STAB", My.Resources.frmResult_STAB)
        detailDict.Add("GS", "GS")
        detailDict.Add("MO", "MO")
        detailDict.Add("MS", "MS")
        detailDict.Add("MV", "MV")
        detailDict.Add("KS", "KS")
        detailDict.Add("KRZ", "KRZ")
        detailDict.Add("SPA", "SPA")

        With dataElement.DetanConfig.Einzelstabsystem

            If .Material = enMaterial.Stahl Then
                tmpString = tmpString & detailDict("DETAN-S")
            End If
            If .Material = enMaterial.Edelstahl Then
                tmpString = tmpString & detailDict("DETAN-E")
            End If
            If .Material = enMaterial.Duplexstahl Then
                tmpString = tmpString & detailDict("DETAN-D")
            End If
            tmpString = tmpString & "-"

            'MatAusführung
            If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then
                tmpString = tmpString & detailDict("WB")
            End If
            If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then
                tmpString = tmpString & detailDict("FV")
            End If
            If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then
                tmpString = tmpString & detailDict("P")
            End If
            If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then
                tmpString = tmpString & detailDict("HP")
            End If
            If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then
                tmpString = tmpString & detailDict("EP")
            End If
            If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then
                tmpString = tmpString & detailDict("SP")
            End If
            tmpString = tmpString & "-"

            Dim durchmesser As String
            'Händischer Eingriff! Erzeugt 08 statt 8 bei kleineren Durchmessern
            If .StabDurchmesser < 10 Then
                durchmesser = "0" + .StabDurchmesser.ToString
            Else
                durchmesser = .StabDurchmesser.ToString
            End If
            tmpString = tmpString & detailDict("M") & durchmesser
            tmpString = tmpString & "-"

            tmpString = tmpString & detailDict("STAB")
            tmpString = tmpString & "-"

            ' Three layouts are chosen in order: circular disc, cross sleeve, plain rod. If both
            ' MitKreisscheibe and MitKreuzmuffe are set, the disc layout wins.
            If .MitKreisscheibe = True Then
                Dim AnfangLaenge As Integer
                Dim SchlussLaenge As Integer
                ' Rod 0 uses bolt/sleeve lengths at indices 0 and 1, and later rods use indices 2
                ' and 3. Per rod, the array is read only at these two slots.
                If stabNummer = 0 Then
                    AnfangLaenge = 0
                    SchlussLaenge = 1
                Else
                    AnfangLaenge = 2
                    SchlussLaenge = 3
                End If

                If .MuffenAnzahl = 0 Then
                    ' With no sleeves, the rod's own length appears twice: once as the total and
                    ' once inside the parentheses, e.g. "1200 (GS-1200-GS)".
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_StabSysLaengen(stabNummer))
                    tmpString = tmpString & " ("
                    ' For rod 0 the opening fitting depends on GabelKonfig and the closing one is
                    ' always GS. For later rods the opening one is always GS and the closing one
                    ' depends on GabelKonfig.
                    If stabNummer = 0 Then
                        'GabelKonfiguration
                        If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.GaSp Then
                            tmpString = tmpString & detailDict("GS")
                        ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.SpGa Then
                            tmpString = tmpString & detailDict("SPA")
                        End If
                        ' The separator is added even when GabelKonfig matches neither branch,
                        ' which leaves "(-" in the text.
                        tmpString = tmpString & "-"
                    Else
                        tmpString = tmpString & detailDict("GS")
                        tmpString = tmpString & "-"
                    End If
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_StabSysLaengen(stabNummer))
                    tmpString = tmpString & "-"
                    If stabNummer = 0 Then
                        tmpString = tmpString & detailDict("GS")
                    Else
                        'GabelKonfiguration
                        If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.SpGa Then
                            tmpString = tmpString & detailDict("GS")
                        ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.GaSp Then
                            tmpString = tmpString & detailDict("SPA")
                        End If
                    End If
                    tmpString = tmpString & ")"
                Else
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_StabSysLaengen(stabNummer))
                    tmpString = tmpString & " ("
                    'GabelKonfiguration
                    If stabNummer <> 0 Or .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.GaSp Then
                        tmpString = tmpString & detailDict("GS")
                        tmpString = tmpString & "-"
                    ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.SpGa Then
                        tmpString = tmpString & detailDict("SPA")
                        tmpString = tmpString & "-"
                    Else
                        tmpString = tmpString & detailDict("GS")
                        tmpString = tmpString & "-"
                    End If
                    ' Example for stabNummer 1, length 2000, lengths[2]=300 and lengths[3]=450
                    ' with a Standardmuffe: "2000 (GS-300-MO-450-" before the closing fitting.
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_BolzMuffLaengen(AnfangLaenge))
                    tmpString = tmpString & "-"
                    Dim index2 As Integer
                    ' The sleeve type index follows the rod: 0 for the first rod, 1 otherwise.
                    If AnfangLaenge = 0 Then
                        index2 = 0
                    Else
                        index2 = 1
                    End If
                    If .arrMuffentyp(index2) = enMuffentyp.Standardmuffe Then
                        tmpString = tmpString & detailDict("MO")
                    End If
                    If .arrMuffentyp(index2) = enMuffentyp.StandardmuffeMitSegel Then
                        tmpString = tmpString & detailDict("MS")
                    End If
                    If .arrMuffentyp(index2) = enMuffentyp.Vorspannmuffe Then
                        tmpString = tmpString & detailDict("MV")
                    End If
                    tmpString = tmpString & "-"

                    tmpString = tmpString & String.Format("{0:F0}", arrMS_BolzMuffLaengen(SchlussLaenge))
                    tmpString = tmpString & "-"
                    ' Rod 0 always closes with GS. Later rods close with GS for Beide/SpGa and SPA
                    ' for SpSp/GaSp.
                    If stabNummer = 0 Then
                        tmpString = tmpString & detailDict("GS")
                        tmpString = tmpString & ")"
                    Else
                        'GabelKonfiguration
                        If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.SpGa Then
                            tmpString = tmpString & detailDict("GS")
                        ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.GaSp Then
                            tmpString = tmpString & detailDict("SPA")
                        End If
                        tmpString = tmpString & ")"
                    End If
                End If

            ElseIf .MitKreuzmuffe = True Then
                ' The cross-sleeve and plain layouts always read length index 0, whatever
                ' stabNummer is.
                tmpString = tmpString & String.Format("{0:F0}", arrMS_StabSysLaengen(0))
                ' With no sleeves, the breakdown is two bolt/sleeve lengths joined by the
                ' cross-sleeve code KRZ, e.g. "1500 (GS-400-KRZ-400-SPA)".
                If .MuffenAnzahl = 0 Then
                    tmpString = tmpString & " ("
                    'GabelKonfiguration
                    If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.GaSp Then
                        tmpString = tmpString & detailDict("GS")
                    ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.SpGa Then
                        tmpString = tmpString & detailDict("SPA")
                    End If
                    tmpString = tmpString & "-"
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))
                    tmpString = tmpString & "-"
                    tmpString = tmpString & detailDict("KRZ")
                    tmpString = tmpString & "-"
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))
                    tmpString = tmpString & "-"
                    'GabelKonfiguration
                    If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.SpGa Then
                        tmpString = tmpString & detailDict("GS")
                    ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.GaSp Then
                        tmpString = tmpString & detailDict("SPA")
                    End If
                    tmpString = tmpString & ")"
                Else
                    ' With sleeves, the layout is fixed regardless of the actual MuffenAnzahl. It
                    ' reads four bolt/sleeve lengths (indices 0-3) and two sleeve types (indices
                    ' 0-1), with KRZ between the second and third lengths, e.g.
                    ' "(GS-a-MO-b-KRZ-c-MV-d-GS)".
                    tmpString = tmpString & " ("
                    'GabelKonfiguration
                    If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.GaSp Then
                        tmpString = tmpString & detailDict("GS")
                    ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.SpGa Then
                        tmpString = tmpString & detailDict("SPA")
                    End If
                    tmpString = tmpString & "-"
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))
                    tmpString = tmpString & "-"
                    If .arrMuffentyp(0) = enMuffentyp.Standardmuffe Then
                        tmpString = tmpString & detailDict("MO")
                    End If
                    If .arrMuffentyp(0) = enMuffentyp.StandardmuffeMitSegel Then
                        tmpString = tmpString & detailDict("MS")
                    End If
                    If .arrMuffentyp(0) = enMuffentyp.Vorspannmuffe Then
                        tmpString = tmpString & detailDict("MV")
                    End If
                    tmpString = tmpString & "-"
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))
                    tmpString = tmpString & "-"
                    tmpString = tmpString & detailDict("KRZ")
                    tmpString = tmpString & "-"
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_BolzMuffLaengen(2))
                    tmpString = tmpString & "-"
                    ' This second sleeve sits after the cross sleeve, so its type comes from index
                    ' 1 while its length pair is at indices 2 and 3.
                    If .arrMuffentyp(1) = enMuffentyp.Standardmuffe Then
                        tmpString = tmpString & detailDict("MO")
                    End If
                    If .arrMuffentyp(1) = enMuffentyp.StandardmuffeMitSegel Then
                        tmpString = tmpString & detailDict("MS")
                    End If
                    If .arrMuffentyp(1) = enMuffentyp.Vorspannmuffe Then
                        tmpString = tmpString & detailDict("MV")
                    End If
                    tmpString = tmpString & "-"
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_BolzMuffLaengen(3))
                    tmpString = tmpString & "-"
                    'GabelKonfiguration
                    If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.SpGa Then
                        tmpString = tmpString & detailDict("GS")
                    ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.GaSp Then
                        tmpString = tmpString & detailDict("SPA")
                    End If
                    tmpString = tmpString & ")"
                End If
            Else
                ' Plain rod: total length first, then the breakdown.
                tmpString = tmpString & String.Format("{0:F0}", arrMS_StabSysLaengen(0))
                If .MuffenAnzahl = 0 Then
                    tmpString = tmpString & " ("
                    'GabelKonfiguration
                    If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.GaSp Then
                        tmpString = tmpString & detailDict("GS")
                    ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.SpGa Then
                        tmpString = tmpString & detailDict("SPA")
                    End If
                    tmpString = tmpString & "-"
                    ' Without sleeves, the total length is repeated as the only segment length.
                    tmpString = tmpString & String.Format("{0:F0}", arrMS_StabSysLaengen(0))
                    tmpString = tmpString & "-"
                    If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.SpGa Then
                        tmpString = tmpString & detailDict("GS")
                    ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.GaSp Then
                        tmpString = tmpString & detailDict("SPA")
                    End If
                    tmpString = tmpString & ")"
                Else
                    tmpString = tmpString & " ("
                    'GabelKonfiguration
                    If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.GaSp Then
                        tmpString = tmpString & detailDict("GS")
                    ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.SpGa Then
                        tmpString = tmpString & detailDict("SPA")
                    End If
                    tmpString = tmpString & "-"
                    ' The loop runs MuffenAnzahl+1 times, reading lengths 0..MuffenAnzahl and
                    ' sleeve types 0..MuffenAnzahl-1. So arrMS_BolzMuffLaengen needs at least
                    ' MuffenAnzahl+1 entries, and arrMuffentyp needs at least MuffenAnzahl
                    ' entries. Example with MuffenAnzahl 2: "GS-500-MO-600-MV-400-".
                    For index1 As Integer = 0 To .MuffenAnzahl
                        tmpString = tmpString & String.Format("{0:F0}", arrMS_BolzMuffLaengen(index1))
                        tmpString = tmpString & "-"
                        If index1 <> .MuffenAnzahl Then
                            If .arrMuffentyp(index1) = enMuffentyp.Standardmuffe Then
                                tmpString = tmpString & detailDict("MO")
                            End If
                            If .arrMuffentyp(index1) = enMuffentyp.StandardmuffeMitSegel Then
                                tmpString = tmpString & detailDict("MS")
                            End If
                            If .arrMuffentyp(index1) = enMuffentyp.Vorspannmuffe Then
                                tmpString = tmpString & detailDict("MV")
                            End If
                            tmpString = tmpString & "-"
                        End If
                    Next
                    ' Closing fitting: Beide/SpGa give GS and SpSp/GaSp give SPA. For any other
                    ' value, only ")" follows the trailing hyphen.
                    If .GabelKonfig = enGabelConfig.Beide Or .GabelKonfig = enGabelConfig.SpGa Then
                        tmpString = tmpString & detailDict("GS")
                    ElseIf .GabelKonfig = enGabelConfig.SpSp Or .GabelKonfig = enGabelConfig.GaSp Then
                        tmpString = tmpString & detailDict("SPA")
                    End If
                    tmpString = tmpString & ")"
                End If
            End If
        End With

        ' Lengths were formatted with "{0:F0}", i.e. rounded to whole numbers with no group
        ' separators, e.g. 1234.6 becomes "1235".
        Return tmpString

    End Function
#End Region

End Class
