' Declares only enumerations, with no logic: two print-mode selectors and the option lists for the
' DETAN configuration. No member has an explicit value, so each takes an Integer counting up from
' 0 in declaration order. Inserting or reordering members therefore shifts the numbers of all
' later members wherever they are stored or compared as integers.
Imports meldeFen
Imports System.Windows.Forms
#Region "Configuration-data per Selection"
#End Region

#Region "Print-Handling"
Public Enum enPrintControllerType
    PagePreview
    PagePrinting
End Enum
Public Enum enPrevGraphicsMode
    screen
    print
End Enum
#End Region

#Region "DETAN Konfiguration"
Public Enum enDetanConfigType
    MuffenStab
    Kreuzverband
    Kreisscheibe
    Gabelstueck
End Enum

Public Enum enZubehorGruppe
    AnschlussSet
    MuffenSet
    KreuzmuffenSet
    Muffe
    Kreuzmuffe
    Gabelstueck
    Bolzen
    Kontermutter
    Dichtung
    Sicherungsring
    Hakenschluessel
    Isolierscheibe
End Enum

''' <summary>
''' Keine is declared last, so its value is 9, not 0. A default-initialised variable of this type
''' holds Linksgewinde, not Keine.
''' </summary>
Public Enum enZubehorOption
    Linksgewinde

    Rechtsgewinde

    Linksgewinde_Lang

    Rechtsgewinde_Lang

    OhneSegel

    MitSegel

    Vorspannmuffe

    Flachdichtung

    Runddichtung

    Keine
End Enum

''' <summary>
''' Most member names join an enZubehorGruppe name and, where one applies, an enZubehorOption name
''' with an underscore, such as Dichtung_Flachdichtung. The values still run 0 to 23 by position and
''' are not taken from either of those enums.
''' </summary>
Public Enum enZubehorteil

    AnschlussSet_Linksgewinde
    AnschlussSet_Rechtsgewinde
    MuffenSet_OhneSegel
    MuffenSet_MitSegel
    MuffenSet_Vorspannmuffe
    KreuzmuffenSet
    Hakenschluessel
    Bolzen

    Kontermutter_Linksgewinde
    Kontermutter_Rechtsgewinde
    Kontermutter_Linksgewinde_Lang
    Kontermutter_Rechtsgewinde_Lang

    Dichtung_Flachdichtung
    Dichtung_Runddichtung
    Sicherungsring

    Muffe_OhneSegel
    Muffe_MitSegel
    Muffe_Vorspannmuffe

    Kreuzmuffe

    Gabelstueck_Linksgewinde
    Gabelstueck_Rechtsgewinde
    Zugstab
    Kreisscheibe

    Isolierscheibe
End Enum

Public Enum enVerteilungsTyp
    Gleichmaessig
    Frei
End Enum

Public Enum enMaterial
    Stahl
    Duplexstahl
    Edelstahl
End Enum
Public Enum enMaterialAusfuehrung
    walzblank
    feuerverzinkt
    elektropoliert
    satinpoliert
    handpoliert
    poliert
End Enum

Public Enum enMuffentyp
    Standardmuffe
    StandardmuffeMitSegel
    Vorspannmuffe
End Enum

''' <summary>
''' Keine comes first here, so an unset value of this type reads as Keine (0).
''' </summary>
Public Enum enKreuzVerbindung
    Keine
    Kreisscheibe
    Kreuzmuffe
End Enum
Public Enum enGabelConfig
    Keine
    Beide
    GaSp
    SpGa
    SpSp
End Enum
Public Enum enGewindelaengeModus
    standard
    lang
    sonder
End Enum
Public Enum enRohrModus
    standard
    sonder
End Enum
''' <summary>
''' ohne is 0, so it is the default value of this type.
''' </summary>
Public Enum enGewindetyp
    ohne
    linksgewinde
    rechtsgewinde
End Enum

''' <summary>
''' The country members take 0 to 10 and UserInput is 11. A default value of this type is Germany.
''' </summary>
Public Enum enCalculationNorm
    Germany
    UK
    France
    Poland
    Netherlands
    Czechia
    Spain
    Italy
    Sweden
    Denmark
    Finland
    UserInput
End Enum

Public Enum enPositionType
    Bemessung
    Konfiguration
End Enum

Public Enum enPreviewType
    Bemessung_StabRohr
    Konfig_Einzelstabsystem
    Konfig_Kreisscheibe
    Konfig_Kreuzverband
    Konfig_Zubehor
End Enum
#End Region
