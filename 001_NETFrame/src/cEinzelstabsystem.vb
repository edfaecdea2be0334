''' <summary>
''' Holds the settings of one configuration kind as public fields with defaults: steel, walzblank,
''' diameter 10 and system length 1000.
''' </summary>
Public Class cEinzelstabsystem
  Public Material As enMaterial = enMaterial.Stahl
  Public MatAusfuehrung As enMaterialAusfuehrung = enMaterialAusfuehrung.walzblank
  Public StabDurchmesser As Integer = 10
  Public SysLaenge As Single = 1000
  Public GabelKonfig As enGabelConfig = enGabelConfig.Beide
  ''' <summary>
  ''' Each _1/_2 pair holds one setting twice: standard mode and length 100 for both, linksgewinde
  ''' for _1 and rechtsgewinde for _2.
  ''' </summary>
  Public GewindelaengeModus_1 As enGewindelaengeModus = enGewindelaengeModus.standard
  Public GewindelaengeModus_2 As enGewindelaengeModus = enGewindelaengeModus.standard
  Public Gewindelaenge_1 As Integer = 100
  Public Gewindelaenge_2 As Integer = 100
  Public Gewindetyp_1 As enGewindetyp = enGewindetyp.linksgewinde
  Public Gewindetyp_2 As enGewindetyp = enGewindetyp.rechtsgewinde
  Public MitKreisscheibe As Boolean = False
  Public MitKreuzmuffe As Boolean = False
  Public MuffenAnzahl As Integer = 0
  ''' <summary>
  ''' A VB array bound of 2 gives three slots, indices 0 to 2.
  ''' </summary>
  Public arrMuffentyp(2) As enMuffentyp
  Public TeilLaengenVerteilung As enVerteilungsTyp = enVerteilungsTyp.Gleichmaessig
  ''' <summary>
  ''' A bound of 3 gives four part lengths; arrTeillaengenSperre is a parallel flag array of the
  ''' same size.
  ''' </summary>
  Public arrTeillaengen(3) As Single
  Public arrTeillaengenSperre(3) As Boolean
  Public TeillaengenAnzahl As Integer = 0

End Class
