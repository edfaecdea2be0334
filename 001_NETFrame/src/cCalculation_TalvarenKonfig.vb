' Turns the entered geometry of a single-bar system or a cross bracing into system bar lengths and
' bolt/sleeve segment lengths, then derives net bar lengths and a list of errors and notices for
' the single-bar case. GetStabSysLaengen_MS and GetStabSysLaengen_KV each call ResetStabSysLaengen
' first and then fill the shared arrays arrMS_StabSysLaengen and arrMS_BolzMuffLaengen. The KV
' path also sets KV_Diagonale, the two Kreisscheibe values from the DetanMasstab table and the
' four angles in arrKV_Winkel. CheckForErrors_MS reads the shared arrays, so its figures match the
' current single-bar configuration only after GetStabSysLaengen_MS has run for it. It rebuilds
' liFehlerMeldungen and writes arrMS_NettoStablaengen, where -1 marks slots no branch reached.
' Option Strict Off lets Double results of Math calls and untyped DataSet cells be stored in
' Single fields without explicit conversions.
Option Strict Off
Option Explicit On

Imports SellaVia
Imports rennerix
Imports rennerix.cRenneRix

Partial Public Class cCalculation_DetanKonfig
    Inherits CalculationBasis

    Public dsTalvarenSystem As DataSet




    ''' <summary>
    ''' Validates the single-bar system and computes net bar lengths. Zero lengths are added through
    ''' the one-argument cCalculationError constructor; systems over 12000 and net lengths under 900
    ''' or 1000 are added as calcNotice. The method branches first on MuffenAnzahl (zero or not) and
    ''' then on Kreisscheibe, Kreuzmuffe or neither. Each branch subtracts the deduction from
    ''' GetAbzugsmass and, when there is no fork, adds back half of it.
    ''' </summary>
    Private Sub CheckForErrors_MS(ByVal dataElement As cDataElement)

        Dim datTalvarenConfig As cDetanConfig
        ' The checks read this element's configuration, but the length arrays used further down
        ' were filled from PositionData.DetanConfig, so the results only agree when both refer to
        ' the same system.
        datTalvarenConfig = dataElement.DetanConfig

        'Zunächst die Stäbe "leeren"/löschen:
        liFehlerMeldungen.Clear()

        'Fehlerabfrage: Ist Systemlänge größer null?
        If datTalvarenConfig.Einzelstabsystem.SysLaenge = 0 Then
            ' Entries created without an explicit type; the notices further down pass calcNotice
            ' explicitly.
            liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_MS_SysLaengeNull))
        End If

        'Fehlerabfrage: Sind die Teillängen größer null?
        Dim ii As Integer
        ' Stops at the first zero partial length, so at most one such entry is added however many
        ' parts are zero; with TeillaengenAnzahl 0 the loop body never runs.
        For ii = 0 To datTalvarenConfig.Einzelstabsystem.TeillaengenAnzahl - 1
            If datTalvarenConfig.Einzelstabsystem.arrTeillaengen(ii) = 0 Then
                liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_MS_TeillaengeNull))
                Exit For
            End If
        Next

        'System ist höher als 12 m!
        If datTalvarenConfig.Einzelstabsystem.SysLaenge > 12000 Then
            ' Strictly greater than 12000, so exactly 12000 gives no notice. This is only a
            ' calcNotice and does not stop the net length calculation below.
            liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_DurchbiegungBeiSysL12m, cCalculationError.enErrorType.calcNotice))
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        'Ermittlung der Netto-Stablängen:
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        'Zunächst die Parameter für die Op.ermittl. der Netto-Stablängen ermitteln!
        Dim strDurchm As String
        Dim enStabMat As rennerix.cRenneRix.enStabMaterial
        Dim enStabStat As rennerix.cRenneRix.enStabStatus

        ' Diameter (as string), material and the bar status below are the three keys every
        ' GetAbzugsmass call in this method uses.
        strDurchm = GetStabDurchm(datTalvarenConfig.Einzelstabsystem.StabDurchmesser)
        enStabMat = GetStabMat(datTalvarenConfig.Einzelstabsystem.Material, datTalvarenConfig.Einzelstabsystem.MatAusfuehrung)
        ' Starting status for the deduction. Branches with sleeves overwrite it before each use,
        ' and a value set in one loop pass stays set for the next, so every pass assigns it again
        ' before calling GetAbzugsmass.
        enStabStat = enStabStatus.alleStaebeGekuerzt

        Dim longSysLaenge As Single

        ' Maps a segment index to the bar letter shown in the messages. Labels exist only for
        ' indices 0 to 3.
        Dim htAbsatz As New Hashtable()
        htAbsatz.Add("0", "a")
        htAbsatz.Add("1", "b")
        htAbsatz.Add("2", "c")
        htAbsatz.Add("3", "d")

        Dim ll As Integer

        'Alle Einträge 
        For ll = 0 To arrMS_NettoStablaengen.GetLength(0) - 1
            ' Every slot starts at -1 so that slots no branch writes are recognisable. Slots
            ' copied from a working array whose input was not positive get 0 instead, because
            ' Single arrays start at 0.
            arrMS_NettoStablaengen(ll) = -1
        Next

        'Parameter/Abzugsmaße sind: --> enStabMat / enStabStat / strDurchm

        If datTalvarenConfig.Einzelstabsystem.MuffenAnzahl = 0 Then

            ' Without sleeves, a Kreisscheibe system has two bars a and b, taken from
            ' arrMS_StabSysLaengen(0) and (1), which GetStabSysLaengen_MS filled from the first
            ' two partial lengths.
            If datTalvarenConfig.Einzelstabsystem.MitKreisscheibe Then
                '''Einzelstabsystem ist mit Kreisscheiben-Konfig.!
                'Stab (a) ist am kürzesten: 
                Dim longSysLgInAminusKSVerschubBeiGabel As Single
                ' Net length is the system length minus the full deduction for the current status,
                ' e.g. 2000 with a deduction of 60 gives 1940.
                longSysLgInAminusKSVerschubBeiGabel = arrMS_StabSysLaengen(0) - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)

                If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                    ' Without a fork half the deduction is added back, so the example becomes 1940
                    ' + 30 = 1970, i.e. only half is lost in total.
                    longSysLgInAminusKSVerschubBeiGabel += _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm) / 2
                End If

                longSysLaenge = longSysLgInAminusKSVerschubBeiGabel
                ' Steel below 900 gets the 90 cm notice; any other case below 1000 gets the 100 cm
                ' notice. So steel at 950 gets the 100 cm one, steel at 850 only the 90 cm one,
                ' and non-steel at 850 the 100 cm one. At most one notice per bar.
                If longSysLaenge < 900 And datTalvarenConfig.Einzelstabsystem.Material = enMaterial.Stahl Then
                    Dim strWarnung As String
                    strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (a) = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner90cm
                    liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                ElseIf longSysLaenge < 1000 Then
                    Dim strWarnung As String
                    strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (a) = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner100cm
                    liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                End If
                ' The net length is stored whether or not a notice was added.
                arrMS_NettoStablaengen(0) = longSysLgInAminusKSVerschubBeiGabel

                Dim longSysLgInBminusKSVerschubBeiGabel As Single

                ' Same calculation as for bar a, using the second system length.
                longSysLgInBminusKSVerschubBeiGabel = arrMS_StabSysLaengen(1) - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)

                If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                    longSysLgInBminusKSVerschubBeiGabel += _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm) / 2
                End If

                longSysLaenge = longSysLgInBminusKSVerschubBeiGabel
                If longSysLaenge < 900 And datTalvarenConfig.Einzelstabsystem.Material = enMaterial.Stahl Then
                    Dim strWarnung As String
                    strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (b) = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner90cm
                    liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                ElseIf longSysLaenge < 1000 Then
                    Dim strWarnung As String
                    strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (b) = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner100cm
                    liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                End If

                arrMS_NettoStablaengen(1) = longSysLgInBminusKSVerschubBeiGabel
            ElseIf datTalvarenConfig.Einzelstabsystem.MitKreuzmuffe Then
                '''Einzelstabsystem ist mit Kreuzmuffe!
                'Bei Stab (a) & (b) müssen evtl. Muffen-Defekte berücksichtigt werden!

                Dim longBolzLgIn As Single = 0
                ' Sized to the number of partial lengths, but only indices 0 and 1 are filled
                ' below; the rest stay 0 and are skipped by the notices yet still copied as 0.
                Dim longBolzLgInWerteArr(datTalvarenConfig.Einzelstabsystem.arrTeillaengen.GetLength(0) - 1) As Single

                longSysLaenge = -1

                'Muffendefekte berücksichtigen:
                For ii = 0 To 1
                    ' Segment lengths come from GetStabSysLaengen_MS, which here sets them to the
                    ' first two partial lengths rounded up; zero or negative entries are left at
                    ' 0.
                    longBolzLgIn = arrMS_BolzMuffLaengen(ii)

                    If longBolzLgIn > 0 Then
                        longSysLaenge = longBolzLgIn

                        ' With a cross sleeve and no further sleeves, the deduction is taken with
                        ' status zweiStaebeGekuerzt. If there is no fork, half of the
                        ' alleStaebeGekuerzt deduction is then added, e.g. 1500 - 40 + 30 / 2 =
                        ' 1475 for deductions of 40 and 30.
                        enStabStat = enStabStatus.zweiStaebeGekuerzt

                        longBolzLgInWerteArr(ii) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                        If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                            enStabStat = enStabStatus.alleStaebeGekuerzt
                            longBolzLgInWerteArr(ii) += _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm) / 2
                        End If
                    End If
                Next

                longSysLaenge = -1
                ' Runs over the whole working array; each slot gets a notice only if its value is
                ' positive, but every slot is copied into the net lengths.
                For ll = 0 To longBolzLgInWerteArr.GetLength(0) - 1
                    If longBolzLgInWerteArr(ll) > 0 Then
                        longSysLaenge = longBolzLgInWerteArr(ll)
                        If longSysLaenge < 900 And datTalvarenConfig.Einzelstabsystem.Material = enMaterial.Stahl Then
                            Dim strWarnung As String
                            strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (" & htAbsatz.Item(ll.ToString()).ToString() & ") = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner90cm
                            liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                        ElseIf longSysLaenge < 1000 Then
                            Dim strWarnung As String
                            strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (" & htAbsatz.Item(ll.ToString()).ToString() & ") = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner100cm
                            liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                        End If
                    End If
                    arrMS_NettoStablaengen(ll) = longBolzLgInWerteArr(ll)
                Next
            Else
                Dim longSysLgBeiGabel As Single
                ' For a plain bar the deduction is applied only when forks are on both ends; any
                ' other fork setting uses the system length unchanged as the net length.
                If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Beide Then
                    longSysLgBeiGabel = arrMS_StabSysLaengen(0) - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                Else
                    ' arrMS_StabSysLaengen(0) is SysLaenge here, as set by GetStabSysLaengen_MS
                    ' for a system without sleeves.
                    longSysLgBeiGabel = arrMS_StabSysLaengen(0)
                End If
                longSysLaenge = longSysLgBeiGabel

                If longSysLaenge < 900 And datTalvarenConfig.Einzelstabsystem.Material = enMaterial.Stahl Then
                    Dim strWarnung As String
                    strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner90cm
                    liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                ElseIf longSysLaenge < 1000 Then
                    Dim strWarnung As String
                    strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner100cm
                    liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                End If
                ' Only the single bar's slot is written; slots 1 and up keep -1.
                arrMS_NettoStablaengen(0) = longSysLgBeiGabel
            End If

        Else
            'Unterscheidung MitKreisScheibe // MitKreuzMuffe

            If datTalvarenConfig.Einzelstabsystem.MitKreisscheibe Then
                'Im Prinzip ist hier alles komplizierter. Bei KS-Konfig müssen nicht nur die Bolzen- bzw.
                'Muffenlängen (also die Abstände zw. den einzelnen Stäben/Einzelklemmen), sondern
                'auch noch die eigentlichen Einzelstablängen ermittlt werden.
                'Bei Kreisscheiben gibt es 1 Stabende, an dem verschraubt wird (Kolbenverschiebung)
                'und 1 Stabende, das fest gekonnert wird (wie bei Gelenk, daher keine Verschiebung).

                'Bei Gelenk aber gibt es 2 Stabenden, die fest gekonnert sind! 
                'Bei Kreissch.-Konfig gibt es wir gesagt radial verschraubte Enden (also Kolbenverschiebung)

                Dim longBolzLgIn As Single = 0
                ' With sleeves and Kreisscheibe, each partial length is a segment between clamps;
                ' one working slot per partial length.
                Dim longBolzLgInWerteArr(datTalvarenConfig.Einzelstabsystem.arrTeillaengen.GetLength(0) - 1) As Single

                longSysLaenge = -1
                'Muffendefekte berücksichtigen:
                For ii = 0 To datTalvarenConfig.Einzelstabsystem.arrTeillaengen.GetLength(0) - 1
                    ' Index ii must also exist in arrMS_BolzMuffLaengen; GetStabSysLaengen_MS
                    ' fills its first four slots in this case.
                    longBolzLgIn = arrMS_BolzMuffLaengen(ii)

                    If longBolzLgIn > 0 Then
                        longSysLaenge = longBolzLgIn

                        ' The first and the last segment are each deducted as einStabGekuerzt,
                        ' plus half the alleStaebeGekuerzt deduction added back when there is no
                        ' fork. Inner segments get only the einStabGekuerzt deduction.
                        If ii = 0 Then
                            enStabStat = enStabStatus.einStabGekuerzt
                            longBolzLgInWerteArr(ii) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                            If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                                enStabStat = enStabStatus.alleStaebeGekuerzt
                                longBolzLgInWerteArr(ii) += _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm) / 2
                            End If
                        ElseIf ii = datTalvarenConfig.Einzelstabsystem.arrTeillaengen.GetLength(0) - 1 Then
                            enStabStat = enStabStatus.einStabGekuerzt
                            longBolzLgInWerteArr(ii) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                            If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                                enStabStat = enStabStatus.alleStaebeGekuerzt
                                longBolzLgInWerteArr(ii) += _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm) / 2
                            End If
                        Else
                            enStabStat = enStabStatus.einStabGekuerzt
                            longBolzLgInWerteArr(ii) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                        End If
                    End If
                Next

                ' longSysLaenge is reset before the notice pass, so values assigned in the loop
                ' above are not reused.
                longSysLaenge = -1
                For ll = 0 To longBolzLgInWerteArr.GetLength(0) - 1
                    If longBolzLgInWerteArr(ll) > 0 Then
                        longSysLaenge = longBolzLgInWerteArr(ll)
                        If longSysLaenge < 900 And datTalvarenConfig.Einzelstabsystem.Material = enMaterial.Stahl Then
                            Dim strWarnung As String
                            strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (" & htAbsatz.Item(ll.ToString()).ToString() & ") = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner90cm
                            liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                        ElseIf longSysLaenge < 1000 Then
                            Dim strWarnung As String
                            strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (" & htAbsatz.Item(ll.ToString()).ToString() & ") = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner100cm
                            liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                        End If
                    End If
                    arrMS_NettoStablaengen(ll) = longBolzLgInWerteArr(ll)
                Next

            ElseIf datTalvarenConfig.Einzelstabsystem.MitKreuzmuffe Then

                'Ermitteln, ob und welcher der 4 Bolzen/Muffen defekt ist.
                Dim longBolzLgIn As Single = 0
                ' Cross sleeve with additional sleeves: same scheme as the Kreisscheibe case,
                ' except for the status used on inner segments.
                Dim longBolzLgInWerteArr(datTalvarenConfig.Einzelstabsystem.arrTeillaengen.GetLength(0) - 1) As Single

                longSysLaenge = -1
                'Muffendefekte berücksichtigen:
                For ii = 0 To datTalvarenConfig.Einzelstabsystem.arrTeillaengen.GetLength(0) - 1
                    longBolzLgIn = arrMS_BolzMuffLaengen(ii)

                    If longBolzLgIn > 0 Then
                        longSysLaenge = longBolzLgIn

                        If ii = 0 Then
                            enStabStat = enStabStatus.einStabGekuerzt
                            longBolzLgInWerteArr(ii) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                            If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                                enStabStat = enStabStatus.alleStaebeGekuerzt
                                longBolzLgInWerteArr(ii) += _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm) / 2
                            End If
                        ElseIf ii = datTalvarenConfig.Einzelstabsystem.arrTeillaengen.GetLength(0) - 1 Then
                            enStabStat = enStabStatus.einStabGekuerzt
                            longBolzLgInWerteArr(ii) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                            If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                                enStabStat = enStabStatus.alleStaebeGekuerzt
                                longBolzLgInWerteArr(ii) += _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm) / 2
                            End If
                        Else
                            ' Inner segments on a cross sleeve are deducted with status
                            ' vierStaebeGekuerzt; the outer ones keep einStabGekuerzt.
                            enStabStat = enStabStatus.vierStaebeGekuerzt
                            longBolzLgInWerteArr(ii) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                        End If
                    End If
                Next

                longSysLaenge = -1
                For ll = 0 To longBolzLgInWerteArr.GetLength(0) - 1
                    If longBolzLgInWerteArr(ll) > 0 Then
                        longSysLaenge = longBolzLgInWerteArr(ll)
                        If longSysLaenge < 900 And datTalvarenConfig.Einzelstabsystem.Material = enMaterial.Stahl Then
                            Dim strWarnung As String
                            strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (" & htAbsatz.Item(ll.ToString()).ToString() & ") = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner90cm
                            liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                        ElseIf longSysLaenge < 1000 Then
                            Dim strWarnung As String
                            strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (" & htAbsatz.Item(ll.ToString()).ToString() & ") = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner100cm
                            liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                        End If
                    End If
                    arrMS_NettoStablaengen(ll) = longBolzLgInWerteArr(ll)
                Next
            Else
                'Mehr als 2 Muffen --> Form wie bei Kreuzmuffe; n-Muffen --> Muffe n-1
                'Ermitteln, ob und welcher der 4 Bolzen/Muffen defekt ist.
                Dim longBolzLgIn As Single = 0
                ' VB array bounds are inclusive, so n sleeves give n + 1 slots (0 to n), one per
                ' segment; 2 sleeves give 3 segments.
                Dim longBolzLgInWerteArr(datTalvarenConfig.Einzelstabsystem.MuffenAnzahl) As Single
                For ll = 0 To datTalvarenConfig.Einzelstabsystem.MuffenAnzahl
                    ' Reads segments 0 to MuffenAnzahl from the values GetStabSysLaengen_MS
                    ' rounded up from the same number of partial lengths.
                    longBolzLgIn = arrMS_BolzMuffLaengen(ll)
                    If longBolzLgIn > 0 Then
                        ' Segment 0 and segment MuffenAnzahl are the outer ones (einStabGekuerzt
                        ' plus half-back without fork); every segment in between uses
                        ' dreiStaebeGekuerzt.
                        If ll = 0 Then
                            enStabStat = enStabStatus.einStabGekuerzt
                            longBolzLgInWerteArr(ll) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                            If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                                enStabStat = enStabStatus.alleStaebeGekuerzt
                                longBolzLgInWerteArr(ll) += _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm) / 2
                            End If
                        ElseIf ll = datTalvarenConfig.Einzelstabsystem.MuffenAnzahl Then
                            enStabStat = enStabStatus.einStabGekuerzt
                            longBolzLgInWerteArr(ll) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                            If datTalvarenConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                                enStabStat = enStabStatus.alleStaebeGekuerzt
                                longBolzLgInWerteArr(ll) += _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm) / 2
                            End If
                        Else
                            enStabStat = enStabStatus.dreiStaebeGekuerzt
                            longBolzLgInWerteArr(ll) = longBolzLgIn - _DetanValidierung.GetAbzugsmass(enStabStat, enStabMat, strDurchm)
                        End If
                    End If
                Next

                ' Notice pass over all n + 1 segments; letters a to d label indices 0 to 3.
                longSysLaenge = -1
                For ll = 0 To longBolzLgInWerteArr.GetLength(0) - 1
                    If longBolzLgInWerteArr(ll) > 0 Then
                        longSysLaenge = longBolzLgInWerteArr(ll)
                        If longSysLaenge < 900 And datTalvarenConfig.Einzelstabsystem.Material = enMaterial.Stahl Then
                            Dim strWarnung As String
                            strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (" & htAbsatz.Item(ll.ToString()).ToString() & ") = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner90cm
                            liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                        ElseIf longSysLaenge < 1000 Then
                            Dim strWarnung As String
                            strWarnung = My.Resources.frmResult_cdcFehler_NettoStabLaenge & " (" & htAbsatz.Item(ll.ToString()).ToString() & ") = " & String.Format("{0:F0}", longSysLaenge) & " mm. " & My.Resources.frmResult_cdcFehler_EinzelstabKleiner100cm
                            liFehlerMeldungen.Add(New cCalculationError(strWarnung, cCalculationError.enErrorType.calcNotice))
                        End If
                    End If
                    ' Slots above MuffenAnzahl in arrMS_NettoStablaengen are never written and
                    ' keep -1.
                    arrMS_NettoStablaengen(ll) = longBolzLgInWerteArr(ll)

                Next
            End If

        End If


    End Sub

    ''' <summary>
    ''' Zeroes both shared arrays so entries a configuration does not set read as 0. Both
    ''' GetStabSysLaengen methods call this first, and the summing loops there rely on it because
    ''' they add up the whole array.
    ''' </summary>
    Private Sub ResetStabSysLaengen()

        Dim ll As Integer
        For ll = 0 To arrMS_StabSysLaengen.GetLength(0) - 1
            arrMS_StabSysLaengen(ll) = 0
        Next

        'Bolzen-Muffen-Längen:
        For ll = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
            arrMS_BolzMuffLaengen(ll) = 0
        Next
    End Sub


    ''' <summary>
    ''' Cross bracing: both diagonals have the same length, derived from height and width. The
    ''' connection type and sleeve count then decide how the diagonal is split into bar and segment
    ''' lengths. The angles between bars are also computed.
    ''' </summary>
    Private Sub GetStabSysLaengen_KV()
        'Systemlängen ermittl. -> nicht Teillängen! Das sind nur 2 unterschiedlich lange Stäbe:)
        ResetStabSysLaengen()

        'Diagonale ermitteln:
        With PositionData.DetanConfig.Kreuzverband
            ' Pythagoras, e.g. Hoehe 3000 and Breite 4000 give a diagonal of 5000.
            KV_Diagonale = Math.Sqrt((Math.Pow(.Hoehe, 2) + Math.Pow(.Breite, 2)))
        End With

        'List leeren
        liKV_StabTeilLaengen.Clear()
        ' Both lists are emptied on every run, so nothing from a previous configuration remains in
        ' them.
        liKV_NettoStabLaengen.Clear()

        With PositionData.DetanConfig.Kreuzverband
            ' Each case writes all four slots of arrMS_StabSysLaengen; segment lengths stay at
            ' their reset value of 0 when the sleeve count has no matching case.
            Select Case .KreuzVerbindung
                Case enKreuzVerbindung.Keine
                    ' Without a cross connection there are two continuous diagonals a and b; slots
                    ' 2 and 3 are unused and set to 0.
                    arrMS_StabSysLaengen(0) = KV_Diagonale
                    arrMS_StabSysLaengen(1) = KV_Diagonale
                    arrMS_StabSysLaengen(2) = 0
                    arrMS_StabSysLaengen(3) = 0

                    Dim ll As Integer
                    Select Case .MuffenAnzahl
                        Case 2
                            ' Two sleeves split the diagonal into three equal parts, each rounded
                            ' up, e.g. ceiling(5000 / 3) = 1667. The bar length is then rebuilt as
                            ' their sum, 5001, so it can exceed the diagonal by the rounding.
                            arrMS_BolzMuffLaengen(0) = Math.Ceiling(KV_Diagonale / 3)
                            arrMS_BolzMuffLaengen(1) = Math.Ceiling(KV_Diagonale / 3)
                            arrMS_BolzMuffLaengen(2) = Math.Ceiling(KV_Diagonale / 3)
                            arrMS_BolzMuffLaengen(3) = 0
                            arrMS_StabSysLaengen(0) = 0
                            For ll = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                                arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(ll)
                            Next
                            arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)
                        Case 1
                            ' One sleeve splits at one third: ceiling(1666.67) = 1667 and
                            ' ceiling(3333.33) = 3334, summing to 5001.
                            arrMS_BolzMuffLaengen(0) = Math.Ceiling(KV_Diagonale * (1 / 3))
                            arrMS_BolzMuffLaengen(1) = Math.Ceiling(KV_Diagonale * (2 / 3))
                            arrMS_BolzMuffLaengen(2) = 0
                            arrMS_BolzMuffLaengen(3) = 0
                            arrMS_StabSysLaengen(0) = 0
                            For ll = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                                arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(ll)
                            Next
                            arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)
                        ' No sleeves: segment lengths are all 0 and the bar lengths stay the plain
                        ' diagonal.
                        Case 0
                            arrMS_BolzMuffLaengen(0) = 0
                            arrMS_BolzMuffLaengen(1) = 0
                            arrMS_BolzMuffLaengen(2) = 0
                            arrMS_BolzMuffLaengen(3) = 0
                    End Select

                ' With a Kreisscheibe in the centre, each diagonal is cut into two half bars,
                ' giving four bars of equal length.
                Case enKreuzVerbindung.Kreisscheibe

                    Dim strDurchm As String

                    strDurchm = .StabDurchmesser.ToString()

                    ' Two values are read from this table, from the column named after the
                    ' diameter: rows 0 and 1, or rows 8 and 9 for Duplexstahl.
                    Dim strTabName As String = "DetanMasstab"
                    Dim intDBRow As Integer

                    intDBRow = 0

                    'Für Duplexstäbe ist eine andere Kolbenverschiebung bei der Kreisscheibenkonfiguration notwendig
                    If .Material = enMaterial.Duplexstahl Then
                        intDBRow = 8
                    End If

                    ' The cell is late-bound and converted on assignment; a missing table, row or
                    ' diameter column would raise an exception here.
                    KS_Lochkreis_fi_bei40 = dsDetanSystem.Tables(strTabName).Rows(intDBRow)(strDurchm)

                    intDBRow = 1

                    If .Material = enMaterial.Duplexstahl Then
                        intDBRow = 9
                    End If

                    KS_Aussen_fi_bei40 = dsDetanSystem.Tables(strTabName).Rows(intDBRow)(strDurchm)

                    ' Each half bar is half the diagonal minus half of the first table value, e.g.
                    ' 5000 / 2 - 200 / 2 = 2400.
                    arrMS_StabSysLaengen(0) = (KV_Diagonale / 2) - (KS_Lochkreis_fi_bei40 / 2)
                    arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)
                    arrMS_StabSysLaengen(2) = arrMS_StabSysLaengen(0)
                    arrMS_StabSysLaengen(3) = arrMS_StabSysLaengen(0)

                    Dim ll As Integer
                    Select Case .MuffenAnzahl
                        Case 1
                            ll = 1
                            ' One sleeve halves every bar, e.g. ceiling(2400 / 2) = 1200 twice,
                            ' and all four bar lengths become the sum, 2400.
                            arrMS_BolzMuffLaengen(0) = Math.Ceiling(arrMS_StabSysLaengen(0) / 2)
                            arrMS_BolzMuffLaengen(1) = Math.Ceiling(arrMS_StabSysLaengen(0) / 2)
                            arrMS_BolzMuffLaengen(2) = 0
                            arrMS_BolzMuffLaengen(3) = 0
                            arrMS_StabSysLaengen(0) = 0
                            For ll = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                                arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(ll)
                            Next
                            arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)
                            arrMS_StabSysLaengen(2) = arrMS_StabSysLaengen(0)
                            arrMS_StabSysLaengen(3) = arrMS_StabSysLaengen(0)
                        Case 0
                            ll = 0
                            ' Without sleeves each of the four bars is one segment, so every
                            ' segment length equals the half-bar length.
                            arrMS_BolzMuffLaengen(0) = arrMS_StabSysLaengen(0)
                            arrMS_BolzMuffLaengen(1) = arrMS_StabSysLaengen(0)
                            arrMS_BolzMuffLaengen(2) = arrMS_StabSysLaengen(0)
                            arrMS_BolzMuffLaengen(3) = arrMS_StabSysLaengen(0)
                    End Select

                ' A cross sleeve joins the diagonals without shortening them, so both bars start
                ' at the full diagonal.
                Case enKreuzVerbindung.Kreuzmuffe
                    arrMS_StabSysLaengen(0) = KV_Diagonale
                    arrMS_StabSysLaengen(1) = KV_Diagonale
                    arrMS_StabSysLaengen(2) = 0
                    arrMS_StabSysLaengen(3) = 0

                    Dim ll As Integer
                    Select Case .MuffenAnzahl
                        Case 1
                            ll = 1
                            ' One extra sleeve gives four quarters, e.g. ceiling(5000 / 4) = 1250
                            ' each, summing back to 5000.
                            arrMS_BolzMuffLaengen(0) = Math.Ceiling(KV_Diagonale / 4)
                            arrMS_BolzMuffLaengen(1) = Math.Ceiling(KV_Diagonale / 4)
                            arrMS_BolzMuffLaengen(2) = Math.Ceiling(KV_Diagonale / 4)
                            arrMS_BolzMuffLaengen(3) = Math.Ceiling(KV_Diagonale / 4)
                            arrMS_StabSysLaengen(0) = 0
                            For ll = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                                arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(ll)
                            Next
                            arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)
                        Case 0
                            ll = 0
                            ' Without extra sleeves the cross sleeve alone splits each diagonal in
                            ' two, e.g. 2500 + 2500.
                            arrMS_BolzMuffLaengen(0) = Math.Ceiling(KV_Diagonale / 2)
                            arrMS_BolzMuffLaengen(1) = Math.Ceiling(KV_Diagonale / 2)
                            arrMS_BolzMuffLaengen(2) = 0
                            arrMS_BolzMuffLaengen(3) = 0
                            arrMS_StabSysLaengen(0) = 0
                            For ll = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                                arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(ll)
                            Next
                            arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)
                    End Select
            End Select

            '''''''''''''''''''''''''''''''''''''
            'Winkel eintragen:
            '''''''''''''''''''''''''''''''''''''

            Dim sngWinkel As Single

            ' Angle of the diagonal to the horizontal, converted from radians to degrees, e.g.
            ' atan(3000 / 4000) = 36.87.
            sngWinkel = (Math.Atan(.Hoehe / .Breite)) * (180 / Math.PI)
            ' Angle between the diagonals is twice that, 73.74, and its supplement is 106.26.
            arrKV_Winkel(0) = sngWinkel * 2
            arrKV_Winkel(1) = 180 - arrKV_Winkel(0)
            arrKV_Winkel(2) = sngWinkel
            ' The last angle completes the right angle with the diagonal's angle, e.g. 90 - 36.87
            ' = 53.13.
            arrKV_Winkel(3) = 90 - arrKV_Winkel(2)

        End With

    End Sub

    ''' <summary>
    ''' Single-bar system: fills system and segment lengths from the entered partial lengths, each
    ''' rounded up to a whole number.
    ''' </summary>
    Private Sub GetStabSysLaengen_MS()
        'Systemlängen ermitteln
        ResetStabSysLaengen()

        With PositionData.DetanConfig.Einzelstabsystem
            ' Kreisscheibe takes precedence over Kreuzmuffe if both flags are set, matching the
            ' branch order in CheckForErrors_MS.
            If .MitKreisscheibe Then
                If .MuffenAnzahl = 0 Then
                    ' Without sleeves, bars a and b are the first two partial lengths, and each is
                    ' also its own segment, which CheckForErrors_MS reads.
                    arrMS_StabSysLaengen(0) = Math.Ceiling(.arrTeillaengen(0))
                    arrMS_StabSysLaengen(1) = Math.Ceiling(.arrTeillaengen(1))
                    arrMS_BolzMuffLaengen(0) = Math.Ceiling(.arrTeillaengen(0))
                    arrMS_BolzMuffLaengen(1) = Math.Ceiling(.arrTeillaengen(1))
                Else
                    Dim ll As Integer
                    ' With sleeves four partial lengths are read; bar a is the sum of the first
                    ' two and bar b the sum of the last two. E.g. 1200.4, 1300, 900, 1000 become
                    ' 1201, 1300, 900, 1000, giving a = 2501 and b = 1900.
                    For ll = 0 To 3
                        arrMS_BolzMuffLaengen(ll) = Math.Ceiling(.arrTeillaengen(ll))
                    Next
                    arrMS_StabSysLaengen(0) = arrMS_BolzMuffLaengen(0) + arrMS_BolzMuffLaengen(1)
                    arrMS_StabSysLaengen(1) = arrMS_BolzMuffLaengen(2) + arrMS_BolzMuffLaengen(3)
                End If
            ElseIf .MitKreuzmuffe Then
                If .MuffenAnzahl = 0 Then
                    ' Without sleeves the bar length is the total system length, and the two
                    ' partial lengths give the two segments on either side of the cross sleeve.
                    arrMS_StabSysLaengen(0) = .SysLaenge
                    arrMS_BolzMuffLaengen(0) = Math.Ceiling(.arrTeillaengen(0))
                    arrMS_BolzMuffLaengen(1) = Math.Ceiling(.arrTeillaengen(1))
                Else
                    Dim ll As Integer
                    For ll = 0 To 3
                        ' With sleeves the four rounded partial lengths are summed into a single
                        ' bar length.
                        arrMS_BolzMuffLaengen(ll) = Math.Ceiling(.arrTeillaengen(ll))
                    Next
                    arrMS_StabSysLaengen(0) = 0
                    For ll = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                        arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(ll)
                    Next
                End If
            Else
                If .MuffenAnzahl = 0 Then
                    ' Plain bar without sleeves: one bar of the full system length and no
                    ' segments.
                    arrMS_StabSysLaengen(0) = .SysLaenge
                Else
                    Dim ll As Integer
                    ' n sleeves give n + 1 segments read from partial lengths 0 to n, e.g. 2
                    ' sleeves read indices 0, 1 and 2.
                    For ll = 0 To .MuffenAnzahl
                        arrMS_BolzMuffLaengen(ll) = Math.Ceiling(.arrTeillaengen(ll))
                    Next
                    arrMS_StabSysLaengen(0) = 0
                    ' Sums the whole array; slots above MuffenAnzahl are still 0 from the reset
                    ' and add nothing.
                    For ll = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                        arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(ll)
                    Next
                End If
            End If
        End With
    End Sub

End Class
