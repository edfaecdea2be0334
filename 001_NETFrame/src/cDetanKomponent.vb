''' <summary>
''' Holds one component line: order number, description, material, material finish and detail text.
''' The four-argument constructor leaves DetailString as Nothing. The accessory builder reads
''' BestellNr and DetailString to form the article number.
''' </summary>
Public Class cDetanKomponent

  Public BestellNr As String
  Public Bezeichnung As String
  Public Material As String
  Public MatAusfuehrung As String
  Public DetailString As String

  Public Sub New(bestellNr As String, bezeichnung As String, material As String, matAusfuehrung As String)
    Me.BestellNr = bestellNr
    Me.Bezeichnung = bezeichnung
    Me.Material = material
    Me.MatAusfuehrung = matAusfuehrung
  End Sub


  Public Sub New(bestellNr As String, bezeichnung As String, material As String, matAusfuehrung As String, detailString As String)
    Me.BestellNr = bestellNr
    Me.Bezeichnung = bezeichnung
    Me.Material = material
    Me.MatAusfuehrung = matAusfuehrung
    Me.DetailString = detailString
  End Sub

End Class
