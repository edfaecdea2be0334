''' <summary>
''' Volume with the cubic metre as base unit; each factor is units per m³, so litre and dm³ share
''' 1000 and 2 m³ reads as 2000 l.
''' </summary>
<Serializable()> _
Public Class Volume
	Inherits MeasurementBase(Of Volume, MeasurementUnit(Of Volume))

	Public Shared ReadOnly m3 As New MeasurementUnit(Of Volume)("m³", "Kubikmeter", 1.0)
	Public Shared ReadOnly dm3 As New MeasurementUnit(Of Volume)("dm³", "Kubikdezimeter", 1000.0)
	Public Shared ReadOnly l As New MeasurementUnit(Of Volume)("l", "Liter", 1000.0)
	Public Shared ReadOnly cm3 As New MeasurementUnit(Of Volume)("cm³", "Kubikzentimeter", 1000000.0)
	Public Shared ReadOnly mm3 As New MeasurementUnit(Of Volume)("mm³", "Kubikmillimeter", 1000000000.0)
	Public Shared ReadOnly km3 As New MeasurementUnit(Of Volume)("km³", "Kubikkilometer", 1.0E-09)
End Class
