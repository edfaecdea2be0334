Partial Public Class cCalculation_DetanKonfig
    Inherits SellaVia.CalculationBasis

    ' Wird zur Berechnung benötigt, die Beschreibung befindet sich in der Stabsystemliste

    ''' <summary>
    ''' Artikelnummern, Berechnung + Mapping der Teile in Detan Movex Config
    ''' </summary>
    ''' <remarks>
    ''' Darf erst nach der Stab (-aufteilung) und Muffenberechnung ausgeführt werden
    ''' </remarks>
    Private Sub GetArtikelNummer_MuffenStab()
        Dim isStandardstab As Boolean = False

        ' Everything filled here is cleared first, so a repeated call rebuilds the lists instead
        ' of adding to them.
        arlArtikelNummer.Clear() ' Alle bisherigen Einträge löschen
        liMS_StabTeilLaengen.Clear() ' Alle bisherigen Einträge löschen
        liMS_NettoStabLaengen.Clear() ' Alle bisherigen Einträge löschen

        ' Alle bisherigen Einträge löschen
        PositionData.DetanConfig.MovexConfig.Clear()
        Dim liSets = PositionData.DetanConfig.MovexConfig ' Alias
        With PositionData.DetanConfig.Einzelstabsystem

            If .MitKreisscheibe Then

                ' Seitenkonfiguration Unten/Oben
                Dim blnSeiten(1) As Boolean
                ' A rod with a Kreisscheibe always counts as a standard rod on both sides.
                blnSeiten(0) = True
                blnSeiten(1) = True

                arlArtikelNummer.Add(GetArtBez_MS(blnSeiten(0))) ' Standard/Sonderstab
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_MS(PositionData, 0) & "*"
                arlArtikelNummer.Add(GetArtBez_MS(blnSeiten(1)))
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_MS(PositionData, 1) & "*"

                ' ... aber, wenn beide Items gleich sind, dann den Eintrag 2x zusammenzählen
                Dim blnBeideStaebeGleich As Boolean = False
                ' If both sides have equal detail strings, they go into one ERP set with twice the
                ' quantity. Both article entries stay in the article list, so the article list and
                ' the set list differ in count here.
                If GetDetailString_MS(PositionData, 0).Equals(GetDetailString_MS(PositionData, 1)) Then blnBeideStaebeGleich = True

                If blnBeideStaebeGleich Then

                    liSets.Add(GetMovexConfig_MS_Stab(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1), 0))
                    ' The quantity is inserted at index 1, right after the first entry of the set.
                    ' Every set returned must therefore already hold at least one entry.
                    liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 2))

                Else

                    liSets.Add(GetMovexConfig_MS_Stab(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 2), 0))
                    liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))
                    liSets.Add(GetMovexConfig_MS_Stab(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1), 1))
                    liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

                End If

                Dim stab As String = .StabDurchmesser.ToString()
                Dim tabelle As String = "DetanMasstab"
                Dim zeile As Integer = 0
                If .Material = enMaterial.Duplexstahl Then zeile = 8
                ' For every material except duplex, rows 0 and 1 are read; for duplex, rows 8 and
                ' 9. The column is looked up by the rod diameter as text, so every diameter
                ' offered needs a column in this table.
                KS_Lochkreis_fi_bei40 = dsDetanSystem.Tables(tabelle).Rows(zeile).Item(stab)
                zeile = 1
                If .Material = enMaterial.Duplexstahl Then zeile = 9
                KS_Aussen_fi_bei40 = dsDetanSystem.Tables(tabelle).Rows(zeile).Item(stab)

                ' Der Kreisscheiben-Artikel existiert nur in einer Material-Version
                If .Material = enMaterial.Stahl Then
                    If .StabDurchmesser < 52 Then
                        arlArtikelNummer.Add("0815.020")
                    Else
                        arlArtikelNummer.Add("0815.029-00001")
                    End If
                ElseIf .Material = enMaterial.Duplexstahl Then
                    arlArtikelNummer.Add("0815.030")
                ElseIf .Material = enMaterial.Edelstahl Then
                    arlArtikelNummer.Add("0815.010")
                End If
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KS(PositionData) & "*"

                liSets.Add(GetMovexConfig_MS_Kreisscheibe(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1)))
                liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

            ElseIf .MitKreuzmuffe Then

                ' Bei Kreuzmuffe, standardisierte Seitenkonfig Unten/Oben
                If .GabelKonfig = enGabelConfig.Beide Then
                    ' Only a fork on both ends makes a standard rod. Any other fork configuration
                    ' gives a special rod.
                    isStandardstab = True
                Else
                    isStandardstab = False
                End If

                arlArtikelNummer.Add(GetArtBez_MS(isStandardstab))
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_MS(PositionData, 0) & "*"

                liSets.Add(GetMovexConfig_MS_Stab(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1), 0))
                liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

            Else

                ' Ansonsten (es gibt immer einen Stab), nach Gabelkonfig
                If .GabelKonfig = enGabelConfig.Beide Then
                    isStandardstab = True
                Else
                    isStandardstab = False
                End If

                arlArtikelNummer.Add(GetArtBez_MS(isStandardstab))

                ' Prüfen, ob gewinde
                Dim strSTB As String = ""
                ' Thread data is added only when the rod has no forks. Otherwise the article text
                ' carries the detail string alone.
                If .GabelKonfig = enGabelConfig.Keine Then

                    ' Side 1 opens the bracket and side 2 closes it. When the mode flag is off,
                    ' the standard resource text follows the length. A side without thread is
                    ' written as 0 mm.
                    If .GewindelaengeModus_1 Then

                        If .Gewindetyp_1 = enGewindetyp.linksgewinde Then
                            strSTB &= " (LH = " & .Gewindelaenge_1.ToString & " mm"
                        ElseIf .Gewindetyp_1 = enGewindetyp.rechtsgewinde Then
                            strSTB &= " (RH = " & .Gewindelaenge_1.ToString & " mm"
                        ElseIf .Gewindetyp_1 = enGewindetyp.ohne Then
                            strSTB &= " (LH = 0 mm"
                        End If

                    Else

                        If .Gewindetyp_1 = enGewindetyp.linksgewinde Then
                            strSTB &= " (LH = " & .Gewindelaenge_1.ToString & " mm " & My.Resources.frmResult_standard
                        ElseIf .Gewindetyp_1 = enGewindetyp.rechtsgewinde Then
                            strSTB &= " (RH = " & .Gewindelaenge_1.ToString & " mm " & My.Resources.frmResult_standard
                        ElseIf .Gewindetyp_1 = enGewindetyp.ohne Then
                            strSTB &= " (LH = 0 mm"
                        End If

                    End If

                    If .GewindelaengeModus_2 Then

                        If .Gewindetyp_2 = enGewindetyp.linksgewinde Then
                            strSTB &= " / LH = " & .Gewindelaenge_2.ToString & " mm)"
                        ElseIf .Gewindetyp_2 = enGewindetyp.rechtsgewinde Then
                            strSTB &= " / RH = " & .Gewindelaenge_2.ToString & " mm)"
                        ElseIf .Gewindetyp_2 = enGewindetyp.ohne Then
                            strSTB &= " / RH = 0 mm)"
                        End If

                    Else

                        If .Gewindetyp_2 = enGewindetyp.linksgewinde Then
                            strSTB &= " / LH = " & .Gewindelaenge_2.ToString & " mm " & My.Resources.frmResult_standard & ")"
                        ElseIf .Gewindetyp_2 = enGewindetyp.rechtsgewinde Then
                            strSTB &= " / RH = " & .Gewindelaenge_2.ToString & " mm " & My.Resources.frmResult_standard & ")"
                        ElseIf .Gewindetyp_2 = enGewindetyp.ohne Then
                            strSTB &= " / RH = 0 mm)"
                        End If
                    End If

                End If

                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_MS(PositionData, 0) & "*" & strSTB


                liSets.Add(GetMovexConfig_MS_Stab(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1), 0))
                liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

            End If

        End With
    End Sub

    ''' <summary>
    ''' Returns the base rod article from material, diameter and the standard flag.
    ''' </summary>
    Private Function GetArtBez_MS(isStandardstab As Boolean) As String
        Dim strArtikel As String
        With PositionData.DetanConfig.Einzelstabsystem
            If .Material = enMaterial.Stahl Then

                ' From 76 mm on, steel always takes one article, whether the rod is standard or
                ' special. Duplex and stainless steel share their articles.
                If .StabDurchmesser >= 76 Then
                    strArtikel = "0802.510"
                Else
                    If isStandardstab Then
                        strArtikel = "0802.500"
                    Else
                        strArtikel = "0805.590"
                    End If
                End If

            Else

                If isStandardstab Then
                    strArtikel = "0800.800"
                Else
                    strArtikel = "0805.890"
                End If
            End If
        End With
        Return strArtikel
    End Function

    ''' <summary>
    ''' Artikelnummern, Berechnung + Mapping der Teile in Detan Movex Config
    ''' </summary>
    ''' <remarks>
    ''' Darf erst nach der Stab (-aufteilung) und Muffenberechnung ausgeführt werden
    ''' </remarks>
    Private Sub GetArtikelNummer_Kreuzverband_bcp()
        ' Needs KV_Diagonale and both length arrays, with at least four elements each, set up
        ' before the call. Height and width of the field feed the angles at the end.
        Dim strArtikel As String = ""
        arlArtikelNummer.Clear() ' Alle bisherigen Einträge löschen
        liKV_StabTeilLaengen.Clear() ' Alle bisherigen Einträge löschen
        liKV_NettoStabLaengen.Clear() ' Alle bisherigen Einträge löschen

        ' Alle bisherigen Einträge löschen
        PositionData.DetanConfig.MovexConfig.Clear()
        Dim liSets = PositionData.DetanConfig.MovexConfig ' Alias
        With PositionData.DetanConfig.Kreuzverband

            ' Grundmaterial Stab ermitteln
            If .Material = enMaterial.Stahl Then
                If .StabDurchmesser >= 76 Then
                    strArtikel = "0802.510"
                Else
                    strArtikel = "0802.500"
                End If
            Else
                strArtikel = "0800.800"
            End If

            ' Einstufiges oder zweistufiges Kreuz
            If .KreuzVerbindung = enKreuzVerbindung.Keine Then

                arrMS_StabSysLaengen(0) = KV_Diagonale
                arrMS_StabSysLaengen(1) = KV_Diagonale
                arrMS_StabSysLaengen(2) = 0
                arrMS_StabSysLaengen(3) = 0

                ' A Muffen count not handled here leaves the Bolz/Muffen lengths from the previous
                ' run unchanged. The system lengths then keep the diagonal.
                Select Case .MuffenAnzahl
                    Case 2
                        ' Beide Seiten nebeneinander
                        arrMS_BolzMuffLaengen(0) = Math.Ceiling(KV_Diagonale / 3)
                        arrMS_BolzMuffLaengen(1) = Math.Ceiling(KV_Diagonale / 3)
                        arrMS_BolzMuffLaengen(2) = Math.Ceiling(KV_Diagonale / 3)
                        arrMS_BolzMuffLaengen(3) = 0

                        ' Spalte Bolzgröße aufzusummieren
                        arrMS_StabSysLaengen(0) = 0
                        ' The sum runs over every element of the array, so all four entries must
                        ' be written before it; a value left over from an earlier run would enter
                        ' the length.
                        For i As Integer = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                            arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(i)
                        Next
                        arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)

                    Case 1
                        ' An einer Seite (KV_Diagonale / 3) * 2
                        arrMS_BolzMuffLaengen(0) = Math.Ceiling(KV_Diagonale * (1 / 3))
                        arrMS_BolzMuffLaengen(1) = Math.Ceiling(KV_Diagonale * (2 / 3))
                        arrMS_BolzMuffLaengen(2) = 0
                        arrMS_BolzMuffLaengen(3) = 0

                        ' Spalte Bolzgröße aufzusummieren
                        arrMS_StabSysLaengen(0) = 0
                        For i As Integer = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                            arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(i)
                        Next
                        arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)

                    Case 0
                        arrMS_BolzMuffLaengen(0) = 0
                        arrMS_BolzMuffLaengen(1) = 0
                        arrMS_BolzMuffLaengen(2) = 0
                        arrMS_BolzMuffLaengen(3) = 0

                End Select

                ' Wichtig, st1 oben und unten - würde metrik.xls machen
                arlArtikelNummer.Add(strArtikel)
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"
                arlArtikelNummer.Add(strArtikel)
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"

                liSets.Add(GetMovexConfig_KV_Stab(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1), 0))
                liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 2))
            ElseIf .KreuzVerbindung = enKreuzVerbindung.Kreisscheibe Then

                ' Stücklistenposition (Laschen)
                Dim strStabDurchmesser As String = .StabDurchmesser.ToString()
                Dim strTabelle As String = "DetanMasstab"
                Dim intZeile As Integer = 0
                If (.Material = enMaterial.Duplexstahl) Then intZeile = 8
                KS_Lochkreis_fi_bei40 = dsDetanSystem.Tables(strTabelle).Rows(intZeile).Item(strStabDurchmesser)
                intZeile = 1
                If (.Material = enMaterial.Duplexstahl) Then intZeile = 9
                KS_Aussen_fi_bei40 = dsDetanSystem.Tables(strTabelle).Rows(intZeile).Item(strStabDurchmesser)

                ' Gesamten Stabsystemlängen definieren = virtuelle Diagonale(n) + KV_Block_Kreisscheibe (KV_Block_Kreisscheibe als ein "Wagenhheber" der das Kreuz aufspreizt)
                ' Position erstmal bei allen Stäben der Virtuellen Diagnale
                arrMS_StabSysLaengen(0) = (KV_Diagonale / 2) - (KS_Lochkreis_fi_bei40 / 2)
                arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)
                arrMS_StabSysLaengen(2) = arrMS_StabSysLaengen(0)
                arrMS_StabSysLaengen(3) = arrMS_StabSysLaengen(0)


                Select Case .MuffenAnzahl
                    Case 1
                        Select Case 1
                            Case 1
                                ' An einer Seite

                                ' Bolz und Muffe ist gleich nach aussen gerichtet für ein "Ausklappen" des Kreuzes für die Montage (Kreisscheibe Kreuz)
                                ' Der Rest von KV_Diagonale / 2 was dann noch fehlt ist der Lochkreis / 2 denn der Hebel über den die KV geht
                                arrMS_BolzMuffLaengen(0) = Math.Ceiling(arrMS_StabSysLaengen(0) / 2)
                                arrMS_BolzMuffLaengen(1) = Math.Ceiling(arrMS_StabSysLaengen(0) / 2)
                                arrMS_BolzMuffLaengen(2) = 0
                                arrMS_BolzMuffLaengen(3) = 0

                                ' Spalte Bolzgröße aufzusummieren
                                arrMS_StabSysLaengen(0) = 0
                                For i As Integer = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                                    arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(i)
                                Next
                                ' alle anderen gleich lang (notwendig für den Fall der Fälle, dass mehr als ein Bolz eingesetzt wird)
                                ' da, unten wird der Stab zu sehr kurz, da er nicht vom doppelten Bolz Rest abgezogen wird...
                                arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)
                                arrMS_StabSysLaengen(2) = arrMS_StabSysLaengen(0)
                                arrMS_StabSysLaengen(3) = arrMS_StabSysLaengen(0)

                        End Select

                    Case 0
                        Select Case 0
                            Case 0
                                ' Keine Bolz im Kreuz, keine Muffe (endlos)
                                arrMS_BolzMuffLaengen(0) = 0
                                arrMS_BolzMuffLaengen(1) = 0
                                arrMS_BolzMuffLaengen(2) = 0
                                arrMS_BolzMuffLaengen(3) = 0


                        End Select

                End Select

                ' Wichtig, st1 oben und unten - würde metrik.xls machen
                arlArtikelNummer.Add(strArtikel)
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"
                arlArtikelNummer.Add(strArtikel)
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"
                arlArtikelNummer.Add(strArtikel)
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"
                arlArtikelNummer.Add(strArtikel)
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"


                liSets.Add(GetMovexConfig_KV_Stab(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1), 0))
                liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 4))

                ' Kreisscheibe für den Fall der Fälle jetzt hier in der Artikelliste definieren
                If .Material = enMaterial.Stahl Then
                    If .StabDurchmesser < 52 Then
                        arlArtikelNummer.Add("0815.020")
                    Else
                        arlArtikelNummer.Add("0815.029-00001")
                    End If
                ElseIf .Material = enMaterial.Duplexstahl Then
                    arlArtikelNummer.Add("0815.030")
                ElseIf .Material = enMaterial.Edelstahl Then
                    arlArtikelNummer.Add("0815.010")
                End If
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KS(PositionData) & "*"

                liSets.Add(GetMovexConfig_KV_Kreisscheibe(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1)))
                liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

            ElseIf .KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then

                ' Stab bildet immer das zweite H
                ' Rechts und links ein Stab vom gleichen Typ (links: 0, rechts: 1, Kreuzmuffe wird als die unteren Laschenmasse genommen, man setzt sie einfach um 90° Grad nach oben an, deshabl hat sie auch nur ein Abstand immer hier 0)
                arrMS_StabSysLaengen(0) = KV_Diagonale
                arrMS_StabSysLaengen(1) = KV_Diagonale
                arrMS_StabSysLaengen(2) = 0
                arrMS_StabSysLaengen(3) = 0

                Select Case .MuffenAnzahl
                    Case 1
                        ' An einer Seite
                        arrMS_BolzMuffLaengen(0) = Math.Ceiling(KV_Diagonale / 4 * 1)
                        arrMS_BolzMuffLaengen(1) = Math.Ceiling(KV_Diagonale / 4 * 1)
                        arrMS_BolzMuffLaengen(2) = Math.Ceiling(KV_Diagonale / 4 * 1)
                        arrMS_BolzMuffLaengen(3) = Math.Ceiling(KV_Diagonale / 4 * 1)
                        ' Spalte Bolzgröße aufzusummieren
                        arrMS_StabSysLaengen(0) = 0
                        For i As Integer = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                            arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(i)
                        Next
                        ' da, unten wird der Stab zu sehr kurz, da er nicht vom doppelten Bolz Rest abgezogen wird...
                        arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)

                    Case 0
                        ' Ganz gerade Durchstecken: KV_Diagonale / 2 = Nettostablänge
                        arrMS_BolzMuffLaengen(0) = Math.Ceiling(KV_Diagonale / 2)
                        arrMS_BolzMuffLaengen(1) = Math.Ceiling(KV_Diagonale / 2)
                        arrMS_BolzMuffLaengen(2) = 0
                        arrMS_BolzMuffLaengen(3) = 0
                        ' Spalte Bolzgröße aufzusummieren
                        arrMS_StabSysLaengen(0) = 0
                        For i As Integer = 0 To arrMS_BolzMuffLaengen.GetLength(0) - 1
                            arrMS_StabSysLaengen(0) += arrMS_BolzMuffLaengen(i)
                        Next
                        ' da, unten wird der Stab zu sehr kurz, da er nicht vom doppelten Bolz Rest abgezogen wird...
                        arrMS_StabSysLaengen(1) = arrMS_StabSysLaengen(0)
                End Select

                ' Wichtig, st1 oben und unten - würde metrik.xls machen
                arlArtikelNummer.Add(strArtikel)
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 0) & "*"
                ' Side 0 and side 1 each get their own ERP set with the single quantity.
                liSets.Add(GetMovexConfig_KV_Stab(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1), 0))
                liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

                arlArtikelNummer.Add(strArtikel)
                arlArtikelNummer(arlArtikelNummer.Count - 1) += " *" & GetDetailString_KV(PositionData, 1) & "*"
                liSets.Add(GetMovexConfig_KV_Stab(Me.PositionData, arlArtikelNummer(arlArtikelNummer.Count - 1), 1))
                liSets(liSets.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

            End If


            ' Winkel des Kreuzverbandes
            Dim sngWinkel As Single = Math.Atan(.Hoehe / .Breite) * (180 / Math.PI)

            ' Einfaches Kreuz im V
            arrKV_Winkel(0) = sngWinkel * 2 ' Winkel über den der untere Stab auf diese Länge geschnitten werden muss
            ' The two angles of the lower pair always add up to 180.
            arrKV_Winkel(1) = 180 - arrKV_Winkel(0) ' zweiter Stab ist dann der sich daraus ergebende Winkelrest

            ' Zweites Kreuz im V
            arrKV_Winkel(2) = sngWinkel
            ' The angles of the upper pair always add up to 90.
            arrKV_Winkel(3) = 90 - arrKV_Winkel(2)

        End With
    End Sub

End Class
