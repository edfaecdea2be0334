' Length measurement stored in metres, where each unit's factor is how many of that unit make one
' metre. Parse accepts feet-and-inch text marked with ' and '', sums the pieces in centimetres and
' stores the total through the centimetre unit; text without an apostrophe goes to the base
' parser. ToString picks a number format by the unit's display name.
Imports System.Text.RegularExpressions

<Serializable()> _
Public Class Linear
	Inherits MeasurementBase(Of Linear, MeasurementUnit(Of Linear))

	Public Shared ReadOnly m As New MeasurementUnit(Of Linear)("m", "Meter", 1.0#)
	Public Shared ReadOnly cm As New MeasurementUnit(Of Linear)("cm", "Zentimeter", 100.0#)
	Public Shared ReadOnly mm As New MeasurementUnit(Of Linear)("mm", "Millimeter", 1000.0#)
	Public Shared ReadOnly km As New MeasurementUnit(Of Linear)("km", "Kilometer", 0.001)
	Public Shared ReadOnly [µm] As New MeasurementUnit(Of Linear)("µm", "Mikrometer", 1000000.0#)
	Public Shared ReadOnly Inch As New MeasurementUnit(Of Linear)("inch", "Zoll", 39.37007874015748)
	Public Shared ReadOnly Feet As New MeasurementUnit(Of Linear)("ft", "Fuß", 3.2808398950131235)
	Public Shared ReadOnly Yard As New MeasurementUnit(Of Linear)("yard", "Yard", 1.0936132983377078)
	Public Shared ReadOnly Mile As New MeasurementUnit(Of Linear)("mi", "Landmeile", 0.0006215040397762585)
	Public Shared ReadOnly NauticalMile As New MeasurementUnit(Of Linear)("nm", "Nautische Meile", 0.0005399276496949409)
	Public Shared ReadOnly Point As New MeasurementUnit(Of Linear)("pt", "Punkt", 2834.645669291339)

#Region "Parse"

	''' <summary>
	''' Any apostrophe selects the imperial path; every failure there, including the leftover-text
	''' exception thrown inside the Try, leaves as an ApplicationException wrapping the cause.
	''' </summary>
	Overloads Shared Function Parse(ByVal text As String) As Linear
		If text.Contains("'") Then
			Try
				' Each consumed number is deleted from this copy, so anything left besides marks
				' and spaces shows that part of the input was not parsed.
				Dim removedText As String = text

				' The trailing space lets a final single foot mark satisfy the look-ahead (?=[^']),
				' which keeps feet apart from inches without taking the next character.
				text += " "

				' The alternatives match decimal feet, feet with a fraction, decimal inches and
				' inches with a fraction; a fraction may follow a whole number and sit in
				' parentheses.
				Dim pattern As String = "(\d+[,|\.]?\d*'(?=[^']))|(\d*\s*\(*\d+\/\d+\)*'(?=[^']))|(\d+[,|\.]?\d*'')|(\d*\s*\(*\d+\/\d+\)*'')"
				Dim words As New Regex(pattern)
				Dim val As Double = 0.0
				For Each m As Match In words.Matches(text)
					Dim t As String = m.Value
					' Inches convert at 2.54 cm and feet at 30.48 cm; a doubled mark means inches.
					Dim factor As Double = 2.54
					If Not t.Contains("''") Then
						factor = 30.48
					End If

					Dim nPattern As String = "\(*\d+\/\d+\)*"
					Dim mValue As Double = 0.0
					' The fraction is read first and cut out of t so the whole-number search below
					' cannot take its numerator: 3 1/2'' gives 0.5, then 3, so 3.5 × 2.54 = 8.89
					' cm.
					Dim value As Match = Regex.Match(t, nPattern)
					If value.Success Then
						removedText = New Regex(Regex.Escape(value.Value)).Replace(removedText, "", 1)
						t = t.Replace(value.Value, "")

						Dim split As String() = value.Value.Replace("(", "").Replace(")", "").Trim().Split("/"c)
						If split.Length = 2 Then
							mValue = CDbl(split(0)) / CDbl(split(1))
						End If
					End If

					nPattern = "\d+[,|\.]?\d*"
					value = Regex.Match(t, nPattern)
					If value.Success Then
						removedText = New Regex(Regex.Escape(value.Value)).Replace(removedText, "", 1)

						mValue += CDbl(value.Value)
					End If


					mValue *= factor
					val += mValue
				Next m
				removedText = removedText.Replace("'", "").Replace(" ", "")

				' Example: "5' 3 1/2''" gives 152.4 + 8.89 = 161.29 cm, and only marks and spaces
				' remain, so the value is accepted.
				If removedText.Length = 0 Then
					Dim l As New Linear()
					l(Linear.cm) = val

					Return l
				Else
					Throw New ApplicationException(String.Format("The expression <{0}> could not be fully evaluated.", text.Trim()))
				End If
			Catch exp As Exception
				Throw New ApplicationException(String.Format("Conversion of the strings <{0}> is not possible.", text.Trim()), exp)
			End Try
		Else
			Return MeasurementBase(Of Linear, MeasurementUnit(Of Linear)).Parse(text)
		End If
	End Function

	''' <summary>
	''' Any exception becomes False with result set to Nothing.
	''' </summary>
	Overloads Shared Function TryParse(ByVal text As String, ByRef result As Linear) As Boolean
		Try
			result = Linear.Parse(text)
			Return True
		Catch exp As Exception
			result = Nothing
			Return False
		End Try
	End Function

#End Region

#Region "ToString"

	''' <summary>
	''' Units are matched by display name: millimetres show no decimals, centimetres and inches at
	''' most one, metres at most two, others the default Double text; 0.1234 m prints "0.12 m" in
	''' metres.
	''' </summary>
	Overrides Function ToString(ByVal unit As MeasurementUnit(Of Linear), ByVal showUnitSymbol As Boolean) As String
		Select Case unit.Name
			Case "Millimeter"
				If showUnitSymbol Then
					Return String.Format("{0:f0} {1}", Me(unit), unit.Symbol)
				Else
					Return String.Format("{0:f0}", Me(unit))
				End If

			Case "Zentimeter"
				If showUnitSymbol Then
					Return String.Format("{0:0.#} {1}", Me(unit), unit.Symbol)
				Else
					Return String.Format("{0:0.#}", Me(unit))
				End If

			Case "Meter"
				If showUnitSymbol Then
					Return String.Format("{0:0.##} {1}", Me(unit), unit.Symbol)
				Else
					Return String.Format("{0:0.##}", Me(unit))
				End If

			Case "Zoll"
				If showUnitSymbol Then
					Return String.Format("{0:0.#} {1}", Me(unit), unit.Symbol)
				Else
					Return String.Format("{0:0.#}", Me(unit))
				End If

			Case Else
				If showUnitSymbol Then
					Return String.Format("{0} {1}", Me(unit), unit.Symbol)
				Else
					Return String.Format("{0}", Me(unit))
				End If
		End Select
	End Function

#End Region

End Class
