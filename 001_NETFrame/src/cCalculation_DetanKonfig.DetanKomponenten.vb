' Builds the component list for the current position's Detan configuration. GetDetanKomponenten
' chooses a builder by configuration type and replaces liDetanKomponenten with that builder's
' result. The rod, cross-bracing and circular-plate builders add entries with an empty order
' number, taking their texts from the Einzelstabsystem helpers. The accessory builder fills in an
' order number and a detail string, records the article number in arlArtikelNummer, and rebuilds
' the Movex configuration from it.
Imports System.Security
Imports DetanValid
Imports DetanValid.enErrorType

Partial Public Class cCalculation_DetanKonfig
  Inherits SellaVia.CalculationBasis



#Region "Events"
  Delegate Sub Calculated_DetanKonfigEventHandler()

#End Region


#Region "Declarations"



#End Region

#Region "Function"
  ''' <summary>
  ''' Maps the selected accessory to its localized resource text by comparing the enum value's name
  ''' as a string. Renaming an enum member therefore silently falls through to the empty result. The
  ''' resource names do not always mirror the case names (for example, Bolzen uses the Pin text and
  ''' Kreisscheibe uses radKreisscheibe), so each pairing has to be kept explicit.
  ''' </summary>
  Private Function GetBezeichnung_Zubehor() As String

    Dim ObjCfg As cZubehor = PositionData.DetanConfig.Zubehor

    Dim strOut As String = String.Empty


    Select Case ObjCfg.Zubehorteil.ToString
      Case "AnschlussSet_Linksgewinde"
        strOut = My.Resources.frmInput_Manuell_AnschlussSet_Linksgewinde
      Case "AnschlussSet_Rechtsgewinde"
        strOut = My.Resources.frmInput_Manuell_AnschlussSet_Rechtsgewinde
      Case "MuffenSet_OhneSegel"
        strOut = My.Resources.frmInput_Manuell_MuffenSet
      Case "MuffenSet_MitSegel"
        strOut = My.Resources.frmInput_Manuell_MuffenSet_MitSegel
      Case "MuffenSet_Vorspannmuffe"
        strOut = My.Resources.frmInput_Manuell_MuffenSet_Vorspannmuffe
      Case "KreuzmuffenSet"
        strOut = My.Resources.frmInput_Manuell_KreuzMuffenSet
      Case "Hakenschluessel"
        strOut = My.Resources.frmInput_Manuell_Hakenschluessel
      Case "Bolzen"
        strOut = My.Resources.frmInput_Manuell_Pin
      Case "Kontermutter_Linksgewinde"
        strOut = My.Resources.frmInput_Manuell_Kontermutter_Linksgewinde
      Case "Kontermutter_Rechtsgewinde"
        strOut = My.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde
      Case "Kontermutter_Linksgewinde_Lang"
        strOut = My.Resources.frmInput_Manuell_Kontermutter_Linksgewinde_Lang
      Case "Kontermutter_Rechtsgewinde_Lang"
        strOut = My.Resources.frmInput_Manuell_Kontermutter_Rechtsgewinde_Lang
      Case "Dichtung_Flachdichtung"
        strOut = My.Resources.frmInput_Manuell_Flachdichtung
      Case "Dichtung_Runddichtung"
        strOut = My.Resources.frmInput_Manuell_Runddichtung
      Case "Sicherungsring"
        strOut = My.Resources.frmInput_Manuell_Sicherungsring
      Case "Muffe_OhneSegel"
        strOut = My.Resources.frmInput_Manuell_Muffe_OhneSegel
      Case "Muffe_MitSegel"
        strOut = My.Resources.frmInput_Manuell_Muffe_MitSegel
      Case "Muffe_Vorspannmuffe"
        strOut = My.Resources.frmInput_Manuell_Vorspannmuffe
      Case "Kreuzmuffe"
        strOut = My.Resources.frmInput_Manuell_Kreuzmuffe
      Case "Gabelstueck_Linksgewinde"
        strOut = My.Resources.frmInput_Manuell_Gabelstueck_Linksgewinde
      Case "Gabelstueck_Rechtsgewinde"
        strOut = My.Resources.frmInput_Manuell_Gabelstueck_Rechtsgewinde
      Case "Zugstab"
        strOut = My.Resources.frmInput_Manuell_Zugstab
      Case "Kreisscheibe"
        strOut = My.Resources.frmInput_Manuell_radKreisscheibe
      Case "Spaten"
        strOut = My.Resources.frmInput_Manuell_Spaten
      Case "Isolierscheibe"
        strOut = My.Resources.frmInput_Manuell_Isolierscheibe
      ' Any accessory not listed returns an empty string.
      Case Else

    End Select


    Return strOut

  End Function


#End Region

#Region "Sub"

  ''' <summary>
  ''' Clear empties the list object held before the call, and any branch then swaps in a new list,
  ''' so anyone still holding the old reference sees it empty. For configuration types not listed,
  ''' the field stays as that cleared list.
  ''' </summary>
  Private Sub GetDetanKomponenten()

    liDetanKomponenten.Clear()

    With PositionData.DetanConfig
      Select Case .ConfigType
        Case enDetanConfigType.MuffenStab
          liDetanKomponenten = GetDetanKomponenten_Einzelstabsystem()
        Case enDetanConfigType.Kreuzverband
          liDetanKomponenten = GetDetanKomponenten_Kreuzverband()
        Case enDetanConfigType.Kreisscheibe
          liDetanKomponenten = GetDetanKomponenten_Kreisscheibe()
        ' The Gabelstueck type is built from the accessory configuration, not from a rod layout.
        Case enDetanConfigType.Gabelstueck
          liDetanKomponenten = GetDetanKomponenten_Zubehor()

        Case Else


      End Select

    End With


  End Sub

  ''' <summary>
  ''' Always exactly one entry, the circular plate, using the same text helpers as the rod system.
  ''' </summary>
  Private Function GetDetanKomponenten_Kreisscheibe() As List(Of cDetanKomponent)
    Dim ObjCfg As cKreisscheibe = PositionData.DetanConfig.Kreisscheibe
    Dim li As New List(Of cDetanKomponent)

    li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.Kreisscheibe), GetMaterial_Einzelstabsystem(enZubehorteil.Kreisscheibe), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.Kreisscheibe)))

    Return li
  End Function

  ''' <summary>
  ''' Entries come in a fixed order: rod, left-hand and right-hand connection sets, at most one
  ''' sleeve set, then the cross connection part.
  ''' </summary>
  Private Function GetDetanKomponenten_Kreuzverband() As List(Of cDetanKomponent)
    Dim ObjCfg As cKreuzverband = PositionData.DetanConfig.Kreuzverband
    Dim li As New List(Of cDetanKomponent)

    li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.Zugstab), GetMaterial_Einzelstabsystem(enZubehorteil.Zugstab), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.Zugstab)))
    li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.AnschlussSet_Linksgewinde), GetMaterial_Einzelstabsystem(enZubehorteil.AnschlussSet_Linksgewinde), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.AnschlussSet_Linksgewinde)))
    li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.AnschlussSet_Rechtsgewinde), GetMaterial_Einzelstabsystem(enZubehorteil.AnschlussSet_Rechtsgewinde), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.AnschlussSet_Rechtsgewinde)))

    ' Any nonzero count adds one set, and only for the Standardmuffe and Vorspannmuffe types;
    ' other sleeve types add nothing here.
    If ObjCfg.MuffenAnzahl <> 0 Then
      If ObjCfg.Muffentyp = enMuffentyp.Standardmuffe Then
        li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.MuffenSet_OhneSegel), GetMaterial_Einzelstabsystem(enZubehorteil.MuffenSet_OhneSegel), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.MuffenSet_OhneSegel)))

      ElseIf ObjCfg.Muffentyp = enMuffentyp.Vorspannmuffe Then
        li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.MuffenSet_Vorspannmuffe), GetMaterial_Einzelstabsystem(enZubehorteil.MuffenSet_Vorspannmuffe), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.MuffenSet_Vorspannmuffe)))

      End If

    End If

    ' A cross connection of any other kind adds no entry.
    If ObjCfg.KreuzVerbindung = enKreuzVerbindung.Kreisscheibe Then
      li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.Kreisscheibe), GetMaterial_Einzelstabsystem(enZubehorteil.Kreisscheibe), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.Kreisscheibe)))

    ElseIf ObjCfg.KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then
      li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.KreuzmuffenSet), GetMaterial_Einzelstabsystem(enZubehorteil.KreuzmuffenSet), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.KreuzmuffenSet)))

    End If


    Return li

  End Function


  ''' <summary>
  ''' Always adds the rod. Connection sets go on both sides when a circular plate or cross sleeve is
  ''' used, or when forks are configured on both ends; otherwise there are none. Then one sleeve set
  ''' is added per distinct sleeve type among the first MuffenAnzahl entries. For example, types
  ''' {Standardmuffe, Vorspannmuffe, Standardmuffe} with a count of 3 add MuffenSet_OhneSegel and
  ''' MuffenSet_Vorspannmuffe once each.
  ''' </summary>
  Private Function GetDetanKomponenten_Einzelstabsystem() As List(Of cDetanKomponent)
    Dim ObjCfg As cEinzelstabsystem = PositionData.DetanConfig.Einzelstabsystem
    Dim li As New List(Of cDetanKomponent)

    li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.Zugstab), GetMaterial_Einzelstabsystem(enZubehorteil.Zugstab), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.Zugstab)))

    If ObjCfg.MitKreisscheibe Or ObjCfg.MitKreuzmuffe Then
      'AnschlussSet auf beiden Seiten!

      li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.AnschlussSet_Linksgewinde), GetMaterial_Einzelstabsystem(enZubehorteil.AnschlussSet_Linksgewinde), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.AnschlussSet_Linksgewinde)))
      li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.AnschlussSet_Rechtsgewinde), GetMaterial_Einzelstabsystem(enZubehorteil.AnschlussSet_Rechtsgewinde), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.AnschlussSet_Rechtsgewinde)))

    Else

      If ObjCfg.GabelKonfig = enGabelConfig.Beide Then
        'Gabel jeweils auf der Gegenüberliegenden Stabseite
        li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.AnschlussSet_Linksgewinde), GetMaterial_Einzelstabsystem(enZubehorteil.AnschlussSet_Linksgewinde), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.AnschlussSet_Linksgewinde)))
        li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.AnschlussSet_Rechtsgewinde), GetMaterial_Einzelstabsystem(enZubehorteil.AnschlussSet_Rechtsgewinde), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.AnschlussSet_Rechtsgewinde)))

      Else
        'Anschlussset entfällt
        'bei MuffenKonfig GabelX und GabelY

      End If
    End If

    ' A count of zero or less skips all sleeve sets.
    If ObjCfg.MuffenAnzahl > 0 Then

      Dim mit_Standardmuffe As Boolean = False
      Dim mit_StandardmuffeMitSegel As Boolean = False
      Dim mit_Vorspannmuffe As Boolean = False
      ' Reads indexes 0 to MuffenAnzahl - 1, so arrMuffentyp must hold at least that many
      ' elements.
      For i As Integer = 0 To ObjCfg.MuffenAnzahl - 1
        If ObjCfg.arrMuffentyp(i) = enMuffentyp.Standardmuffe Then
          mit_Standardmuffe = True
          Exit For
        End If
      Next i


      For i As Integer = 0 To ObjCfg.MuffenAnzahl - 1
        If ObjCfg.arrMuffentyp(i) = enMuffentyp.StandardmuffeMitSegel Then
          mit_StandardmuffeMitSegel = True
          Exit For
        End If
      Next i
      For i As Integer = 0 To ObjCfg.MuffenAnzahl - 1
        If ObjCfg.arrMuffentyp(i) = enMuffentyp.Vorspannmuffe Then
          mit_Vorspannmuffe = True
          Exit For
        End If
      Next i

      ' Each sleeve type yields at most one set, however many sleeves of that type there are.
      If mit_Standardmuffe Then
        li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.MuffenSet_OhneSegel), GetMaterial_Einzelstabsystem(enZubehorteil.MuffenSet_OhneSegel), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.MuffenSet_OhneSegel)))
      End If
      If mit_StandardmuffeMitSegel Then
        li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.MuffenSet_MitSegel), GetMaterial_Einzelstabsystem(enZubehorteil.MuffenSet_MitSegel), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.MuffenSet_MitSegel)))
      End If

      If mit_Vorspannmuffe Then
        li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.MuffenSet_Vorspannmuffe), GetMaterial_Einzelstabsystem(enZubehorteil.MuffenSet_Vorspannmuffe), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.MuffenSet_Vorspannmuffe)))
      End If

    End If

    ' This check and the cross-sleeve check are independent, so both parts can be added.
    If ObjCfg.MitKreisscheibe Then
      li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.Kreisscheibe), GetMaterial_Einzelstabsystem(enZubehorteil.Kreisscheibe), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.Kreisscheibe)))
    End If

    If ObjCfg.MitKreuzmuffe Then
      li.Add(New cDetanKomponent("", GetBezeichnung_Einzelstabsystem(enZubehorteil.KreuzmuffenSet), GetMaterial_Einzelstabsystem(enZubehorteil.KreuzmuffenSet), GetMatAusfuehrung_Einzelstabsystem(enZubehorteil.KreuzmuffenSet)))

    End If

    Return li

  End Function

  ''' <summary>
  ''' Produces a single component from the accessory helpers. It then rebuilds arlArtikelNummer and
  ''' the Movex configuration from scratch, so after this call each holds exactly the entry derived
  ''' from this component.
  ''' </summary>
  Private Function GetDetanKomponenten_Zubehor() As List(Of cDetanKomponent)

    Dim liKomp As New List(Of cDetanKomponent)

    liKomp.Add(New cDetanKomponent(GetBestellNr_Zubehor, GetBezeichnung_Zubehor, GetMaterial_Zubehor, GetMatAusfuehrung_Zubehor, GetDetailString_ZU(PositionData)))

    arlArtikelNummer.Clear()
    'Vergleich mit originalfunktion
    arlArtikelNummer.Add(liKomp(liKomp.Count - 1).BestellNr & " *" & liKomp(liKomp.Count - 1).DetailString & "*")


    'Movex-Konfig hinzufügen
    PositionData.DetanConfig.MovexConfig.Clear()
    With PositionData.DetanConfig.MovexConfig
      .Add(GetMovexConfig_ZU(PositionData, arlArtikelNummer.Item(arlArtikelNummer.Count - 1)))
      ' Adds the piece count as the second item of the configuration just added, after its first
      ' entry.
      .Item(.Count - 1).Insert(1, New DictionaryEntry("Stueck", PositionData.Anzahl * 1))

    End With


    Return liKomp

  End Function

#End Region


End Class
