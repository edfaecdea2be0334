''' <summary>
''' Plain field container: steel, walzblank, diameter 10, height and width 1000, no cross
''' connection, zero MuffenAnzahl.
''' </summary>
Public Class cKreuzverband
  Public Material As enMaterial = enMaterial.Stahl
  Public MatAusfuehrung As enMaterialAusfuehrung = enMaterialAusfuehrung.walzblank
  Public StabDurchmesser As Integer = 10
  Public Hoehe As Single = 1000
  Public Breite As Single = 1000
  Public KreuzVerbindung As enKreuzVerbindung = enKreuzVerbindung.Keine
  Public MuffenAnzahl As Integer = 0
  Public Muffentyp As enMuffentyp = enMuffentyp.Standardmuffe
End Class
