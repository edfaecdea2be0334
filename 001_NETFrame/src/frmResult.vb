' Turns the results of two calculation objects into lines of an owner-drawn list box. Display
' stores both objects in WithEvents fields and then shows the form. When either object raises
' IsCalculated, its handler resets the per-line text types, clears the list and adds message,
' article-number, material and dimension lines built from resource strings, marking message lines
' in arrResultTextType by item index. The DetanConfig handler then copies the list into
' arlResultStrings and adds a type header and optional notes to that copy only. DrawItem reads
' arrResultTextType to choose colour and font, while MeasureItem and SizeChanged keep the
' horizontal scroll extent wide enough for the longest line.
Option Compare Binary
Option Explicit On
Option Strict Off


Partial Public Class frmResult
    ''' <summary>
    ''' Set in Display and read by the Bemessung handler and by SetFormsStrings during Load. It must
    ''' therefore be assigned before the form first loads. Because it is WithEvents, assigning a new
    ''' object moves the IsCalculated subscription from the old object to the new one.
    ''' </summary>
    Private WithEvents _Calculation As cCalculation_Bemessung
    ''' <summary>
    ''' Source of the DetanConfig results. Like _Calculation, it must be set before Load runs,
    ''' because SetFormsStrings calls into it. Its IsCalculated event drives the longest rebuild of
    ''' the list below.
    ''' </summary>
    Private WithEvents _Calculation_DetanConfig As cCalculation_DetanKonfig
    ''' <summary>
    ''' Copy of the list box lines, rebuilt only at the end of the DetanConfig handler. The
    ''' Bemessung handler leaves it alone, so after a Bemessung result it still holds the last
    ''' DetanConfig output. A type header at index 0, a marker string and note lines are added to
    ''' this copy but never to the list box. As a result, its indices are shifted by one against the
    ''' list items.
    ''' </summary>
    Public arlResultStrings As New ArrayList
    Public Event UpdateStatusBarMessage(sMessage As String)


    ''' <summary>
    ''' Shared by DrawItem. Most branches assign it before drawing, but the Separator branch draws
    ''' with whatever value the previous item left here.
    ''' </summary>
    Private TextBrush As Brush = System.Drawing.Brushes.Black

    ''' <summary>
    ''' Line categories that DrawItem maps to a colour and font. The handlers assign CalcError,
    ''' Warning, Info and Help to individual lines, and every other line keeps the Normal value
    ''' written by ResetResultTextTypes.
    ''' </summary>
    Private Enum enResultTextType
        Header
        CalcError

        Info
        Normal
        Bold
        Separator
        Help
        Warning

    End Enum

    ''' <summary>
    ''' Parallel to listboxResults.Items: slot n holds the category of item n. Declared with upper
    ''' bound 100, it has 101 slots, 0 to 100. DrawItem leaves items whose index falls outside these
    ''' bounds undrawn. For example, if an error line is added as the second item, slot 1 becomes
    ''' CalcError and that row is painted red.
    ''' </summary>
    Dim arrResultTextType(100) As enResultTextType    ' Array für Listboxinhalte
    ''' <summary>
    ''' Widest item text in pixels, as measured by MeasureItem since its last pass started at index
    ''' 0. SizeChanged uses it to decide whether a horizontal scroll extent is still needed after
    ''' the box is resized.
    ''' </summary>
    Dim MaxListBoxItemWidth As Integer = 0


    ''' <summary>
    ''' The array is reset after InitializeComponent so that every slot starts as Normal. Left
    ''' untouched, slots would hold the enum's zero value, Header, and later lines would inherit
    ''' that category.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ResetResultTextTypes()
    End Sub

    ''' <summary>
    ''' Both arguments are cast to their concrete calculation types; a Nothing argument stays
    ''' Nothing. The fields are assigned before Show because Show raises Load, and the Load handler
    ''' calls SetFormsStrings, which uses both fields. Any later IsCalculated event on either object
    ''' then rebuilds the list.
    ''' </summary>
    Public Overloads Sub Display(calcBelastung As SellaVia.CalculationBasis, calcDetanConfig As SellaVia.CalculationBasis)

        _Calculation = CType(calcBelastung, cCalculation_Bemessung)

        _Calculation_DetanConfig = CType(calcDetanConfig, cCalculation_DetanKonfig)

        Me.Show()

    End Sub
    ''' <summary>
    ''' Looks up a display text for a material or finish key. The material handlers call it for both
    ''' the Material and the MatAusfuehrung values of a component. Because no Case Else exists, an
    ''' unknown key comes back unchanged; for example, "S460N" gets its resource text, while "XYZ"
    ''' is shown as "XYZ".
    ''' </summary>
    Private Function GetUebersetzungMaterialMatAusfuehrung(ByVal matMatausfuehrung As String) As String

        ' Option Compare Binary makes these matches case-sensitive, so "s355j2" does not hit the
        ' "S355J2" case and is returned as given.
        Select Case matMatausfuehrung

            Case "S355J2"
                matMatausfuehrung = My.Resources.Resources.frmResult_S355J2
            Case "S355J2/S235JR"
                matMatausfuehrung = My.Resources.Resources.frmResult_S355J2_S235JR
            Case "S460N"
                matMatausfuehrung = My.Resources.Resources.frmResult_S460N
            Case "S470"
                matMatausfuehrung = My.Resources.Resources.frmResult_S470
            Case "S520"
                matMatausfuehrung = My.Resources.Resources.frmResult_S520
            Case "G20_Mn5+QT"
                matMatausfuehrung = My.Resources.Resources.frmResult_G20_Mn5_QT
            Case "Duplexstahl"
                matMatausfuehrung = My.Resources.Resources.frmResult_Duplexstahl
            ' Two spellings of the key share one resource, so a component stored with either
            ' spelling shows the same text.
            Case "Duplex"
                matMatausfuehrung = My.Resources.Resources.frmResult_Duplexstahl
            Case "Edelstahl_A4"
                matMatausfuehrung = My.Resources.Resources.frmResult_Edelstahl_A4
            Case "PET"
                matMatausfuehrung = My.Resources.Resources.frmResult_PET
            Case "walzblank"
                matMatausfuehrung = My.Resources.Resources.frmResult_walzblank
            Case "feuerverzinkt"
                matMatausfuehrung = My.Resources.Resources.frmResult_feuerverzinkt
            Case "geometisiert"
                matMatausfuehrung = My.Resources.Resources.frmResult_geometisiert
            Case "poliert"
                matMatausfuehrung = My.Resources.Resources.frmResult_poliert
            Case "handpoliert"
                matMatausfuehrung = My.Resources.Resources.frmResult_handpoliert
            Case "elektropoliert"
                matMatausfuehrung = My.Resources.Resources.frmResult_elektropoliert
            Case "satinpoliert"
                matMatausfuehrung = My.Resources.Resources.frmResult_satinpoliert
            Case "impregnierter_Karton"
                matMatausfuehrung = My.Resources.Resources.frmResult_impregnierter_Karton
            Case "gummi"
                matMatausfuehrung = My.Resources.Resources.frmResult_gummi
            Case "Federstahl"
                matMatausfuehrung = My.Resources.Resources.frmResult_Federstahl
            Case "Federstahl_A2"
                matMatausfuehrung = My.Resources.Resources.frmResult_Federstahl_A2

        End Select

        Return matMatausfuehrung
    End Function
    ''' <summary>
    ''' Designation lookup for component lines, following the same pattern as the material lookup.
    ''' The resource names do not always mirror the key: "Bolzen" uses the _Pin resource and
    ''' "MuffenSet_OhneSegel" uses the plain MuffenSet resource. Any other key falls through the
    ''' empty Case Else and is returned unchanged, so a new component type shows its raw key until a
    ''' case is added.
    ''' </summary>
    Private Function GetUebersetzungBezeichnung(ByVal bezeichnung As String) As String

        Select Case bezeichnung
            Case "AnschlussSet_Linksgewinde"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_AnschlussSet_Linksgewinde
            Case "AnschlussSet_Rechtsgewinde"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_AnschlussSet_Rechtsgewinde
            Case "MuffenSet_OhneSegel"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_MuffenSet
            Case "MuffenSet_MitSegel"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_MuffenSet_MitSegel
            Case "MuffenSet_Vorspannmuffe"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_MuffenSet_Vorspannmuffe
            Case "KreuzmuffenSet"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_KreuzMuffenSet
            Case "Hakenschluessel"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Hakenschluessel
            Case "Bolzen"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Pin
            Case "Kontermutter_Linksgewinde"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Kontermutter_Linksgewinde
            Case "Kontermutter_Rechtsgewinde"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde
            Case "Kontermutter_Linksgewinde_Lang"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Kontermutter_Linksgewinde_Lang
            Case "Kontermutter_Rechtsgewinde_Lang"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde_Lang
            Case "Dichtung_Flachdichtung"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Flachdichtung
            Case "Dichtung_Runddichtung"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Runddichtung
            Case "Sicherungsring"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Sicherungsring
            Case "Muffe_OhneSegel"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Muffe_OhneSegel
            Case "Muffe_MitSegel"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Muffe_MitSegel
            Case "Muffe_Vorspannmuffe"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Vorspannmuffe
            Case "Kreuzmuffe"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Kreuzmuffe
            Case "Gabelstueck_Linksgewinde"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Gabelstueck_Linksgewinde
            Case "Gabelstueck_Rechtsgewinde"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Gabelstueck_Rechtsgewinde
            Case "Zugstab"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Zugstab
            Case "Kreisscheibe"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_radKreisscheibe
            Case "Spaten"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Spaten
            Case "Isolierscheibe"
                bezeichnung = My.Resources.Resources.frmInput_Manuell_Isolierscheibe
            Case Else

        End Select

        Return bezeichnung
    End Function

    ''' <summary>
    ''' Rebuilds the whole list for a DetanConfig result in three stages. First come the messages
    ''' from liFehlerMeldungen, then a block chosen by ConfigType, then a copy into arlResultStrings
    ''' with a header. Each ConfigType block has the same skeleton: an article-number section shown
    ''' only when arlArtikelNummer has entries, a material section per component, and a general data
    ''' section. A ConfigType outside the four cases adds nothing after the messages.
    ''' </summary>
    Private Sub _Calculation_DetanConfig_IsCalculated() Handles _Calculation_DetanConfig.IsCalculated

        ' Done before the list is cleared so that colours from the previous result, stored at the
        ' same indices, cannot carry over onto unrelated lines of this one.
        ResetResultTextTypes()

        Dim strAusgabe As String
        Dim objDetanConfig As cDetanConfig = _Calculation_DetanConfig.PositionData.DetanConfig

        listboxResults.Items.Clear()

        ' The message block is bracketed by blank lines and appears only when messages exist. Its
        ' leading blank item takes index 0, so the first message lands at index 1.
        If _Calculation_DetanConfig.liFehlerMeldungen.Count > 0 Then


            strAusgabe = My.Resources.Resources.frmResult_cdcFehler & ": "
            listboxResults.Items.Add("")

            For i As Integer = 0 To _Calculation_DetanConfig.liFehlerMeldungen.Count - 1
                Select Case _Calculation_DetanConfig.liFehlerMeldungen(i).ErrorType

                    ' A calcError message replaces the shared configuration's MovexConfig with a
                    ' single list holding one "Error" entry. Anything reading that list afterwards
                    ' sees the error marker instead of a configuration. With several calcError
                    ' messages, the replacement simply repeats and still leaves one entry.
                    Case cCalculationError.enErrorType.calcError
                        objDetanConfig.MovexConfig.Clear()
                        objDetanConfig.MovexConfig.Add(New List(Of DictionaryEntry))
                        objDetanConfig.MovexConfig(0).Add(New DictionaryEntry("Error", "No valid calculation"))
                        strAusgabe = My.Resources.Resources.frmResult_cdcFehler & ": "
                        listboxResults.Items.Add(strAusgabe & _Calculation_DetanConfig.liFehlerMeldungen(i).ErrorMessage)
                        ' Count - 1 is the index of the line just added, which ties the colour to
                        ' exactly that row. With a blank at 0 and this message at 1, slot 1
                        ' becomes CalcError.
                        Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.CalcError

                    ' Notices are stored as Warning and drawn blue, and infos as Info, drawn
                    ' green. A message of any other ErrorType adds no line at all.
                    Case cCalculationError.enErrorType.calcNotice
                        strAusgabe = My.Resources.Resources.frmResult_cdcHinweis & ": "
                        listboxResults.Items.Add(strAusgabe & _Calculation_DetanConfig.liFehlerMeldungen(i).ErrorMessage)
                        Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.Warning

                    Case cCalculationError.enErrorType.calcInfo
                        strAusgabe = My.Resources.Resources.frmResult_cdcInfo & ": "
                        listboxResults.Items.Add(strAusgabe & _Calculation_DetanConfig.liFehlerMeldungen(i).ErrorMessage)
                        Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.Info

                End Select

            Next i
            listboxResults.Items.Add("")

        End If

        ' ------------------------------------- MuffenStab -------------------------------------------------------
        Select Case objDetanConfig.ConfigType

            ' For a single rod, the article lines are laid out in one of four ways. The choice
            ' depends on MitKreisscheibe, then MitKreuzmuffe, then MuffenAnzahl, and each layout
            ' picks different entries of arrMS_StabSysLaengen and arrMS_BolzMuffLaengen.
            Case enDetanConfigType.MuffenStab
                Dim objEinzelstabsystem As cEinzelstabsystem = objDetanConfig.Einzelstabsystem

                ' Only the article-number section depends on this count. The material, part-length
                ' and general sections below are added even when no article numbers exist.
                If _Calculation_DetanConfig.arlArtikelNummer.Count > 0 Then
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcArtikelNummer.ToUpper)
                    listboxResults.Items.Add("")

                    ' With a Kreisscheibe and no sockets, entries 0 and 1 are followed by their
                    ' system length from arrMS_StabSysLaengen(i). Every later entry instead gets
                    ' the hole-circle and outer-diameter lines. For example, three article numbers
                    ' give two length lines and one pair of KS lines.
                    If objEinzelstabsystem.MitKreisscheibe Then
                        If objEinzelstabsystem.MuffenAnzahl = 0 Then

                            For i As Integer = 0 To _Calculation_DetanConfig.arlArtikelNummer.Count - 1
                                strAusgabe = _Calculation_DetanConfig.arlArtikelNummer(i).ToString
                                listboxResults.Items.Add(strAusgabe)
                                If i < 2 Then
                                    ' F0 rounds to a whole number, so a stored length of 1234.6
                                    ' prints as "1235 mm".
                                    strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_StabSysLaengen(i)) & " mm"
                                    listboxResults.Items.Add(strAusgabe)
                                Else
                                    Dim ksLochkreis As String = String.Format("{0:F0}", _Calculation_DetanConfig.KS_Lochkreis_fi_bei40) & " mm"
                                    ' The outer diameter keeps one decimal, so 101.24 prints as
                                    ' "101.2 mm", while the hole circle above is rounded to a
                                    ' whole number.
                                    Dim ksAussendurchmesser As String = String.Format("{0:F1}", _Calculation_DetanConfig.KS_Aussen_fi_bei40) & " mm"
                                    strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Lochkreis_fi_bei40 & " = " & ksLochkreis
                                    listboxResults.Items.Add(strAusgabe)

                                    strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Aussen_fi_bei40 & " = " & ksAussendurchmesser
                                    listboxResults.Items.Add(strAusgabe)
                                End If
                                listboxResults.Items.Add("")
                            Next i

                        Else
                            ' With sockets, the first article shows part lengths 0 and 1 and the
                            ' second shows parts 2 and 3 in parentheses. With lengths 2500, 1200
                            ' and 1300, the first line reads " / <SysLaenge> = 2500 mm ( 1200 /
                            ' 1300 )".
                            For i As Integer = 0 To _Calculation_DetanConfig.arlArtikelNummer.Count - 1
                                strAusgabe = _Calculation_DetanConfig.arlArtikelNummer(i).ToString
                                listboxResults.Items.Add(strAusgabe)
                                If i < 2 Then
                                    If i = 0 Then
                                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_StabSysLaengen(i)) & " mm ( " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(0)) & " / " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(1)) & " )"
                                        listboxResults.Items.Add(strAusgabe)
                                    End If
                                    If i = 1 Then
                                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_StabSysLaengen(i)) & " mm ( " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(2)) & " / " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(3)) & " )"
                                        listboxResults.Items.Add(strAusgabe)
                                    End If
                                Else
                                    Dim ksLochkreis As String = String.Format("{0:F0}", _Calculation_DetanConfig.KS_Lochkreis_fi_bei40) & " mm"
                                    Dim ksAussendurchmesser As String = String.Format("{0:F1}", _Calculation_DetanConfig.KS_Aussen_fi_bei40) & " mm"
                                    strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Lochkreis_fi_bei40 & " = " & ksLochkreis
                                    listboxResults.Items.Add(strAusgabe)
                                    strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Aussen_fi_bei40 & " = " & ksAussendurchmesser
                                    listboxResults.Items.Add(strAusgabe)
                                End If
                                listboxResults.Items.Add("")
                            Next i
                        End If
                    Else
                        ' Und bei Kreuzverbindung mit Kreuzmuffe
                        If objEinzelstabsystem.MitKreuzmuffe Then
                            ' Every article line here takes its length from
                            ' arrMS_StabSysLaengen(i). MuffenAnzahl 0 appends parts 0 and 1, and
                            ' MuffenAnzahl 1 appends parts 0 to 3. Any other count appends no
                            ' parentheses, and each article repeats the same part list.
                            For i As Integer = 0 To _Calculation_DetanConfig.arlArtikelNummer.Count - 1
                                strAusgabe = _Calculation_DetanConfig.arlArtikelNummer(i).ToString
                                listboxResults.Items.Add(strAusgabe)
                                strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_StabSysLaengen(i)) & " mm"
                                If objEinzelstabsystem.MuffenAnzahl = 0 Then
                                    strAusgabe &= " ( "
                                    strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(0)) & " / "
                                    strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(1)) & " )"
                                ElseIf objEinzelstabsystem.MuffenAnzahl = 1 Then
                                    strAusgabe &= " ( "
                                    strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(0)) & " / "
                                    strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(1)) & " / "
                                    strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(2)) & " / "
                                    strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(3)) & " )"
                                End If
                                listboxResults.Items.Add(strAusgabe)
                                listboxResults.Items.Add("")
                            Next i

                        Else
                            ' The label changes with the fork setting: without forks (Keine) the
                            ' line reads as a rod length, otherwise as a system length. The
                            ' general section below makes the same choice.
                            Dim strTemp As String = ""

                            For i As Integer = 0 To _Calculation_DetanConfig.arlArtikelNummer.Count - 1
                                strAusgabe = _Calculation_DetanConfig.arlArtikelNummer(i).ToString
                                listboxResults.Items.Add(strAusgabe)
                                If _Calculation_DetanConfig.PositionData.DetanConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                                    strTemp = My.Resources.Resources.frmResult_pgrStablaenge
                                Else
                                    strTemp = My.Resources.Resources.frmResult_cdcSysLaenge
                                End If

                                ' In this branch, each article line shows arrMS_StabSysLaengen(0),
                                ' whatever its position i.
                                strAusgabe = " / " & strTemp & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_StabSysLaengen(0)) & " mm"
                                If objEinzelstabsystem.MuffenAnzahl > 0 Then
                                    strAusgabe &= " ( "
                                End If
                                ' Lists MuffenAnzahl + 1 part lengths with " / " between them and
                                ' no separator after the last. With MuffenAnzahl 2 and parts 800,
                                ' 900 and 700, the text becomes " ( 800 / 900 / 700 )". With
                                ' MuffenAnzahl 0, the single pass has i1 = 0 equal to the count
                                ' and also zero, so nothing is appended and no parentheses appear.
                                For i1 As Integer = 0 To objEinzelstabsystem.MuffenAnzahl
                                    If i1 <> objEinzelstabsystem.MuffenAnzahl Then
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(i1)) & " / "
                                    Else
                                        If i1 <> 0 Then
                                            strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(i1))
                                        End If
                                    End If
                                Next
                                If objEinzelstabsystem.MuffenAnzahl > 0 Then
                                    strAusgabe &= " )"
                                End If
                                listboxResults.Items.Add(strAusgabe)
                                listboxResults.Items.Add("")
                            Next i

                        End If

                    End If

                End If

                ' One block per component: a blank line, the translated designation, then material
                ' and finish indented by three spaces. Both values go through
                ' GetUebersetzungMaterialMatAusfuehrung, so unknown keys appear raw.
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterial.ToUpper)
                Dim objKomponente As cDetanKomponent = Nothing
                For i As Integer = 0 To _Calculation_DetanConfig.liDetanKomponenten.Count - 1
                    objKomponente = _Calculation_DetanConfig.liDetanKomponenten(i)
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(GetUebersetzungBezeichnung(objKomponente.Bezeichnung))
                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcMaterial & ": " & GetUebersetzungMaterialMatAusfuehrung(objKomponente.Material))
                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcMaterialAusfuehrung & ": " & GetUebersetzungMaterialMatAusfuehrung(objKomponente.MatAusfuehrung))

                Next
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcKV_StablaengenInfo.ToString.ToUpper)
                listboxResults.Items.Add("")

                strAusgabe = ""

                ' Letter labels for parts by index, so part i is shown as (a), (b), (c) or (d).
                Dim sabcd() As String = {"a", "b", "c", "d"}

                ' Walks arrTeillaengen until the first entry that is not positive. The printed
                ' values come from arrMS_BolzMuffLaengen and arrMS_NettoStablaengen at the same
                ' index. For example, {500, 600, 0, 0} yields lines for rod 1 (a) and rod 2 (b)
                ' and then stops.
                For i As Integer = 0 To objEinzelstabsystem.arrTeillaengen.GetLength(0) - 1
                    ' Reset on every pass. When the loop leaves at index 0, strAusgabe is
                    ' therefore empty, which the fallback line below relies on because it appends
                    ' with &=.
                    strAusgabe = ""
                    If objEinzelstabsystem.arrTeillaengen(i) > 0 Then
                        strAusgabe = My.Resources.Resources.frmResult_cdcStabnummer & " " & (i + 1).ToString & ": "
                        strAusgabe &= My.Resources.Resources.frmResult_cdcKV_Teillaenge & " (" & sabcd(i) & ") = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(i)) & " mm"
                        strAusgabe &= ", " & My.Resources.Resources.frmResult_cdcNettoStablaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_NettoStablaengen(i)) & " mm"
                        listboxResults.Items.Add(strAusgabe)
                    Else
                        Exit For
                    End If
                Next i

                ' When there is no positive part length at all, a single line shows the net length
                ' of rod 1 instead of the part list.
                If objEinzelstabsystem.arrTeillaengen(0) <= 0 Then
                    strAusgabe &= My.Resources.Resources.frmResult_cdcStabnummer & " " & (1).ToString & ": "
                    strAusgabe &= My.Resources.Resources.frmResult_cdcNettoStablaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_NettoStablaengen(0)) & " mm"

                    listboxResults.Items.Add(strAusgabe)
                End If

                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcAllgemein.ToUpper)
                listboxResults.Items.Add("")
                ' General section: the diameter, then the rod or system length labelled by the
                ' same fork test as above, using SysLaenge from the configuration rather than the
                ' calculated arrays.
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcStabDurchmesser & " = " & String.Format("{0:F0}", objEinzelstabsystem.StabDurchmesser) & " mm")
                Dim aktLaenge As String = ""
                If _Calculation_DetanConfig.PositionData.DetanConfig.Einzelstabsystem.GabelKonfig = enGabelConfig.Keine Then
                    aktLaenge = My.Resources.Resources.frmResult_pgrStablaenge
                Else
                    aktLaenge = My.Resources.Resources.frmResult_cdcSysLaenge
                End If
                listboxResults.Items.Add(aktLaenge & " = " & String.Format("{0:F0}", objEinzelstabsystem.SysLaenge) & " mm")

                listboxResults.Items.Add("")

                ' Only Beide reports forks. Every other GabelKonfig value reports cdcGabel_Nein
                ' and is followed by the thread details of both rod ends.
                If objEinzelstabsystem.GabelKonfig = enGabelConfig.Beide Then
                    strAusgabe = My.Resources.Resources.frmResult_cdcGabel_Beide
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcGabelVorhanden & ": " & strAusgabe)
                Else

                    strAusgabe = My.Resources.Resources.frmResult_cdcGabel_Nein
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcGabelVorhanden & ": " & strAusgabe)

                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcStabGewinde_Links)

                    ' Enum names are compared as strings to choose the resource. A thread type
                    ' without a matching case is shown as its raw enum name.
                    Select Case objEinzelstabsystem.Gewindetyp_1.ToString
                        Case "ohne"
                            strAusgabe = My.Resources.Resources.frmResult_ohne
                        Case "linksgewinde"
                            strAusgabe = My.Resources.Resources.frmResult_linksgewinde
                        Case "rechtsgewinde"
                            strAusgabe = My.Resources.Resources.frmResult_rechtsgewinde
                        Case Else
                            strAusgabe = objEinzelstabsystem.Gewindetyp_1.ToString
                    End Select
                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcGewindetyp & ": " & strAusgabe)

                    ' Thread length mode is listed only for an end that has a thread.
                    If objEinzelstabsystem.Gewindetyp_1 <> enGewindeTyp.ohne Then

                        Select Case objEinzelstabsystem.GewindelaengeModus_1.ToString
                            Case "standard"
                                strAusgabe = My.Resources.Resources.frmResult_standard
                            Case "lang"
                                strAusgabe = My.Resources.Resources.frmResult_lang
                            Case "sonder"
                                strAusgabe = My.Resources.Resources.frmResult_sonder
                            Case Else
                                strAusgabe = objEinzelstabsystem.GewindelaengeModus_1.ToString
                        End Select
                        listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcGewindelaengeModus & ": " & strAusgabe)

                        ' The special thread length in mm appears only when
                        ' FrmStabGewinde.IsPlusToolsActive is true and the mode is sonder.
                        ' Standard and long modes show only their mode name.
                        If FrmStabGewinde.IsPlusToolsActive Then
                            If objEinzelstabsystem.Gewindetyp_1 <> enGewindeTyp.ohne Then
                                If objEinzelstabsystem.GewindelaengeModus_1 = enGewindelaengeModus.sonder Then
                                    strAusgabe = String.Format("{0:F0}", objEinzelstabsystem.Gewindelaenge_1) & " mm"
                                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcGewindelaenge & ": " & strAusgabe)
                                End If
                            End If
                        End If

                    End If


                    ' The second rod end repeats the first end's steps with the _2 fields.
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcStabGewinde_Rechts)

                    Select Case objEinzelstabsystem.Gewindetyp_2.ToString
                        Case "ohne"
                            strAusgabe = My.Resources.Resources.frmResult_ohne
                        Case "linksgewinde"
                            strAusgabe = My.Resources.Resources.frmResult_linksgewinde
                        Case "rechtsgewinde"
                            strAusgabe = My.Resources.Resources.frmResult_rechtsgewinde
                        Case Else
                            strAusgabe = objEinzelstabsystem.Gewindetyp_2.ToString
                    End Select
                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcGewindetyp & ": " & strAusgabe)

                    If objEinzelstabsystem.Gewindetyp_2 <> enGewindeTyp.ohne Then

                        Select Case objEinzelstabsystem.GewindelaengeModus_2.ToString
                            Case "standard"
                                strAusgabe = My.Resources.Resources.frmResult_standard
                            Case "lang"
                                strAusgabe = My.Resources.Resources.frmResult_lang
                            Case "sonder"
                                strAusgabe = My.Resources.Resources.frmResult_sonder
                            Case Else
                                strAusgabe = objEinzelstabsystem.GewindelaengeModus_2.ToString
                        End Select
                        listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcGewindelaengeModus & ": " & strAusgabe)

                        If FrmStabGewinde.IsPlusToolsActive Then
                            If objEinzelstabsystem.Gewindetyp_2 <> enGewindeTyp.ohne Then
                                If objEinzelstabsystem.GewindelaengeModus_2 = enGewindelaengeModus.sonder Then
                                    strAusgabe = String.Format("{0:F0}", objEinzelstabsystem.Gewindelaenge_2) & " mm"
                                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcGewindelaenge & ": " & strAusgabe)
                                End If
                            End If
                        End If

                    End If


                    listboxResults.Items.Add("")

                End If

                ' The three tests run in order, so a later match overwrites an earlier one. If
                ' both flags are set, the Kreuzmuffe text is shown.
                If objEinzelstabsystem.MitKreisscheibe = False _
                AndAlso objEinzelstabsystem.MitKreuzmuffe = False Then strAusgabe = My.Resources.Resources.frmResult_cdcKreuzverbindung_Keine
                If objEinzelstabsystem.MitKreisscheibe Then strAusgabe = My.Resources.Resources.frmResult_cdcKreuzverbindung_Kreisscheibe
                If objEinzelstabsystem.MitKreuzmuffe Then strAusgabe = My.Resources.Resources.frmResult_cdcKreuzverbindung_Kreuzmuffe
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcKreuzverbindungsArt & ": " & strAusgabe)
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMuffenAnzahl & ": " & objEinzelstabsystem.MuffenAnzahl.ToString)

                ' One socket-type line per socket, up to three. MuffenAnzahl 1 lists
                ' arrMuffentyp(0), 2 adds index 1, and 3 or more adds index 2. Counts above three
                ' still show only three lines.
                If objEinzelstabsystem.MuffenAnzahl > 0 Then
                    listboxResults.Items.Add("")

                    Select Case objEinzelstabsystem.arrMuffentyp(0).ToString
                        Case "Standardmuffe"
                            strAusgabe = My.Resources.Resources.frmInput_Manuell_Standardmuffe
                        Case "StandardmuffeMitSegel"
                            strAusgabe = My.Resources.Resources.frmInput_Manuell_StandardMuffeMitSegel
                        Case "Vorspannmuffe"
                            strAusgabe = My.Resources.Resources.frmInput_Manuell_Vorspannmuffe
                        Case Else
                    End Select
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMuffentyp_1 & ": " & strAusgabe)

                    If objEinzelstabsystem.MuffenAnzahl > 1 Then
                        Select Case objEinzelstabsystem.arrMuffentyp(1).ToString
                            Case "Standardmuffe"
                                strAusgabe = My.Resources.Resources.frmInput_Manuell_Standardmuffe
                            Case "StandardmuffeMitSegel"
                                strAusgabe = My.Resources.Resources.frmInput_Manuell_StandardMuffeMitSegel
                            Case "Vorspannmuffe"
                                strAusgabe = My.Resources.Resources.frmInput_Manuell_Vorspannmuffe
                            Case Else
                        End Select
                        listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMuffentyp_2 & ": " & strAusgabe)

                        If objEinzelstabsystem.MuffenAnzahl > 2 Then
                            Select Case objEinzelstabsystem.arrMuffentyp(2).ToString
                                Case "Standardmuffe"
                                    strAusgabe = My.Resources.Resources.frmInput_Manuell_Standardmuffe
                                Case "StandardmuffeMitSegel"
                                    strAusgabe = My.Resources.Resources.frmInput_Manuell_StandardMuffeMitSegel
                                Case "Vorspannmuffe"
                                    strAusgabe = My.Resources.Resources.frmInput_Manuell_Vorspannmuffe
                                Case Else
                            End Select
                            listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMuffentyp_3 & ": " & strAusgabe)
                        End If
                    End If
                End If

                If objEinzelstabsystem.TeilLaengenVerteilung = enVerteilungsTyp.Gleichmaessig Then strAusgabe = My.Resources.Resources.frmResult_cdcTeilLangenVerteilung_Gleich
                If objEinzelstabsystem.TeilLaengenVerteilung = enVerteilungsTyp.Frei Then strAusgabe = My.Resources.Resources.frmResult_cdcTeilLangenVerteilung_Frei
                objEinzelstabsystem = Nothing

            ' ------------------------------------- Kreuzverbindung -------------------------------------------------------
            Case enDetanConfigType.Kreuzverband
                ' Cross-brace layout: how the article lines are built depends on KreuzVerbindung
                ' and MuffenAnzahl, followed by the part lengths from liKV_StabTeilLaengen, the
                ' general data and the angles.
                Dim objKreuzverband As cKreuzverband = objDetanConfig.Kreuzverband

                If _Calculation_DetanConfig.arlArtikelNummer.Count <> 0 Then
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcArtikelNummer.ToUpper)
                    listboxResults.Items.Add("")
                    Select Case objKreuzverband.KreuzVerbindung
                        Case enKreuzVerbindung.Keine
                            ' Without a cross connection, each article gets its own system length.
                            ' MuffenAnzahl 2 appends three part lengths and 1 appends two. With
                            ' counts 1, 1000 and 1100, the result is " ( 1000 / 1100 )".
                            For i As Integer = 0 To _Calculation_DetanConfig.arlArtikelNummer.Count - 1
                                strAusgabe = _Calculation_DetanConfig.arlArtikelNummer(i).ToString
                                listboxResults.Items.Add(strAusgabe)
                                strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_StabSysLaengen(i)) & " mm"
                                If objKreuzverband.MuffenAnzahl = 2 Then
                                    strAusgabe &= " ( "
                                    ' The last value in the list is written without a trailing " /
                                    ' ", so the closing " )" follows it directly.
                                    For i1 As Integer = 0 To 2
                                        If i1 < 2 Then
                                            strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(i1)) & " / "
                                        Else
                                            strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(i1))
                                        End If
                                    Next
                                    strAusgabe &= " )"
                                ElseIf objKreuzverband.MuffenAnzahl = 1 Then
                                    strAusgabe &= " ( "
                                    For i1 As Integer = 0 To 1
                                        If i1 < 1 Then
                                            strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(i1)) & " / "
                                        Else
                                            strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(i1))
                                        End If
                                    Next
                                    strAusgabe &= " )"
                                End If
                                listboxResults.Items.Add(strAusgabe)
                                listboxResults.Items.Add("")
                            Next i
                        ' With a Kreisscheibe, the first four article numbers get their system
                        ' length, and every later one gets the KS diameter lines. With sockets,
                        ' each of the four length lines also shows part lengths 0 and 1.
                        Case enKreuzVerbindung.Kreisscheibe

                            If objKreuzverband.MuffenAnzahl = 0 Then

                                For i As Integer = 0 To _Calculation_DetanConfig.arlArtikelNummer.Count - 1
                                    strAusgabe = _Calculation_DetanConfig.arlArtikelNummer(i).ToString
                                    listboxResults.Items.Add(strAusgabe)
                                    If i < 4 Then
                                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_StabSysLaengen(i)) & " mm"
                                        listboxResults.Items.Add(strAusgabe)
                                    Else
                                        Dim ksLochkreis As String = String.Format("{0:F0}", _Calculation_DetanConfig.KS_Lochkreis_fi_bei40) & " mm"
                                        Dim ksAussendurchmesser As String = String.Format("{0:F1}", _Calculation_DetanConfig.KS_Aussen_fi_bei40) & " mm"
                                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Lochkreis_fi_bei40 & " = " & ksLochkreis
                                        listboxResults.Items.Add(strAusgabe)

                                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Aussen_fi_bei40 & " = " & ksAussendurchmesser
                                        listboxResults.Items.Add(strAusgabe)
                                    End If
                                    listboxResults.Items.Add("")
                                Next i

                            Else

                                For i As Integer = 0 To _Calculation_DetanConfig.arlArtikelNummer.Count - 1
                                    strAusgabe = _Calculation_DetanConfig.arlArtikelNummer(i).ToString
                                    listboxResults.Items.Add(strAusgabe)
                                    If i < 4 Then
                                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_StabSysLaengen(i)) & " mm ( " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(0)) & " / " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(1)) & " )"
                                        listboxResults.Items.Add(strAusgabe)
                                    Else
                                        Dim ksLochkreis As String = String.Format("{0:F0}", _Calculation_DetanConfig.KS_Lochkreis_fi_bei40) & " mm"
                                        Dim ksAussendurchmesser As String = String.Format("{0:F1}", _Calculation_DetanConfig.KS_Aussen_fi_bei40) & " mm"
                                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Lochkreis_fi_bei40 & " = " & ksLochkreis
                                        listboxResults.Items.Add(strAusgabe)

                                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Aussen_fi_bei40 & " = " & ksAussendurchmesser
                                        listboxResults.Items.Add(strAusgabe)
                                    End If
                                    listboxResults.Items.Add("")
                                Next i
                            End If


                        ' With a Kreuzmuffe, only the first two article lines carry part lengths.
                        ' The first takes them from arrMS_BolzMuffLaengen, two with no socket and
                        ' four with one. The second takes entries 4 to 6 of liKV_StabTeilLaengen
                        ' when one socket exists. Later article lines show only their system
                        ' length.
                        Case enKreuzVerbindung.Kreuzmuffe
                            For i As Integer = 0 To _Calculation_DetanConfig.arlArtikelNummer.Count - 1
                                strAusgabe = _Calculation_DetanConfig.arlArtikelNummer(i).ToString
                                listboxResults.Items.Add(strAusgabe)
                                strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_StabSysLaengen(i)) & " mm"
                                If i = 0 Then
                                    If objKreuzverband.MuffenAnzahl = 0 Then
                                        strAusgabe &= " ( "
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(0)) & " / "
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(1)) & " )"
                                    ElseIf objKreuzverband.MuffenAnzahl = 1 Then
                                        strAusgabe &= " ( "
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(0)) & " / "
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(1)) & " / "
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(2)) & " / "
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrMS_BolzMuffLaengen(3)) & " )"
                                    End If
                                ElseIf i = 1 Then
                                    If objKreuzverband.MuffenAnzahl = 0 Then

                                    ElseIf objKreuzverband.MuffenAnzahl = 1 Then
                                        strAusgabe &= " ( "
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.liKV_StabTeilLaengen(4)) & " / "
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.liKV_StabTeilLaengen(5)) & " / "
                                        strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.liKV_StabTeilLaengen(6))
                                        strAusgabe &= " )"
                                    End If
                                End If
                                listboxResults.Items.Add(strAusgabe)
                                listboxResults.Items.Add("")
                            Next i

                    End Select

                End If

                ' Same per-component material block as for the single rod.
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterial.ToUpper)
                Dim objKomponente As cDetanKomponent = Nothing
                For i As Integer = 0 To _Calculation_DetanConfig.liDetanKomponenten.Count - 1
                    objKomponente = _Calculation_DetanConfig.liDetanKomponenten(i)
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(GetUebersetzungBezeichnung(objKomponente.Bezeichnung))
                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcMaterial & ": " & GetUebersetzungMaterialMatAusfuehrung(objKomponente.Material))
                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcMaterialAusfuehrung & ": " & GetUebersetzungMaterialMatAusfuehrung(objKomponente.MatAusfuehrung))
                Next
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcKV_StablaengenInfo.ToString.ToUpper)
                listboxResults.Items.Add("")

                strAusgabe = ""

                ' One line per entry of liKV_StabTeilLaengen, paired with liKV_NettoStabLaengen at
                ' the same index. The net list therefore needs at least as many entries as the
                ' part list.
                For i As Integer = 0 To _Calculation_DetanConfig.liKV_StabTeilLaengen.Count - 1
                    strAusgabe = My.Resources.Resources.frmResult_cdcStabnummer & " " & (i + 1).ToString & ":  "
                    strAusgabe &= My.Resources.Resources.frmResult_cdcKV_Teillaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.liKV_StabTeilLaengen(i)) & " mm, "
                    strAusgabe &= My.Resources.Resources.frmResult_cdcNettoStablaenge & " = " & String.Format("{0:F0}", _Calculation_DetanConfig.liKV_NettoStabLaengen(i)) & " mm"
                    listboxResults.Items.Add(strAusgabe)
                Next
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcAllgemein.ToUpper)
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcStabDurchmesser & " = " & String.Format("{0:F0}", objKreuzverband.StabDurchmesser) & " mm")
                listboxResults.Items.Add("")
                ' Height and width are taken from the configuration and rounded to whole
                ' millimetres.
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcKV_Hoehe & " = " & String.Format("{0:F0}", objKreuzverband.Hoehe) & " mm")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcKV_Breite & " = " & String.Format("{0:F0}", objKreuzverband.Breite) & " mm")

                listboxResults.Items.Add("")

                If objKreuzverband.KreuzVerbindung = enKreuzVerbindung.Keine Then strAusgabe = My.Resources.Resources.frmResult_cdcKreuzverbindung_Keine
                If objKreuzverband.KreuzVerbindung = enKreuzVerbindung.Kreisscheibe Then strAusgabe = My.Resources.Resources.frmResult_cdcKreuzverbindung_Kreisscheibe
                If objKreuzverband.KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then strAusgabe = My.Resources.Resources.frmResult_cdcKreuzverbindung_Kreuzmuffe
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcKreuzverbindungsArt & ": " & strAusgabe)


                ' Muffenanzahl bezieht sich hier auf cAnzahl der Verbindungen und nicht auf cAnzahl der Armen!
                If objKreuzverband.KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then
                    ' A value of 2 in MuffenAnzahl is printed as 4 here.
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMuffenAnzahl & ": " & (2 * objKreuzverband.MuffenAnzahl).ToString)
                Else
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMuffenAnzahl & ": " & objKreuzverband.MuffenAnzahl.ToString)
                End If

                ' Diese Info ist nur bei Muffen anzeigen. Bei Muffenlosen Kreuzverbindungen wär z.B. eine Aussage über Vorspannung unsinnig
                If objKreuzverband.MuffenAnzahl > 0 Then
                    ' Starts empty, so a socket type without a matching case prints the label with
                    ' no text after it.
                    Dim strTyp As String = String.Empty
                    Select Case objKreuzverband.Muffentyp.ToString
                        Case "Standardmuffe"
                            strTyp = My.Resources.Resources.frmInput_Manuell_Standardmuffe
                        Case "StandardmuffeMitSegel"
                            strTyp = My.Resources.Resources.frmInput_Manuell_StandardMuffeMitSegel
                        Case "Vorspannmuffe"
                            strTyp = My.Resources.Resources.frmInput_Manuell_Vorspannmuffe
                        Case Else
                    End Select
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMuffentyp & ": " & strTyp)
                End If

                listboxResults.Items.Add("")

                ' The diagonal comes from the calculation object, not from the configuration, and
                ' is rounded to whole millimetres.
                strAusgabe = String.Format("{0:F0}", _Calculation_DetanConfig.KV_Diagonale)
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcKV_Diagonale & " = " & strAusgabe & " mm")
                strAusgabe = ""

                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcWinkelInfo & ": ")

                ' Each angle is appended as "<label>n = value°, ". For angles 45 and 135, the loop
                ' yields "<label>1 = 45°, <label>2 = 135°, " before trimming.
                For i As Integer = 0 To _Calculation_DetanConfig.arrKV_Winkel.GetLength(0) - 1
                    strAusgabe &= My.Resources.Resources.frmResult_cdcWinkelBezeichnung & (i + 1) & " = "
                    strAusgabe &= String.Format("{0:F0}", _Calculation_DetanConfig.arrKV_Winkel(i)) & "°, "
                Next

                ' Trim removes the trailing space first, which lets TrimEnd(",") reach and remove
                ' the final comma.
                strAusgabe = strAusgabe.Trim.TrimEnd(","c)

                listboxResults.Items.Add(strAusgabe)
                objKreuzverband = Nothing

            ' ------------------------------------- Kreisscheibe -------------------------------------------------------
            Case enDetanConfigType.Kreisscheibe
                ' For a plain Kreisscheibe, every article number gets the same hole-circle and
                ' outer-diameter values, because they are single properties of the calculation.
                Dim objKS As cKreisscheibe = objDetanConfig.Kreisscheibe

                If _Calculation_DetanConfig.arlArtikelNummer.Count <> 0 Then
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcArtikelNummer.ToUpper)
                    listboxResults.Items.Add("")
                    For i As Integer = 0 To _Calculation_DetanConfig.arlArtikelNummer.Count - 1
                        listboxResults.Items.Add(_Calculation_DetanConfig.arlArtikelNummer(i).ToString)
                        Dim ksLochkreis As String = String.Format("{0:F0}", _Calculation_DetanConfig.KS_Lochkreis_fi_bei40) & " mm"
                        Dim ksAussendurchmesser As String = String.Format("{0:F1}", _Calculation_DetanConfig.KS_Aussen_fi_bei40) & " mm"
                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Lochkreis_fi_bei40 & " = " & ksLochkreis
                        listboxResults.Items.Add(strAusgabe)

                        strAusgabe = " / " & My.Resources.Resources.frmResult_cdcKS_Aussen_fi_bei40 & " = " & ksAussendurchmesser
                        listboxResults.Items.Add(strAusgabe)
                        listboxResults.Items.Add("")
                    Next i

                End If

                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterial.ToUpper)
                Dim objKomponente As cDetanKomponent = Nothing
                For i As Integer = 0 To _Calculation_DetanConfig.liDetanKomponenten.Count - 1
                    objKomponente = _Calculation_DetanConfig.liDetanKomponenten(i)

                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(GetUebersetzungBezeichnung(objKomponente.Bezeichnung))
                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcMaterial & ": " & GetUebersetzungMaterialMatAusfuehrung(objKomponente.Material))
                    listboxResults.Items.Add("   " & My.Resources.Resources.frmResult_cdcMaterialAusfuehrung & ": " & GetUebersetzungMaterialMatAusfuehrung(objKomponente.MatAusfuehrung))
                Next

                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcAllgemein.ToUpper)
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcStabDurchmesser & " = " & String.Format("{0:F0}", objKS.StabDurchmesser) & " mm")
                ' LoecherAnzahl is concatenated directly. Option Strict Off allows the implicit
                ' number-to-string conversion here.
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcKS_BohrLoecherAnzahl & ": " & objKS.LoecherAnzahl)
                strAusgabe = ""
                listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcWinkelInfo & ": ")
                ' Unlike the cross-brace angles, the separator is written only between entries, so
                ' no trimming is needed. Three holes at 0, 120 and 240 give "<label>1 = 0°,
                ' <label>2 = 120°, <label>3 = 240°".
                For i As Integer = 0 To objKS.LoecherAnzahl - 1
                    strAusgabe &= My.Resources.Resources.frmResult_cdcWinkelBezeichnung & (i + 1) & " = " & String.Format("{0:F0}", objKS.arrWinkel(i)) & "°"
                    If i <> objKS.LoecherAnzahl - 1 Then strAusgabe &= ", "
                Next
                listboxResults.Items.Add(strAusgabe)
                objKS = Nothing

            ' ------------------------------------- Gabelstück -------------------------------------------------------
            Case enDetanConfigType.Gabelstueck
                ' Accessory layout. The article section prints each component's BestellNr followed
                ' by its DetailString between asterisks, so it reads liDetanKomponenten even
                ' though it is only added when arlArtikelNummer is not empty.
                Dim objZubehor As cZubehor = objDetanConfig.Zubehor
                If _Calculation_DetanConfig.arlArtikelNummer.Count <> 0 Then
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcArtikelNummer.ToUpper)
                    listboxResults.Items.Add("")
                    For i As Integer = 0 To _Calculation_DetanConfig.liDetanKomponenten.Count - 1
                        strAusgabe = _Calculation_DetanConfig.liDetanKomponenten(i).BestellNr
                        strAusgabe &= " *" & _Calculation_DetanConfig.liDetanKomponenten(i).DetailString & "*"
                        listboxResults.Items.Add(strAusgabe)
                        listboxResults.Items.Add("")
                    Next i
                End If

                ' The accessory kind is compared by its enum name. All kinds except
                ' Hakenschluessel show the material of the first component and the diameter, so
                ' liDetanKomponenten needs at least one entry there. Hakenschluessel shows only a
                ' size line.
                If objZubehor.Zubehorteil.ToString <> "Hakenschluessel" Then
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterial.ToString.ToUpper)
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterial & ": " & GetUebersetzungMaterialMatAusfuehrung(_Calculation_DetanConfig.liDetanKomponenten(0).Material))
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterialAusfuehrung & ": " & GetUebersetzungMaterialMatAusfuehrung(_Calculation_DetanConfig.liDetanKomponenten(0).MatAusfuehrung))
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcAllgemein.ToUpper)
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcStabDurchmesser & " = " & String.Format("{0:F0}", objZubehor.StabDurchmesser) & " mm")
                Else
                    listboxResults.Items.Add("")
                    listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcAllgemein.ToUpper)
                    listboxResults.Items.Add("")

                    Dim strGroesse As String = ""
                    ' Maps the rod diameter to a size text. Several diameters share one text, and
                    ' a diameter without a case leaves strGroesse empty, so the resource is
                    ' formatted with an empty value.
                    Select Case objZubehor.StabDurchmesser
                        Case 16
                            strGroesse = "25-28"
                        Case 20
                            strGroesse = "30-32"
                        Case 24
                            strGroesse = "34-36"
                        Case 27
                            strGroesse = "40-42"
                        Case 30
                            strGroesse = "45-50"
                        Case 36
                            strGroesse = "52-55"
                        Case 42
                            strGroesse = "68-75"
                        Case 48
                            strGroesse = "68-75"
                        Case 52
                            strGroesse = "80-90"
                        Case 56
                            strGroesse = "80-90"
                        Case 60
                            strGroesse = "80-90"
                        Case 76
                            strGroesse = "155/8"
                        Case 85
                            strGroesse = "155/8"
                        Case 95
                            strGroesse = "230/10"
                    End Select
                    ' String.Format places strGroesse into the {0} placeholder of the resource
                    ' text.
                    listboxResults.Items.Add(String.Format(My.Resources.Resources.frmResult_cdcHakenschluesselSize, strGroesse))
                End If
                objZubehor = Nothing
        End Select

        ' The copy follows the list box order. Every item added above is a string, which lets the
        ' CType conversion succeed.
        Me.arlResultStrings.Clear()
        For Each itm As Object In Me.listboxResults.Items
            Me.arlResultStrings.Add(CType(itm, String))
        Next

        ' A header for the configuration type is inserted at index 0 of the copy. From here on,
        ' arlResultStrings(n + 1) corresponds to list item n.
        Select Case objDetanConfig.ConfigType
            Case enDetanConfigType.MuffenStab
                Me.arlResultStrings.Insert(0, My.Resources.Resources.frmResult_cdcMuffenStab)

                With objDetanConfig.Einzelstabsystem
                    ' Hier noch prüfen, ob überhaupt eine Muffe vorhanden ist
                    If .MuffenAnzahl > 0 Then
                        ' Scans the first MuffenAnzahl entries of arrMuffentyp. One Vorspannmuffe
                        ' among them is enough to append the note block once.
                        Dim hatVorspannmuffe As Boolean = False
                        For i As Integer = 0 To .MuffenAnzahl - 1
                            If .arrMuffentyp(i) = enMuffentyp.Vorspannmuffe Then
                                hatVorspannmuffe = True
                                Exit For
                            End If
                        Next

                        If hatVorspannmuffe = True Then
                            Me.arlResultStrings.Add("")
                            Me.arlResultStrings.Add(My.Resources.Resources.frmResult_cdcHinweis.ToString.ToUpper)
                            Me.arlResultStrings.Add(My.Resources.Resources.frmResult_cdcHinweisVorspannung.ToString)
                        End If

                    End If
                End With

            Case enDetanConfigType.Kreuzverband
                Me.arlResultStrings.Insert(0, My.Resources.Resources.frmResult_cdcKreuzverband)
                ' A fixed marker entry is appended after all list lines and before any note. It
                ' exists only in arlResultStrings, never in the visible list.
                strAusgabe = ">>WinkelInfoDrawing<<"
                Me.arlResultStrings.Add(strAusgabe)

                With objDetanConfig.Kreuzverband
                    ' Hier noch prüfen, ob überhaupt eine Muffe vorhanden ist
                    If .MuffenAnzahl > 0 AndAlso .Muffentyp = enMuffentyp.Vorspannmuffe Then
                        ' The cross-brace has a single Muffentyp, so the note depends on that one
                        ' value rather than on a scan.
                        Me.arlResultStrings.Add("")
                        Me.arlResultStrings.Add(My.Resources.Resources.frmResult_cdcHinweis.ToString.ToUpper)
                        Me.arlResultStrings.Add(My.Resources.Resources.frmResult_cdcHinweisVorspannung.ToString)
                    End If
                End With

            Case enDetanConfigType.Kreisscheibe
                Me.arlResultStrings.Insert(0, My.Resources.Resources.frmResult_cdcKreisscheibe)

            Case enDetanConfigType.Gabelstueck
                Me.arlResultStrings.Insert(0, My.Resources.Resources.frmResult_cdcGabelstueck)
        End Select
        objDetanConfig = Nothing

    End Sub
    ''' <summary>
    ''' Rebuilds the list for the Bemessung result. The two branches, chosen by Nd, share one
    ''' outline: error lines, article number and length, material, strength values and utilisation
    ''' figures. This handler does not rebuild arlResultStrings.
    ''' </summary>
    Private Sub _Calculation_Bemessung_IsCalculated() Handles _Calculation.IsCalculated

        ResetResultTextTypes()
        ' ------------------------------------- Bemessung ------------------------------------------------------------------
        Dim strAusgabe As String
        ' bError records that the blank separator before the first error has been added and that
        ' the result is invalid. bErrorHint records that the help line is due. A system-length
        ' error alone sets only bError, so it shows no help line.
        Dim bError As Boolean = False
        Dim bErrorHint As Boolean = False
        Dim objBemessung As cCalculation_Bemessung = _Calculation


        listboxResults.Items.Clear()
        ' With Nd positive, ErrorDruckstabLR is also checked, the material and thread lines use
        ' DGew, and the utilisation values come from the Sicherheit_ properties. The other branch
        ' uses M_erf and computes its single utilisation figure inline.
        If objBemessung.Nd > 0 Then

            If objBemessung.ErrorSysLaenge <> "" Then
                If bError = False Then
                    listboxResults.Items.Add("")
                    bError = True
                End If
                listboxResults.Items.Add(My.Resources.Resources.frmResult_err & objBemessung.ErrorSysLaenge)
                Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.CalcError
            End If

            If objBemessung.ErrorDruckstabLR <> "" Then
                If bError = False Then
                    listboxResults.Items.Add("")
                    bError = True
                End If
                bErrorHint = True
                listboxResults.Items.Add(My.Resources.Resources.frmResult_err & objBemessung.ErrorDruckstabLR)
                Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.CalcError
            End If

            Dim strErr As String
            ' Item(1) to Item(7) act as error flags. Each true flag adds its own resource text as
            ' a red line, and any flag also triggers the help line.
            For i As Integer = 1 To 7
                strErr = "err" & i.ToString
                If objBemessung.Item(i) Then
                    If bError = False Then
                        listboxResults.Items.Add("")
                        bError = True
                    End If
                    bErrorHint = True
                    Select Case strErr
                        Case "err1"
                            strErr = My.Resources.Resources.frmResult_err1
                        Case "err2"
                            strErr = My.Resources.Resources.frmResult_err2
                        Case "err3"
                            strErr = My.Resources.Resources.frmResult_err3
                        Case "err4"
                            strErr = My.Resources.Resources.frmResult_err4
                        Case "err5"
                            strErr = My.Resources.Resources.frmResult_err5
                        Case "err6"
                            strErr = My.Resources.Resources.frmResult_err6
                        Case "err7"
                            strErr = My.Resources.Resources.frmResult_err7
                        Case Else
                            strErr = "<<Translation not found>>"
                    End Select
                    listboxResults.Items.Add(strErr)
                    Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.CalcError
                End If
            Next

            If bErrorHint Then
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_Error_HelpICT)
                ' The help line is the only one marked Help, so DrawItem paints it green in bold
                ' italic.
                Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.Help
            End If

            ' When any error was found, MovexConfig is replaced by a single "Error" entry and
            ' ArtikelNummer on the calculation object is cut before its first "*". For example,
            ' "A100*X2" becomes "A100", and that shortened value is what the article line below
            ' shows.
            If bError = True Then
                listboxResults.Items.Add("")
                objBemessung.MovexConfig.Clear()
                objBemessung.MovexConfig.Add(New List(Of DictionaryEntry))
                objBemessung.MovexConfig(0).Add(New DictionaryEntry("Error", "No valid calculation"))
                _Calculation.ArtikelNummer = _Calculation.ArtikelNummer.Substring(0, _Calculation.ArtikelNummer.IndexOf("*"))
            End If

            ' Artikelnummer
            listboxResults.Items.Add("")
            listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcArtikelNummer.ToUpper)
            listboxResults.Items.Add("")
            strAusgabe = _Calculation.ArtikelNummer
            listboxResults.Items.Add(strAusgabe)
            strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", objBemessung.Sl) & " mm"
            listboxResults.Items.Add(strAusgabe)
            listboxResults.Items.Add("")

            listboxResults.Items.Add("")
            listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcAllgemein.ToUpper)
            listboxResults.Items.Add("")

            ' Materialangabe
            Select Case objBemessung.MaterialIndex
                Case Is = 0
                    ' The three DGew tests run in order, so the later one wins. DGew 80 first
                    ' selects S_520_N and is then overwritten with S_470_N, DGew 30 stays S_520_N,
                    ' and DGew 12 gives S_355. A tube (index 1) always gets S_355.
                    If objBemessung.VollstabOderRohrIndex = 0 And objBemessung.DGew > 12 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_S_520_N
                    If objBemessung.VollstabOderRohrIndex = 0 And objBemessung.DGew > 76 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_S_470_N
                    If objBemessung.VollstabOderRohrIndex = 0 And objBemessung.DGew <= 12 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_S_355
                    If objBemessung.VollstabOderRohrIndex = 1 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_S_355
                Case Is = 1
                    If objBemessung.VollstabOderRohrIndex = 0 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_W1_4462_460
                    If objBemessung.VollstabOderRohrIndex = 1 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_W1_4404_235

            End Select
            listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterial & ": " & strAusgabe)

            ' Materialausführung
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.walzblank Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_walzblank
            ' The finish resource is chosen by comparing MatAusfuehrung against each listed enum
            ' value in turn.
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.poliert Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_poliert
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_handpoliert
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_ep
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_sp
            listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterialAusfuehrung & ": " & strAusgabe)

            listboxResults.Items.Add("")
            ' Format with "##,##0.0" inserts the current culture's group separator and keeps one
            ' decimal, so 210000 prints as "210,000.0" under an English culture.
            listboxResults.Items.Add(My.Resources.Resources.frmResult_lblStreckgrenze & " : " & Format(objBemessung.fyk, "##,##0.0") & " " & My.Resources.Resources.frmResult_lblMassEinheit_Streckgrenze)
            listboxResults.Items.Add(My.Resources.Resources.frmResult_lblZugfestigkeit & " : " & Format(objBemessung.fuk, "##,##0.0") & " " & My.Resources.Resources.frmResult_lblMassEinheit_Zugfestigkeit)
            listboxResults.Items.Add(My.Resources.Resources.frmResult_lblEModul & " : " & Format(objBemessung.EMod, "##,##0.0") & " " & My.Resources.Resources.frmResult_lblMassEinheit_EModul)

            ' Index 1 is treated as a tube and lists D and t with two decimals. Any other index
            ' lists the solid diameter D rounded to whole millimetres.
            If objBemessung.VollstabOderRohrIndex = 1 Then
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_calcNachweis & " " & My.Resources.Resources.frmResult_calcStahlrohr)
                listboxResults.Items.Add(My.Resources.Resources.frmResult_calcStahlrohr & " : " & My.Resources.Resources.frmResult_fi & "D = " & Format(objBemessung.D, "##,##0.00") & " mm ; t = " & Format(objBemessung.T, "##,##0.00") & " mm")
            Else
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_calcNachweis & " " & My.Resources.Resources.frmResult_calcVollstab)
                listboxResults.Items.Add(My.Resources.Resources.frmResult_calcVollstab & " " & My.Resources.Resources.frmResult_fi & "DT = " & Format(objBemessung.D, "##,##0") & " mm")
            End If
            ' The ratio is shown as a percentage, so 0.8734 prints as "87.34 %".
            listboxResults.Items.Add(My.Resources.Resources.frmResult_calcAuslastung & " : " & Format(objBemessung.Sicherheit_R * 100, "##,##0.00") & " %")


            ' Only tubes get this extra thread and shaft check, which shows DGew both as the M
            ' size and as the diameter, with its own ratio Sicherheit_R_Gew.
            If objBemessung.VollstabOderRohrIndex = 1 Then
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_calcNachweis & " " & My.Resources.Resources.frmResult_calcGewinde & "/" & My.Resources.Resources.frmResult_calcSchaft)
                listboxResults.Items.Add(My.Resources.Resources.frmResult_calcGabel & " : M" & Format(objBemessung.DGew, "##,##0") & " ; " & My.Resources.Resources.frmResult_fi & "DT = " & Format(objBemessung.DGew, "##,##0") & " mm")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_calcAuslastung & " : " & Format(objBemessung.Sicherheit_R_Gew * 100, "##,##0.00") & " %")
            Else
            End If


            listboxResults.Items.Add("")
            ' The label names the matching approval resource by MaterialIndex. For any other
            ' index, no label line is added, but the utilisation line below still is.
            If objBemessung.MaterialIndex = 0 Then
                listboxResults.Items.Add(My.Resources.Resources.frmResult_calcNachweis & " " & My.Resources.Resources.frmResult_calcGewinde & " (" & My.Resources.Resources.frmResult_pgrZulassung_ETA & " " & My.Resources.Resources.frmResult_Anhang & " A)")
            ElseIf objBemessung.MaterialIndex = 1 Then
                listboxResults.Items.Add(My.Resources.Resources.frmResult_calcNachweis & " " & My.Resources.Resources.frmResult_calcGewinde & " (" & My.Resources.Resources.frmResult_pgrZulassung_ETA_Edelstahl & " " & My.Resources.Resources.frmResult_Anhang & " A)")
            End If
            listboxResults.Items.Add(My.Resources.Resources.frmResult_calcAuslastung & " : " & Format(objBemessung.Sicherheit_R_Fcrd * 100, "##,##0.00") & " %")


        Else

            ' Without Nd, ErrorDruckstabLR is not checked, so only a system-length error or the
            ' seven flags can mark this result invalid.
            bError = False
            bErrorHint = False
            If objBemessung.ErrorSysLaenge <> "" Then
                listboxResults.Items.Add("")
                bError = True
                listboxResults.Items.Add(My.Resources.Resources.frmResult_err & objBemessung.ErrorSysLaenge)
                Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.CalcError
            End If

            Dim strErr As String
            For i As Integer = 1 To 7
                strErr = "err" & i.ToString
                If objBemessung.Item(i) Then
                    If bError = False Then
                        listboxResults.Items.Add("")
                        bError = True
                    End If
                    bErrorHint = True
                    Select Case strErr
                        Case "err1"
                            strErr = My.Resources.Resources.frmResult_err1
                        Case "err2"
                            strErr = My.Resources.Resources.frmResult_err2
                        Case "err3"
                            strErr = My.Resources.Resources.frmResult_err3
                        Case "err4"
                            strErr = My.Resources.Resources.frmResult_err4
                        Case "err5"
                            strErr = My.Resources.Resources.frmResult_err5
                        Case "err6"
                            strErr = My.Resources.Resources.frmResult_err6
                        Case "err7"
                            strErr = My.Resources.Resources.frmResult_err7
                        Case Else
                            strErr = "<<Translation not found>>"
                    End Select
                    listboxResults.Items.Add(strErr)
                    Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.CalcError
                End If
            Next

            If bErrorHint Then
                listboxResults.Items.Add("")
                listboxResults.Items.Add(My.Resources.Resources.frmResult_Error_HelpICT)
                Me.arrResultTextType(listboxResults.Items.Count - 1) = enResultTextType.Help
            End If

            If bError = True Then
                listboxResults.Items.Add("")
                objBemessung.MovexConfig.Clear()
                objBemessung.MovexConfig.Add(New List(Of DictionaryEntry))
                objBemessung.MovexConfig(0).Add(New DictionaryEntry("Error", "No valid calculation"))
                _Calculation.ArtikelNummer = _Calculation.ArtikelNummer.Substring(0, _Calculation.ArtikelNummer.IndexOf("*"))
            End If

            ' Artikelnummer
            listboxResults.Items.Add("")
            listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcArtikelNummer.ToUpper)
            listboxResults.Items.Add("")
            strAusgabe = _Calculation.ArtikelNummer
            listboxResults.Items.Add(strAusgabe)
            strAusgabe = " / " & My.Resources.Resources.frmResult_cdcSysLaenge & " = " & String.Format("{0:F0}", objBemessung.Sl) & " mm"
            listboxResults.Items.Add(strAusgabe)
            listboxResults.Items.Add("")

            listboxResults.Items.Add("")
            listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcAllgemein.ToUpper)
            listboxResults.Items.Add("")


            ' Materialangabe
            Select Case objBemessung.MaterialIndex
                ' In this branch, a tube with MaterialIndex 1 gets the W1_4404_460 resource, while
                ' the Nd branch uses W1_4404_235.
                Case Is = 1
                    If objBemessung.VollstabOderRohrIndex = 0 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_W1_4462_460
                    If objBemessung.VollstabOderRohrIndex = 1 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_W1_4404_460
                Case Is = 0
                    ' The same threshold order as the DGew tests applies, here to M_erf: above 76
                    ' ends as S_470_N, above 12 as S_520_N, and otherwise S_355.
                    If objBemessung.VollstabOderRohrIndex = 0 And objBemessung.M_erf > 12 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_S_520_N
                    If objBemessung.VollstabOderRohrIndex = 0 And objBemessung.M_erf > 76 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_S_470_N
                    If objBemessung.VollstabOderRohrIndex = 0 And objBemessung.M_erf <= 12 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_S_355
                    If objBemessung.VollstabOderRohrIndex = 1 Then strAusgabe = My.Resources.Resources.frmResult_calcMaterial_S_355
            End Select
            listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterial & ": " & strAusgabe)

            ' Materialausführung
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.walzblank Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_walzblank
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.poliert Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_poliert
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_handpoliert
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_ep
            If objBemessung.MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then strAusgabe = My.Resources.Resources.frmResult_cdcMatAusfuehrung_sp
            listboxResults.Items.Add(My.Resources.Resources.frmResult_cdcMaterialAusfuehrung & ": " & strAusgabe)

            listboxResults.Items.Add("")
            listboxResults.Items.Add(My.Resources.Resources.frmResult_lblStreckgrenze & " : " & Format(objBemessung.fyk, "##,##0.0") & " " & My.Resources.Resources.frmResult_lblMassEinheit_Streckgrenze)
            listboxResults.Items.Add(My.Resources.Resources.frmResult_lblZugfestigkeit & " : " & Format(objBemessung.fuk, "##,##0.0") & " " & My.Resources.Resources.frmResult_lblMassEinheit_Zugfestigkeit)
            listboxResults.Items.Add(My.Resources.Resources.frmResult_lblEModul & " : " & Format(objBemessung.EMod, "##,##0.0") & " " & My.Resources.Resources.frmResult_lblMassEinheit_EModul)
            listboxResults.Items.Add("")
            ' The fork size is printed from M_erf both as the M size and as the diameter.
            listboxResults.Items.Add(My.Resources.Resources.frmResult_calcGabel & " : M" & Format(objBemessung.M_erf, "##,##0") & " ; " & My.Resources.Resources.frmResult_fi & "DT = " & Format(objBemessung.M_erf, "##,##0") & " mm")

            ' The ratio is computed here as Nz × gamma_f / Nz_res. With Nz 100, gamma_f 1.35 and
            ' Nz_res 200, this prints "67.50 %".
            listboxResults.Items.Add(My.Resources.Resources.frmResult_calcAuslastung & " : " & Format(objBemessung.Nz * objBemessung.gamma_f / objBemessung.Nz_res * 100, "##,##0.00") & " %")


        End If
        objBemessung = Nothing
    End Sub
    ''' <summary>
    ''' Runs when Show is first called. The resource tables of both calculations are set up, and a
    ''' placeholder line stays visible until an IsCalculated handler replaces the list.
    ''' </summary>
    Private Sub frmResult_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.SetFormsStrings()

        'listBoxResults
        listboxResults.Items.Clear()
        listboxResults.Items.Add(My.Resources.Resources.frmResult_InvalidResults)
    End Sub

    ''' <summary>
    ''' Calls SetKonfiguratorTabelle on both calculations, which is why Display assigns both fields
    ''' before Show.
    ''' </summary>
    Private Sub SetFormsStrings()
        _Calculation.SetKonfiguratorTabelle()
        _Calculation_DetanConfig.SetKonfiguratorTabelle()
    End Sub

    ''' <summary>
    ''' The list box passes index -1 when it has no item to paint. That value, and any index above
    ''' 100, is outside the array bounds, so the method returns without painting.
    ''' </summary>
    Private Sub ListBox1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles listboxResults.DrawItem
        If e.Index > arrResultTextType.GetUpperBound(0) _
        Or e.Index < arrResultTextType.GetLowerBound(0) Then Exit Sub

        ' Bounds
        Dim oBoundsRect As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        ' Painted in three steps: background first, then the text in the colour for its category,
        ' then the focus rectangle, so selection and focus stay visible over custom colours.
        e.DrawBackground()

        ' Text
        Select Case Me.arrResultTextType(e.Index)
            Case enResultTextType.Normal
                TextBrush = System.Drawing.Brushes.Black
                e.Graphics.DrawString(CType(listboxResults.Items(e.Index), String), e.Font, TextBrush, oBoundsRect)

            Case enResultTextType.Header
                TextBrush = System.Drawing.Brushes.Black
                e.Graphics.DrawString(CType(listboxResults.Items(e.Index), String), e.Font, TextBrush, oBoundsRect)

            Case enResultTextType.CalcError
                TextBrush = System.Drawing.Brushes.Red
                e.Graphics.DrawString(CType(listboxResults.Items(e.Index), String), e.Font, TextBrush, oBoundsRect)

            Case enResultTextType.Help
                TextBrush = System.Drawing.Brushes.Green
                ' A temporary bold italic font is created for each help line, and Using disposes
                ' it as soon as the text is drawn.
                Using NewFont As New Font(e.Font.FontFamily, e.Font.Size, FontStyle.Italic Or FontStyle.Bold)
                    e.Graphics.DrawString(CType(listboxResults.Items(e.Index), String), NewFont, TextBrush, oBoundsRect)
                End Using

            Case enResultTextType.Separator
                ' A separator ignores the item text and draws 36 "- " pairs (loop 0 to 35) with
                ' the brush left by the previous item.
                Dim myString As String = ""
                For iCount As Integer = 0 To 35
                    myString = myString & "- "
                Next
                e.Graphics.DrawString(myString, e.Font, TextBrush, oBoundsRect)

            Case enResultTextType.Info
                TextBrush = System.Drawing.Brushes.Green
                e.Graphics.DrawString(CType(listboxResults.Items(e.Index), String), e.Font, TextBrush, oBoundsRect)

            Case enResultTextType.Warning
                TextBrush = System.Drawing.Brushes.Blue
                e.Graphics.DrawString(CType(listboxResults.Items(e.Index), String), e.Font, TextBrush, oBoundsRect)

            Case Else  'Normal
                TextBrush = System.Drawing.Brushes.Black
                e.Graphics.DrawString(CType(listboxResults.Items(e.Index), String), e.Font, TextBrush, oBoundsRect)
        End Select

        e.DrawFocusRectangle()

    End Sub
    ''' <summary>
    ''' Writes Normal into all 101 slots. The handlers then mark only their message lines, so every
    ''' other line draws black.
    ''' </summary>
    Private Sub ResetResultTextTypes()
        For iCount As Integer = 0 To Me.arrResultTextType.GetLength(0) - 1
            Me.arrResultTextType(iCount) = enResultTextType.Normal
        Next
    End Sub

    ''' <summary>
    ''' Called for each item during measurement. Index 0 starts a new pass, so the scroll extent and
    ''' the stored maximum width begin again from zero and a shorter result can shrink them.
    ''' </summary>
    Private Sub ListBox1_MeasureItem(sender As Object, e As MeasureItemEventArgs) Handles listboxResults.MeasureItem

        Dim iRandbreite As Integer = 16

        If e.Index = 0 Then
            listboxResults.HorizontalExtent = 0
            MaxListBoxItemWidth = 0
        End If

        Dim itemSize As System.Drawing.SizeF
        itemSize = e.Graphics.MeasureString(CType(listboxResults.Items(e.Index), String), listboxResults.Font)
        ' The height is fixed to the list box's ItemHeight, so only the width varies between
        ' items.
        e.ItemHeight = listboxResults.ItemHeight

        ' The extent grows only for an item wider than the box, and only upward. For a 400-pixel
        ' box and a 520-pixel item, the extent becomes 536.
        If CInt(itemSize.Width) > listboxResults.Width Then
            If listboxResults.HorizontalExtent < CInt(itemSize.Width) Then
                listboxResults.HorizontalExtent = CInt(itemSize.Width) + iRandbreite
            End If
        End If

        ' Maximale Breite berechnen (für SizeChanged)
        If CInt(itemSize.Width) > MaxListBoxItemWidth Then
            MaxListBoxItemWidth = CInt(itemSize.Width)
        End If
    End Sub

    ''' <summary>
    ''' After a resize, the extent is set to the widest item plus 16 whenever that item no longer
    ''' fits. For example, at width 500 an item of 490 exceeds 484, so the extent becomes 506. This
    ''' handler never lowers the extent.
    ''' </summary>
    Sub ListBox1_SizeChanged(sender As Object, e As EventArgs) Handles listboxResults.SizeChanged

        Dim iRandbreite As Integer = 16


        If MaxListBoxItemWidth > listboxResults.Width - iRandbreite Then
            listboxResults.HorizontalExtent = MaxListBoxItemWidth + iRandbreite
        End If

    End Sub

    ''' <summary>
    ''' Darkens the system highlight colour by 75 in each channel, clamping at 0. Highlight (0, 120,
    ''' 215) becomes (0, 45, 140), with full opacity from FromArgb.
    ''' </summary>
    Private Shared Function GetTitleTextColor() As System.Drawing.Color
        Dim highlightColor As Color

        highlightColor = SystemColors.Highlight
        Dim Shade As Integer = -75
        Dim r, g, b As Integer
        r = highlightColor.R + Shade
        If r < 0 Then r = 0
        g = highlightColor.G + Shade
        If g < 0 Then g = 0
        b = highlightColor.B + Shade
        If b < 0 Then b = 0
        Return System.Drawing.Color.FromArgb(r, g, b)

    End Function

    ''' <summary>
    ''' Keeps the label text indented by two spaces. Setting Text raises this handler again, but the
    ''' new text already starts with the prefix, so the second call changes nothing and the
    ''' recursion ends. For example, "Results" becomes "  Results".
    ''' </summary>
    Private Sub lblResultsViewMode_TextChanged(sender As Object, e As EventArgs) Handles lblResultsViewMode.TextChanged
        Dim lead As String = "  "
        If Not lblResultsViewMode.Text.StartsWith(lead) Then
            lblResultsViewMode.Text = lead & lblResultsViewMode.Text
        End If
    End Sub

End Class
