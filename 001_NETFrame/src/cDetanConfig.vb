''' <summary>
''' Gathers one settings object for each configuration kind, plus ConfigType (MuffenStab by default)
''' and MovexConfig, a list of lists of key/value entries.
''' </summary>
Public Class cDetanConfig
  Public ConfigType As enDetanConfigType = enDetanConfigType.MuffenStab
  Public Einzelstabsystem As New cEinzelstabsystem
  Public Kreuzverband As New cKreuzverband
  Public Kreisscheibe As New cKreisscheibe
  Public Zubehor As New cZubehor
  Public MovexConfig As New List(Of List(Of DictionaryEntry))
End Class
