''' <summary>
''' Angle measurement with the degree as base unit; each factor converts degrees into the unit, so
''' 90° gives 100 gon.
''' </summary>
<Serializable()> _
Public Class Degree
	Inherits MeasurementBase(Of Degree, MeasurementUnit(Of Degree))

	Public Shared ReadOnly DEG As New MeasurementUnit(Of Degree)("°", "Grad", 1)
	Public Shared ReadOnly RAD As New MeasurementUnit(Of Degree)("rad", "Radiant", Math.PI / 180)
	Public Shared ReadOnly GON As New MeasurementUnit(Of Degree)("gon", "Gon", 10 / 9)
End Class
