' Builds the ordered list of key/value parameters that describe one bar of a Kreuzverband
' configuration, starting from a data element and an article designation. The output depends on
' the material, finish, bar diameter, cross-connection type, sleeve count and the bar number.
' Length values come from the class's arrays arrMS_StabSysLaengen and arrMS_BolzMuffLaengen, so
' those arrays must be filled before this runs. The result is a List rather than a dictionary, so
' it keeps insertion order.
#Region "Imports"
Imports System.Drawing.Drawing2D
Imports CADFunctions
Imports SellaVia.Data
Imports SellaVia.StringSplitter
Imports NETFrame.ShapeUtils
#End Region

Partial Public Class cCalculation_DetanKonfig
    Inherits SellaVia.CalculationBasis
#Region "Movex Konfig"
    ''' <summary>
    ''' Returns Nothing rather than an empty list when the element is not a Kreuzverband, so callers
    ''' must check for Nothing. stabNummer 0 is the default and marks the bar that carries the cross
    ''' sleeve; any other value picks the non-sleeve branches.
    ''' </summary>
    Private Function GetMovexConfig_KV_Stab(ByVal dataElement As cDataElement,
                                                 ByVal artikelBezeichnung As String, Optional ByVal stabNummer As Integer = 0) _
        As List(Of DictionaryEntry)
        If Not (dataElement.DetanConfig.ConfigType = enDetanConfigType.Kreuzverband) Then Return Nothing

        Dim parameters As New List(Of DictionaryEntry)
        Dim _KV As cKreuzverband = dataElement.DetanConfig.Kreuzverband

        ' The article designation is always the first entry, whatever the other settings are.
        parameters.Add(New DictionaryEntry("ArtNum", artikelBezeichnung))
        ' Steel and stainless steel each add their own fixed entry. Any other material adds
        ' neither.
        If _KV.Material = enMaterial.Stahl Then parameters.Add(New DictionaryEntry("DTT95", "S460"))
        If _KV.Material = enMaterial.Edelstahl Then parameters.Add(New DictionaryEntry("DTT97", "E"))
        ' A bar diameter of 76 or more is the threshold for several later branches. It also adds
        ' the DTSET entry, skips DTKRZ, and adds fixed ArtNum1/ArtNum2/ArtNum6 entries in the
        ' sleeve branches.
        If (_KV.StabDurchmesser >= 76) Then parameters.Add(New DictionaryEntry("DTSET", "UNMONTIERT"))
        Dim strDurchmesser As String
        ' Pads one-digit diameters to two digits, so 8 becomes "M08" and 24 becomes "M24".
        If (_KV.StabDurchmesser < 10) Then
            strDurchmesser = "0" + _KV.StabDurchmesser.ToString
        Else
            strDurchmesser = _KV.StabDurchmesser.ToString
        End If
        parameters.Add(New DictionaryEntry("DTDMS", "M" + strDurchmesser))
        ' At most one DTOBF entry can be added, because the four finish values are mutually
        ' exclusive. A finish outside these four adds no DTOBF at all.
        If _KV.MatAusfuehrung = enMaterialAusfuehrung.walzblank Then parameters.Add(New DictionaryEntry("DTOBF", "1"))
        If _KV.MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then parameters.Add(New DictionaryEntry("DTOBF", "3"))
        If _KV.MatAusfuehrung = enMaterialAusfuehrung.poliert Then parameters.Add(New DictionaryEntry("DTOBF", "5"))
        If _KV.MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then parameters.Add(New DictionaryEntry("DTOBF", "6"))
        parameters.Add(New DictionaryEntry("DTGST", "R/L"))
        ' DTKRZ is added only below 76. Its value is "1" only when the bar is stab 0 with a
        ' Kreuzmuffe connection; every other case gets "0".
        If Not (_KV.StabDurchmesser >= 76) Then
            If _KV.KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then
                If stabNummer = 0 Then
                    parameters.Add(New DictionaryEntry("DTKRZ", "1"))
                Else
                    parameters.Add(New DictionaryEntry("DTKRZ", "0"))
                End If
            Else
                parameters.Add(New DictionaryEntry("DTKRZ", "0"))
            End If
        End If
        ' A KreuzVerbindung value not named in these cases adds no count or length entries.
        Select Case _KV.KreuzVerbindung
            Case enKreuzVerbindung.Keine
                ' With no sleeves, only the single system length (DTSL0) and its embossing entry
                ' are emitted. Format F0 rounds to a whole number, so 1234.6 is written as "1235".
                If _KV.MuffenAnzahl = 0 Then
                    parameters.Add(New DictionaryEntry("DTANZ", "0"))
                    parameters.Add(New DictionaryEntry("DTSL0", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                    parameters.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                ElseIf _KV.MuffenAnzahl = 1 Then
                    ' In this branch the DTANZ value is stored as a boxed Integer, not as the
                    ' string "0" used in the zero-sleeve branch. Consumers reading Value therefore
                    ' see different types.
                    parameters.Add(New DictionaryEntry("DTANZ", 1))
                    parameters.Add(New DictionaryEntry("DT300", "1"))
                    parameters.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                    If (_KV.StabDurchmesser >= 76) Then parameters.Add(New DictionaryEntry("ArtNum1", "0805.510"))
                    parameters.Add(New DictionaryEntry("DTSL1", String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))))
                    parameters.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                    If (_KV.StabDurchmesser >= 76) Then parameters.Add(New DictionaryEntry("ArtNum6", "0805.560"))
                    parameters.Add(New DictionaryEntry("DTSL6", String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))))
                    parameters.Add(New DictionaryEntry("DT356", dataElement.KdnPraegung))
                Else
                    parameters.Add(New DictionaryEntry("DTANZ", 2))
                    parameters.Add(New DictionaryEntry("DT300", "1"))
                    parameters.Add(New DictionaryEntry("DT301", "1"))
                    parameters.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                    If (_KV.StabDurchmesser >= 76) Then parameters.Add(New DictionaryEntry("ArtNum1", "0805.510"))
                    parameters.Add(New DictionaryEntry("DTSL1", String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))))
                    ' Each length entry is followed by an embossing entry with the matching digit
                    ' (DTSL1→DT351, DTSL2→DT352, DTSL6→DT356), all using the same KdnPraegung
                    ' value.
                    parameters.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                    If (_KV.StabDurchmesser >= 76) Then parameters.Add(New DictionaryEntry("ArtNum2", "0805.520"))
                    parameters.Add(New DictionaryEntry("DTSL2", String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))))
                    parameters.Add(New DictionaryEntry("DT352", dataElement.KdnPraegung))
                    If (_KV.StabDurchmesser >= 76) Then parameters.Add(New DictionaryEntry("ArtNum6", "0805.560"))
                    parameters.Add(New DictionaryEntry("DTSL6", String.Format("{0:F0}", arrMS_BolzMuffLaengen(2))))
                    parameters.Add(New DictionaryEntry("DT356", dataElement.KdnPraegung))
                End If
            Case enKreuzVerbindung.Kreisscheibe
                If _KV.MuffenAnzahl = 0 Then
                    parameters.Add(New DictionaryEntry("DTANZ", "0"))
                    parameters.Add(New DictionaryEntry("DTSL0", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                    parameters.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                Else
                    parameters.Add(New DictionaryEntry("DTANZ", "1"))
                    parameters.Add(New DictionaryEntry("DT300", "1"))
                    parameters.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                    If (_KV.StabDurchmesser >= 76) Then parameters.Add(New DictionaryEntry("ArtNum1", "0805.510"))
                    parameters.Add(New DictionaryEntry("DTSL1", String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))))
                    parameters.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                    If (_KV.StabDurchmesser >= 76) Then parameters.Add(New DictionaryEntry("ArtNum6", "0805.560"))
                    parameters.Add(New DictionaryEntry("DTSL6", String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))))
                    parameters.Add(New DictionaryEntry("DT356", dataElement.KdnPraegung))
                End If
            Case enKreuzVerbindung.Kreuzmuffe
                ' The sleeve-carrying bar uses DTANK and DTSK keys instead of DTANZ. The other
                ' bars of the cross follow the layout in the Else branch.
                If stabNummer = 0 Then
                    If _KV.MuffenAnzahl = 0 Then
                        ' With no extra sleeves, the stab 0 bar still emits two lengths (DTSK1,
                        ' DTSK4) from indices 0 and 1.
                        parameters.Add(New DictionaryEntry("DTANK", "0"))
                        parameters.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                        parameters.Add(New DictionaryEntry("DTSK1", String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))))
                        parameters.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                        parameters.Add(New DictionaryEntry("DTSK4", String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))))
                        parameters.Add(New DictionaryEntry("DT354", dataElement.KdnPraegung))
                    Else
                        ' This branch reads arrMS_BolzMuffLaengen indices 0 to 3, so it needs at
                        ' least four entries or the call throws IndexOutOfRangeException.
                        parameters.Add(New DictionaryEntry("DTANK", "2"))
                        parameters.Add(New DictionaryEntry("DT300", "1"))
                        parameters.Add(New DictionaryEntry("DT301", "1"))
                        parameters.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                        parameters.Add(New DictionaryEntry("DTSL1", String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))))
                        parameters.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                        parameters.Add(New DictionaryEntry("DTSK2", String.Format("{0:F0}", arrMS_BolzMuffLaengen(1))))
                        parameters.Add(New DictionaryEntry("DT352", dataElement.KdnPraegung))
                        parameters.Add(New DictionaryEntry("DTSK3", String.Format("{0:F0}", arrMS_BolzMuffLaengen(2))))
                        parameters.Add(New DictionaryEntry("DT353", dataElement.KdnPraegung))
                        parameters.Add(New DictionaryEntry("DTSL6", String.Format("{0:F0}", arrMS_BolzMuffLaengen(3))))
                        parameters.Add(New DictionaryEntry("DT356", dataElement.KdnPraegung))
                    End If
                Else
                    If _KV.MuffenAnzahl = 0 Then
                        parameters.Add(New DictionaryEntry("DTANZ", "0"))
                        parameters.Add(New DictionaryEntry("DTSL0", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                        parameters.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                    Else
                        ' As in the Keine branch, DTANZ is stored here as the Integer 2 rather
                        ' than as a string.
                        parameters.Add(New DictionaryEntry("DTANZ", 2))
                        parameters.Add(New DictionaryEntry("DT300", "1"))
                        parameters.Add(New DictionaryEntry("DT301", "1"))
                        parameters.Add(New DictionaryEntry("DTSLG", String.Format("{0:F0}", arrMS_StabSysLaengen(0))))
                        parameters.Add(New DictionaryEntry("DTSL1", String.Format("{0:F0}", arrMS_BolzMuffLaengen(0))))
                        parameters.Add(New DictionaryEntry("DT351", dataElement.KdnPraegung))
                        parameters.Add(
                            New DictionaryEntry("DTSL2", String.Format("{0:F0}", (2 * arrMS_BolzMuffLaengen(1)))))
                        parameters.Add(New DictionaryEntry("DT352", dataElement.KdnPraegung))

                        parameters.Add(New DictionaryEntry("DTSL6", String.Format("{0:F0}", arrMS_BolzMuffLaengen(2))))
                        parameters.Add(New DictionaryEntry("DT356", dataElement.KdnPraegung))
                    End If
                End If
        End Select
        ' This only clears the local reference. The Kreuzverband object held by dataElement is not
        ' changed.
        _KV = Nothing
        Return parameters
    End Function
#End Region
End Class
