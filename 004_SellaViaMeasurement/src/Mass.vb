''' <summary>
''' Mass with the kilogram as base unit; each factor is units per kilogram, so 2 kg reads as 2000 g.
''' </summary>
<Serializable()> _
Public Class Mass
	Inherits MeasurementBase(Of Mass, MeasurementUnit(Of Mass))

	Public Shared ReadOnly kg As New MeasurementUnit(Of Mass)("kg", "Kilogramm", 1)
	Public Shared ReadOnly g As New MeasurementUnit(Of Mass)("g", "Gramm", 1000)
	Public Shared ReadOnly t As New MeasurementUnit(Of Mass)("t", "Tonne", 0.001)
End Class
