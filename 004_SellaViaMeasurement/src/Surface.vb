''' <summary>
''' Defines an area quantity and its named units, metric and imperial. Each unit is a shared,
''' read-only MeasurementUnit built from a symbol, a German display name and a factor. The factor
''' gives how many of that unit equal one square metre.
''' </summary>
<Serializable()> _
Public Class Surface
	Inherits MeasurementBase(Of Surface, MeasurementUnit(Of Surface))

	''' <summary>
	''' Base unit is m²; metric factors are squared length factors, e.g. cm2 = 100² = 10000, and
	''' 10000 m² = 1 ha.
	''' </summary>
	Public Shared ReadOnly m2 As New MeasurementUnit(Of Surface)("m²", "Quadratmeter", 1.0)
	Public Shared ReadOnly cm2 As New MeasurementUnit(Of Surface)("cm²", "Quadratzentimeter", 10000.0)
	''' <summary>
	''' A millimetre is 1/1000 m, so one square metre holds 1000² = 1000000 mm².
	''' </summary>
	Public Shared ReadOnly mm2 As New MeasurementUnit(Of Surface)("mm²", "Quadratmillimeter", 1000000.0)
	''' <summary>
	''' The factor falls below one when the unit is larger than m²: 1 km² = 1000² m², so the factor
	''' is 1/1000000.
	''' </summary>
	Public Shared ReadOnly km2 As New MeasurementUnit(Of Surface)("km²", "Quadratkilometer", 0.000001)
	Public Shared ReadOnly ha As New MeasurementUnit(Of Surface)("ha", "Hektar", 0.0001)
	''' <summary>
	''' One ar is 100 m², so the factor is 1/100 = 0.01.
	''' </summary>
	Public Shared ReadOnly ar As New MeasurementUnit(Of Surface)("ar", "Ar", 0.01)
	Public Shared ReadOnly inch2 As New MeasurementUnit(Of Surface)("inch²", "Quadratzoll", 1549.9070055796653)
	Public Shared ReadOnly ft2 As New MeasurementUnit(Of Surface)("ft²", "Quadratfuß", 10.76392663738161)
	Public Shared ReadOnly yard2 As New MeasurementUnit(Of Surface)("yard²", "Quadratyard", 1.195991991637624)
	Public Shared ReadOnly mile2 As New MeasurementUnit(Of Surface)("mile²", "Quadratmeile", 3.861003861003861E-07)
	Public Shared ReadOnly acre2 As New MeasurementUnit(Of Surface)("acre²", "Acre", 0.0002471088267272907)
End Class
