''' <summary>
''' Plain public fields with no logic or defaults beyond Nothing.
''' </summary>
Public Class cDetanKonfigurator

  Public ArtikelNummerStamm As String
  Public AliasNummer As String
  Public Material As String
  Public Oberflaeche As String
  Public Groesse As String
  Public Bezeichnung As String

End Class
