''' <summary>
''' Second moment of area with m^4 as base unit; each factor is units per m^4, e.g. 1 m^4 = 100^4 =
''' 10^8 cm^4.
''' </summary>
<Serializable()> _
Public Class Inertia
	Inherits MeasurementBase(Of Inertia, MeasurementUnit(Of Inertia))

	Public Shared ReadOnly m4 As New MeasurementUnit(Of Inertia)("m4", "m^4", 1)
	Public Shared ReadOnly dm4 As New MeasurementUnit(Of Inertia)("dm4", "dm^4", 10000)
	Public Shared ReadOnly cm4 As New MeasurementUnit(Of Inertia)("cm4", "cm^4", 100000000)
	Public Shared ReadOnly mm4 As New MeasurementUnit(Of Inertia)("mm4", "mm^4", 1000000000000)
End Class
