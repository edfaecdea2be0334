' Converts text into a Double in a given unit. A bare number is returned unchanged; otherwise
' reflection finds the measurement class behind the unit, calls its shared Parse and reads the
' result back through a Value getter that takes the unit. TryParse reports any failure as False
' and 0.
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class MeasurementConverter
	''' <summary>
	''' The decimal separator is taken from the current thread's culture when the class is first
	''' initialized, and this Regex is reused for all later calls.
	''' </summary>
	Private Shared ComparePattern As String = String.Format("^\-?\d+{0}?\d*$", Regex.Escape(Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator))
	Private Shared reg As Regex = New Regex(ComparePattern)

    Public Shared Function Parse(ByVal value As String, ByVal unit As MeasurementUnit) As Double
        value = value.Trim()

        Dim isDouble As Boolean = reg.IsMatch(value)
        If isDouble Then
            Return CDbl(value)
        End If

        ' The unit must be a MeasurementUnit(Of T); T is the measurement class, which Activator
        ' needs to build through a public parameterless constructor.
        Dim measureType As System.Type = unit.GetType.GetGenericArguments(0)

		Dim conversion As Object = Activator.CreateInstance(measureType)
		Dim parseMethod As MethodInfo = conversion.GetType.GetMethod("Parse", BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static Or BindingFlags.FlattenHierarchy)
		Dim parseParams As String() = New String() {value}


        Dim parseResult As Object = Nothing

        Try
            parseResult = parseMethod.Invoke(conversion, parseParams)
        Catch exp As Exception
            Throw New ApplicationException("Conversion of the strings " + value + " in the type " + unit.Symbol + " is not possible.", exp)
        End Try


		Dim valueMethods As MethodInfo() = parseResult.GetType.GetMethods()

		' The first get_Value accessor whose parameter type is exactly the unit's type returns the
		' number in that unit.
		For Each method As MethodInfo In valueMethods
			If method.Name.Contains("get_Value") Then
				For Each param As ParameterInfo In method.GetParameters()
					If unit.GetType Is param.ParameterType Then
						' Call the GETVALUE method of measure object with the parameter to convert into the destination unit
						Dim Params As Object() = New Object() {unit}
						Return CDbl(method.Invoke(parseResult, Params))
					End If
				Next param
			End If
		Next method

        ' Reached only when no matching accessor exists; CDbl then converts the text itself.
        Return CDbl(value)
    End Function

    Public Shared Function TryParse(ByVal value As String, ByVal unit As MeasurementUnit, ByRef result As Double) As Boolean
		Try
			result = Parse(value, unit)
			Return True
        Catch exp As Exception
			result = 0.0
			Return False
        End Try
    End Function
End Class
