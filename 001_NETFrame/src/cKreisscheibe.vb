''' <summary>
''' Holds settings with up to eight angle entries and matching lock flags, defaulting to steel,
''' diameter 10 and two holes.
''' </summary>
Public Class cKreisscheibe
  Public Material As enMaterial = enMaterial.Stahl
  Public MatAusfuehrung As enMaterialAusfuehrung = enMaterialAusfuehrung.walzblank
  Public StabDurchmesser As Integer = 10
  Public LoecherAnzahl As Integer = 2
  Public WinkelVerteilung As enVerteilungsTyp = enVerteilungsTyp.Gleichmaessig
  Public arrWinkel(7) As Single
  Public arrWinkelSperre(7) As Boolean ' für max. 8 Löcher

  ''' <summary>
  ''' Presets the two angles that match the default hole count.
  ''' </summary>
  Public Sub New()
    arrWinkel(0) = 180
    arrWinkel(1) = 180
  End Sub
End Class
