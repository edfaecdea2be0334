''' <summary>
''' Defines a moment-per-length quantity and its named units. Each unit is a shared, read-only
''' MeasurementUnit built from a symbol, a German display name and a factor. The factor gives how
''' many of that unit equal one Nmm/mm.
''' </summary>
<Serializable()> _
Public Class LineMoment
    Inherits MeasurementBase(Of LineMoment, MeasurementUnit(Of LineMoment))

    ''' <summary>
    ''' Base unit is Nmm/mm; the length units cancel, so only the force prefix sets the factor: 1
    ''' Nmm/mm = 0.001 kNm/m.
    ''' </summary>
    Public Shared ReadOnly Nmm_mm As New MeasurementUnit(Of LineMoment)("Nmm/mm", "NewtonMillimeter pro Milimeter", 1)
    ''' <summary>
    ''' Ncm/cm reduces to newtons just as Nmm/mm does, so its factor is also 1.
    ''' </summary>
    Public Shared ReadOnly Ncm_cm As New MeasurementUnit(Of LineMoment)("Ncm/cm", "NewtonZentimeter pro Zentimeter", 1)
    Public Shared ReadOnly kNmm_mm As New MeasurementUnit(Of LineMoment)("kNmm/mm", "KilonewtonMillimeter pro Milimeter", 0.001)
    Public Shared ReadOnly kNcm_cm As New MeasurementUnit(Of LineMoment)("kNcm/cm", "KilonewtonZentimeter pro Zentimeter", 0.001)
    Public Shared ReadOnly kNm_m As New MeasurementUnit(Of LineMoment)("kNm/m", "KilonewtonMeter pro Meter", 0.001)

    ''' <summary>
    ''' Mega prefixes divide by another 1000, so 1 Nmm/mm = 0.000001 MNcm/cm = 0.000001 MNm/m.
    ''' </summary>
    Public Shared ReadOnly MNcm_cm As New MeasurementUnit(Of LineMoment)("MNcm/cm", "MeganewtonZentimeter pro Zentimeter", 0.000001)
    Public Shared ReadOnly MNm_m As New MeasurementUnit(Of LineMoment)("MNm/m", "MeganewtonMeter pro Meter", 0.000001)

End Class
