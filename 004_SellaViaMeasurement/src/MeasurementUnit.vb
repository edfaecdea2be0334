''' <summary>
''' Holds a unit's symbol, display name and linear conversion from its measurement's base unit: a
''' value in the unit equals base × Factor + Offset, and ToBaseunit inverts that.
''' </summary>
<Serializable()> _
Public MustInherit Class MeasurementUnit
	Public ReadOnly Factor As Double
	Public ReadOnly Offset As Double


	''' <summary>
	''' Omitting the offset gives a pure scale conversion, which every unit in the measurement
	''' classes uses.
	''' </summary>
	Protected Sub New(ByVal symbol As String, ByVal localName As String, ByVal factor As Double)
		Me.New(symbol, localName, factor, 0.0)
	End Sub

	Protected Sub New(ByVal symbol As String, ByVal localName As String, ByVal factor As Double, ByVal offset As Double)
		Me.Symbol = symbol
		Me.Name = localName
		Me.Factor = factor
		Me.Offset = offset
	End Sub

	Public ReadOnly Name As String
	Public ReadOnly Symbol As String


	''' <summary>
	''' Example with Linear.cm (factor 100): 250 cm gives (250 − 0) / 100 = 2.5 m.
	''' </summary>
	Public Overridable Function ToBaseunit(ByVal value As Double) As Double
		Return (value - Offset) / Factor
	End Function

	Public Overridable Function FromBaseunit(ByVal value As Double) As Double
		Return value * Factor + Offset
	End Function
End Class


''' <summary>
''' The type argument ties a unit to its measurement class; MeasurementConverter reads it back with
''' GetGenericArguments.
''' </summary>
<Serializable()> _
Public Class MeasurementUnit(Of TMeasureType)
	Inherits MeasurementUnit

	Public Sub New(ByVal symbol As String, ByVal localName As String, ByVal factor As Double)
        MyBase.New(symbol, localName, factor)
	End Sub

	Public Sub New(ByVal symbol As String, ByVal localName As String, ByVal factor As Double, ByVal offset As Double)
        MyBase.New(symbol, localName, factor, offset)
	End Sub
End Class
