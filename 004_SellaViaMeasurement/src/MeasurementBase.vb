Imports System.Globalization
Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' Base of the measurement classes: the value is kept in the base unit (the unit with Factor 1)
''' and read or written in any unit of the measure through Value(unit), e.g. l(Linear.cm) = 250.
''' </summary>
<Serializable()> _
Public MustInherit Class MeasurementBase(Of TMeasure As {MeasurementBase(Of TMeasure, TUnit), New}, TUnit As MeasurementUnit)

	Private _BaseValue As Double

	Public Sub New()
	End Sub

	Default Public Property Value(ByVal unit As TUnit) As Double
		Get
			Return unit.FromBaseunit(_BaseValue)
		End Get
		Set(ByVal value As Double)
			_BaseValue = unit.ToBaseunit(value)
		End Set
	End Property

	''' <summary>
	''' Reads "&lt;number&gt; &lt;unit symbol&gt;", e.g. "2,5 m" or "250mm": the unit is one of the
	''' measure's shared units, found by its Symbol; "." and "," both serve as decimal separator.
	''' </summary>
	Public Shared Function Parse(ByVal text As String) As TMeasure
		Dim m As Match = Regex.Match(text, "^\s*(-?\d+(?:[.,]\d+)?)\s*(.*?)\s*$")
		If m.Success Then
			For Each field As FieldInfo In GetType(TMeasure).GetFields(BindingFlags.Public Or BindingFlags.Static)
				Dim unit As TUnit = TryCast(field.GetValue(Nothing), TUnit)
				If unit IsNot Nothing AndAlso unit.Symbol = m.Groups(2).Value Then
					Dim result As New TMeasure()
					result(unit) = Double.Parse(m.Groups(1).Value.Replace(",", "."), CultureInfo.InvariantCulture)
					Return result
				End If
			Next
		End If
		Throw New FormatException(String.Format("<{0}> is no {1} with a known unit.", text, GetType(TMeasure).Name))
	End Function

	''' <summary>
	''' The value in unit, followed by the unit's symbol when showUnitSymbol is set.
	''' </summary>
	Public Overridable Overloads Function ToString(ByVal unit As TUnit, ByVal showUnitSymbol As Boolean) As String
		If showUnitSymbol Then
			Return String.Format("{0} {1}", Me(unit), unit.Symbol)
		Else
			Return String.Format("{0}", Me(unit))
		End If
	End Function

End Class
