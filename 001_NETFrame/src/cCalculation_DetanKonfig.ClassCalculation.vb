' Builds the descriptive text for a configured DETAN rod, cross-bracing, circular-plate or
' accessory position, and runs the per-position calculation. The two GetDetailString functions
' read dataElement.DetanConfig and assemble a dash-separated description. Each description holds a
' material code, a surface-finish code, an "M" diameter and a part tag, followed by angles or an
' accessory name in parentheses. ClassCalculation dispatches on
' PositionData.DetanConfig.ConfigType to the length, error-check and article-number steps for that
' type, then gathers components and raises Calculated_DetanKonfig. GetStabDurchm turns a diameter
' into a thread label, and GetStabMat turns a material/finish pair into a rennerix rod-material
' value.
Imports System.Math
Imports SellaVia.Quantity
Imports System.Collections.Generic
Imports rennerix
Imports rennerix.cRenneRix.enSchluesselWeite

Partial Public Class cCalculation_DetanKonfig
    Inherits SellaVia.CalculationBasis

    ''' <summary>
    ''' Returns the description for MuffenStab, Kreuzverband and Kreisscheibe configurations, and an
    ''' empty string for any other ConfigType because no branch then appends anything. Each branch
    ''' appends, in order, the material, "-", the finish, "-", M plus a two-digit diameter, "-KS"
    ''' and a parenthesized angle list. For example, Edelstahl, poliert and diameter 8 in a
    ''' MuffenStab give "DETAN-E-P-M08-KS (180-180)".
    ''' </summary>
    Private Function GetDetailString_KS(ByVal dataElement As cDataElement) As String
        Dim s As String = ""
        ' Every key maps to itself except STAB, which maps to a localized resource text, so the
        ' appended codes are the literal key strings. Item returns Object, and each +=
        ' concatenates that value as text.
        Dim hshMaterial As Hashtable = New Hashtable()
        hshMaterial.Add("DETAN-S", "DETAN-S")
        hshMaterial.Add("DETAN-E", "DETAN-E")
        hshMaterial.Add("DETAN-D", "DETAN-D")
        hshMaterial.Add("WB", "WB")
        hshMaterial.Add("FV", "FV")
        hshMaterial.Add("P", "P")
        hshMaterial.Add("HP", "HP")
        hshMaterial.Add("EP", "EP")
        hshMaterial.Add("SP", "SP")
        hshMaterial.Add("M", "M")
        hshMaterial.Add("STAB", My.Resources.frmResult_STAB)
        hshMaterial.Add("GS", "GS")
        hshMaterial.Add("MO", "MO")
        hshMaterial.Add("MS", "MS")
        hshMaterial.Add("KS", "KS")
        hshMaterial.Add("KRZ", "KRZ")

        With dataElement.DetanConfig
            Select Case .ConfigType
                Case enDetanConfigType.MuffenStab
                    With .Einzelstabsystem
                        ' The three material tests are independent. A material other than Stahl,
                        ' Edelstahl or Duplexstahl appends nothing, yet the following dash is
                        ' still added, so the string then starts with "-".
                        If .Material = enMaterial.Stahl Then
                            s += hshMaterial.Item("DETAN-S")
                        End If
                        If .Material = enMaterial.Edelstahl Then
                            s += hshMaterial.Item("DETAN-E")
                        End If
                        If .Material = enMaterial.Duplexstahl Then
                            s += hshMaterial.Item("DETAN-D")
                        End If
                        s += "-"
                        ' At most one finish test can match. A finish not listed here leaves an
                        ' empty segment between the two dashes, as in "DETAN-S--M12-KS".
                        If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then
                            s += hshMaterial.Item("WB")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then
                            s += hshMaterial.Item("FV")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then
                            s += hshMaterial.Item("P")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then
                            s += hshMaterial.Item("HP")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then
                            s += hshMaterial.Item("EP")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then
                            s += hshMaterial.Item("SP")
                        End If
                        s += "-"
                        Dim szDurchm As String
                        ' Pads one-digit diameters to two characters: 8 becomes "08", while 12
                        ' stays "12".
                        If .StabDurchmesser < 10 Then
                            szDurchm = "0" & .StabDurchmesser.ToString
                        Else
                            szDurchm = .StabDurchmesser.ToString
                        End If
                        s += hshMaterial.Item("M") + szDurchm
                        s += "-"
                        s += hshMaterial.Item("KS")
                        s += " ("
                        ' The MuffenStab angle list is fixed at two entries of 180 and does not
                        ' read any value from the configuration.
                        s += "180"
                        s += "-"
                        s += "180"
                        s += ")"
                    End With

                Case enDetanConfigType.Kreuzverband
                    With .Kreuzverband
                        If .Material = enMaterial.Stahl Then
                            s += hshMaterial.Item("DETAN-S")
                        End If
                        If .Material = enMaterial.Edelstahl Then
                            s += hshMaterial.Item("DETAN-E")
                        End If
                        If .Material = enMaterial.Duplexstahl Then
                            s += hshMaterial.Item("DETAN-D")
                        End If
                        s += "-"
                        If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then
                            s += hshMaterial.Item("WB")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then
                            s += hshMaterial.Item("FV")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then
                            s += hshMaterial.Item("P")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then
                            s += hshMaterial.Item("HP")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then
                            s += hshMaterial.Item("EP")
                        End If

                        If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then
                            s += hshMaterial.Item("SP")
                        End If
                        s += "-"
                        Dim szDurchm As String
                        If .StabDurchmesser < 10 Then
                            szDurchm = "0" & .StabDurchmesser.ToString
                        Else
                            szDurchm = .StabDurchmesser.ToString
                        End If
                        s += hshMaterial.Item("M") + szDurchm
                        s += "-"
                        s += hshMaterial.Item("KS")
                        s += " ("
                        ' F0 rounds each angle to a whole number, so 44.6 prints as "45". The pair
                        ' arrKV_Winkel(0), arrKV_Winkel(1) is written twice, giving four entries
                        ' such as "(45-135-45-135)". The values come from the class-level
                        ' arrKV_Winkel, not from the Kreuzverband object.
                        s += String.Format("{0:F0}", arrKV_Winkel(0))
                        s += "-"
                        s += String.Format("{0:F0}", arrKV_Winkel(1))
                        s += "-"
                        s += String.Format("{0:F0}", arrKV_Winkel(0))
                        s += "-"
                        s += String.Format("{0:F0}", arrKV_Winkel(1))
                        s += ")"

                    End With


                Case enDetanConfigType.Kreisscheibe
                    With .Kreisscheibe
                        If .Material = enMaterial.Stahl Then
                            s += hshMaterial.Item("DETAN-S")
                        End If
                        If .Material = enMaterial.Edelstahl Then
                            s += hshMaterial.Item("DETAN-E")
                        End If
                        If .Material = enMaterial.Duplexstahl Then
                            s += hshMaterial.Item("DETAN-D")
                        End If
                        s += "-"
                        If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then
                            s += hshMaterial.Item("WB")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then
                            s += hshMaterial.Item("FV")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then
                            s += hshMaterial.Item("P")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then
                            s += hshMaterial.Item("HP")
                        End If
                        If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then
                            s += hshMaterial.Item("EP")
                        End If

                        If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then
                            s += hshMaterial.Item("SP")
                        End If
                        s += "-"
                        Dim szDurchm As String
                        If .StabDurchmesser < 10 Then
                            szDurchm = "0" & .StabDurchmesser.ToString
                        Else
                            szDurchm = .StabDurchmesser.ToString
                        End If
                        s += hshMaterial.Item("M") + szDurchm
                        s += "-"
                        s += hshMaterial.Item("KS")
                        s += " ("
                        ' Writes one angle per hole from .arrWinkel, with dashes only between
                        ' entries: three holes at 0, 120 and 240 give "(0-120-240)". With
                        ' LoecherAnzahl 0 the loop does not run and the result ends in "()".
                        ' arrWinkel must hold at least LoecherAnzahl values.
                        For i As Integer = 0 To .LoecherAnzahl - 1
                            s += String.Format("{0:F0}", .arrWinkel(i))
                            If i <> .LoecherAnzahl - 1 Then
                                s += "-"
                            End If
                        Next
                        s += ")"

                    End With
            End Select


        End With
        Return s
    End Function

    ''' <summary>
    ''' Returns the description for an accessory position. Only the Gabelstueck ConfigType produces
    ''' text; every other type returns an empty string. The layout is the material, "-", an optional
    ''' coating or finish segment, M plus a two-digit diameter, "-ZU" and the localized accessory
    ''' name in parentheses.
    ''' </summary>
    Private Function GetDetailString_ZU(ByVal dataElement As cDataElement) As String
        Dim s As String = ""
        Dim hshMaterial As Hashtable = New Hashtable()
        hshMaterial.Add("DETAN-S", "DETAN-S")
        hshMaterial.Add("DETAN-E", "DETAN-E")
        hshMaterial.Add("DETAN-D", "DETAN-D")
        hshMaterial.Add("WB", "WB")
        hshMaterial.Add("FV", "FV")
        hshMaterial.Add("P", "P")
        hshMaterial.Add("HP", "HP")
        hshMaterial.Add("EP", "EP")
        hshMaterial.Add("SP", "SP")
        hshMaterial.Add("Xylan", "Xylan")
        hshMaterial.Add("PET", "PET")
        hshMaterial.Add("M", "M")
        hshMaterial.Add("STAB", My.Resources.frmResult_STAB)
        hshMaterial.Add("GS", "GS")
        hshMaterial.Add("MO", "MO")
        hshMaterial.Add("MS", "MS")
        hshMaterial.Add("MV", "MV")
        hshMaterial.Add("KS", "KS")
        hshMaterial.Add("KRZ", "KRZ")
        hshMaterial.Add("ZU", "ZU")

        With dataElement.DetanConfig
            Select Case .ConfigType
                Case enDetanConfigType.Gabelstueck
                    With .Zubehor
                        If .Material = enMaterial.Stahl Then
                            s += hshMaterial.Item("DETAN-S")
                        End If
                        If .Material = enMaterial.Edelstahl Then
                            s += hshMaterial.Item("DETAN-E").ToString
                        End If
                        If .Material = enMaterial.Duplexstahl Then
                            s += hshMaterial.Item("DETAN-D")
                        End If
                        s += "-"
                        ' Chooses the segment after the material. A Duplexstahl Bolzen gets
                        ' "Xylan-". An Isolierscheibe replaces everything built so far with
                        ' "DETAN-D-PET-", whatever material was selected. A Hakenschluessel gets
                        ' no finish segment. All other parts, including a Bolzen in any other
                        ' material, get the finish code and a dash.
                        If .Zubehorteil = enZubehorteil.Bolzen And .Material = enMaterial.Duplexstahl Then
                            s += hshMaterial.Item("Xylan").ToString
                            s += "-"
                        ElseIf .Zubehorteil = enZubehorteil.Isolierscheibe Then
                            ' This is a plain assignment rather than +=, so the material prefix
                            ' and dash added above are discarded.
                            s = hshMaterial.Item("DETAN-D")
                            s += "-"
                            s += hshMaterial.Item("PET").ToString
                            s += "-"
                        ElseIf Not .Zubehorteil = enZubehorteil.Hakenschluessel And Not .Zubehorteil = enZubehorteil.Isolierscheibe Then
                            If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then
                                s += hshMaterial.Item("WB").ToString
                            End If
                            If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then
                                s += hshMaterial.Item("FV").ToString
                            End If
                            If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then
                                s += hshMaterial.Item("P").ToString
                            End If
                            If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then
                                s += hshMaterial.Item("HP").ToString
                            End If
                            If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then
                                s += hshMaterial.Item("EP").ToString
                            End If
                            If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then
                                s += hshMaterial.Item("SP").ToString
                            End If
                            s += "-"
                        End If

                        ' Example: Stahl, Hakenschluessel and diameter 12 yield "DETAN-S-M12-ZU ("
                        ' followed by the Hakenschluessel resource text and ")".
                        Dim szDurchm As String
                        If .StabDurchmesser < 10 Then
                            szDurchm = "0" & .StabDurchmesser.ToString
                        Else
                            szDurchm = .StabDurchmesser.ToString
                        End If
                        s = s + hshMaterial.Item("M").ToString + szDurchm
                        s += "-"
                        s += hshMaterial.Item("ZU").ToString
                        Dim sZubehor As String = String.Empty
                        ' Matches on the enum member's name as text, so renaming an enZubehorteil
                        ' member stops it from matching. An unlisted name leaves sZubehor empty,
                        ' and the result then ends in " ()".
                        Select Case .Zubehorteil.ToString
                            Case "AnschlussSet_Linksgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_AnschlussSet_Linksgewinde
                            Case "AnschlussSet_Rechtsgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_AnschlussSet_Rechtsgewinde
                            Case "MuffenSet_OhneSegel"
                                sZubehor = My.Resources.frmInput_Manuell_MuffenSet
                            Case "MuffenSet_MitSegel"
                                sZubehor = My.Resources.frmInput_Manuell_MuffenSet_MitSegel
                            Case "MuffenSet_Vorspannmuffe"
                                sZubehor = My.Resources.frmInput_Manuell_MuffenSet_Vorspannmuffe
                            Case "KreuzmuffenSet"
                                sZubehor = My.Resources.frmInput_Manuell_KreuzMuffenSet
                            Case "Hakenschluessel"
                                sZubehor = My.Resources.frmInput_Manuell_Hakenschluessel
                            Case "Bolzen"
                                sZubehor = My.Resources.frmInput_Manuell_Pin
                            Case "Kontermutter_Linksgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_Kontermutter_Linksgewinde
                            Case "Kontermutter_Rechtsgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde
                            Case "Kontermutter_Linksgewinde_Lang"
                                sZubehor = My.Resources.frmInput_Manuell_Kontermutter_Linksgewinde_Lang
                            Case "Kontermutter_Rechtsgewinde_Lang"
                                sZubehor = My.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde_Lang
                            Case "Dichtung_Flachdichtung"
                                sZubehor = My.Resources.frmInput_Manuell_Flachdichtung
                            Case "Dichtung_Runddichtung"
                                sZubehor = My.Resources.frmInput_Manuell_Runddichtung
                            Case "Sicherungsring"
                                sZubehor = My.Resources.frmInput_Manuell_Sicherungsring
                            Case "Muffe_OhneSegel"
                                sZubehor = My.Resources.frmInput_Manuell_Muffe_OhneSegel
                            Case "Muffe_MitSegel"
                                sZubehor = My.Resources.frmInput_Manuell_Muffe_MitSegel
                            Case "Muffe_Vorspannmuffe"
                                sZubehor = My.Resources.frmInput_Manuell_Vorspannmuffe
                            Case "Kreuzmuffe"
                                sZubehor = My.Resources.frmInput_Manuell_Kreuzmuffe
                            Case "Gabelstueck_Linksgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_Gabelstueck_Linksgewinde
                            Case "Gabelstueck_Rechtsgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_Gabelstueck_Rechtsgewinde
                            Case "Zugstab"
                                sZubehor = My.Resources.frmInput_Manuell_Zugstab
                            Case "Kreisscheibe"
                                sZubehor = My.Resources.frmInput_Manuell_radKreisscheibe
                            Case "Spaten"
                                sZubehor = My.Resources.frmInput_Manuell_Spaten
                            Case "SpatenSet_Linksgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_SpatenSet_Linksgewinde
                            Case "SpatenSet_Rechtsgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_SpatenSet_Rechtsgewinde
                            Case "Spaten_Linksgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_Spaten_Linksgewinde
                            Case "Spaten_Rechtsgewinde"
                                sZubehor = My.Resources.frmInput_Manuell_Spaten_Rechtsgewinde
                            Case "Isolierscheibe"
                                sZubehor = My.Resources.frmInput_Manuell_Isolierscheibe
                        End Select
                        s += " (" & sZubehor & ")"
                    End With

            End Select
        End With



        Return s
    End Function

    ''' <summary>
    ''' Recomputes this position on every call. Earlier messages are cleared, the type-specific
    ''' steps run, components are gathered and listeners are notified.
    ''' </summary>
    Protected Overrides Sub ClassCalculation()

        ' Cleared first so that messages from a previous calculation on this instance do not
        ' accumulate with the new ones.
        liFehlerMeldungen.Clear()

        ' MuffenStab and Kreuzverband run lengths, error check and article number in that order.
        ' Kreisscheibe only determines its article number. Gabelstueck and any other type go
        ' straight to the shared steps below.
        Select Case PositionData.DetanConfig.ConfigType
            Case enDetanConfigType.MuffenStab

                GetStabSysLaengen_MS()
                CheckForErrors_MS(PositionData)
                GetArtikelNummer_MuffenStab()

            Case enDetanConfigType.Kreuzverband

                GetStabSysLaengen_KV()
                ChceckForErrors_KV(PositionData)
                GetArtikelNummer_Kreuzverband()
            Case enDetanConfigType.Kreisscheibe
                GetArtikelNummer_Kreisscheibe()
            Case enDetanConfigType.Gabelstueck
        End Select

        ' Runs for every configuration type, after any type-specific steps.
        GetDetanKomponenten()

        ' Set to True on every run, after the component step and before the event, so handlers of
        ' Calculated_DetanKonfig already see it set.
        IsMovexConfigValid = True

        ' Raised last, so handlers observe the results of all the steps above.
        RaiseEvent Calculated_DetanKonfig()

    End Sub

    ''' <summary>
    ''' Builds a thread label from a diameter, padding a single digit with a zero: 6 gives "M06" and
    ''' 16 gives "M16". The padding matches the inline logic in the detail-string functions.
    ''' </summary>
    Private Function GetStabDurchm(ByVal stabDurchm As Integer) As String
        Dim sDurchm As String = stabDurchm.ToString
        If sDurchm.Trim.Length = 1 Then
            sDurchm = "M0" & sDurchm
        Else
            sDurchm = "M" & sDurchm
        End If
        Return sDurchm
    End Function

#Region "Formeln Validation"
    ''' <summary>
    ''' Maps a material and surface finish to a rennerix rod-material value. The finish only selects
    ''' between the variants of the matched material.
    ''' </summary>
    Private Overloads Function GetStabMat(ByVal mat As enMaterial, ByVal matAuf As enMaterialAusfuehrung) As rennerix.cRenneRix.enStabMaterial
        ' For Stahl, only feuerverzinkt maps to VZ; every other finish, including the polished
        ' ones, maps to WB.
        If mat = enMaterial.Stahl Then
            If matAuf = enMaterialAusfuehrung.feuerverzinkt Then
                Return rennerix.cRenneRix.enStabMaterial.VZ
            Else
                Return rennerix.cRenneRix.enStabMaterial.WB
            End If
        End If
        ' For Duplexstahl, satinpoliert and handpoliert each have their own value; any other
        ' finish falls back to DUPLEX91.
        If mat = enMaterial.Duplexstahl Then
            If matAuf = enMaterialAusfuehrung.satinpoliert Then
                Return rennerix.cRenneRix.enStabMaterial.DUPLEX75
            ElseIf matAuf = enMaterialAusfuehrung.handpoliert Then
                Return rennerix.cRenneRix.enStabMaterial.DUPLEX78
            Else
                Return rennerix.cRenneRix.enStabMaterial.DUPLEX91
            End If
        End If
        ' For Edelstahl, handpoliert selects V4A_ELOX and every other finish selects V4A_RA.
        If mat = enMaterial.Edelstahl Then
            If matAuf = enMaterialAusfuehrung.handpoliert Then
                Return rennerix.cRenneRix.enStabMaterial.V4A_ELOX
            Else
                Return rennerix.cRenneRix.enStabMaterial.V4A_RA
            End If
        End If
        ' This is the result for any material other than the three handled above, whatever the
        ' finish.
        Return rennerix.cRenneRix.enStabMaterial.WB
    End Function

#End Region

End Class
