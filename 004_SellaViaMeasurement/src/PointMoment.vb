''' <summary>
''' Moment of force stored in newton-millimetres, where each factor is how many of that unit make
''' one N·mm. ToString rounds kilonewton-metres to at most two decimals and prints every other unit
''' as plain Double text.
''' </summary>
<Serializable()> _
Public Class PointMoment
    Inherits MeasurementBase(Of PointMoment, MeasurementUnit(Of PointMoment))

    Public Shared ReadOnly Nmm As New MeasurementUnit(Of PointMoment)("Nmm", "NewtonMillimeter", 1)
    Public Shared ReadOnly Ncm As New MeasurementUnit(Of PointMoment)("Ncm", "NewtonZentimeter", 0.1)
    Public Shared ReadOnly Nm As New MeasurementUnit(Of PointMoment)("Nm", "NewtonMeter", 0.001)
    ''' <summary>
    ''' 1 kN·mm equals 1 N·m, so both share the factor 0.001.
    ''' </summary>
    Public Shared ReadOnly kNmm As New MeasurementUnit(Of PointMoment)("kNmm", "KilonewtonMillimeter", 0.001)
    Public Shared ReadOnly kNcm As New MeasurementUnit(Of PointMoment)("kNcm", "KilonewtonZentimeter", 0.0001)
    Public Shared ReadOnly kNm As New MeasurementUnit(Of PointMoment)("kNm", "KilonewtonMeter", 0.000001)

    ''' <summary>
    ''' Mega units are a further 1000 times the kilo units: 1 N·mm = 10^-7 MN·cm = 10^-9 MN·m.
    ''' </summary>
    Public Shared ReadOnly MNcm As New MeasurementUnit(Of PointMoment)("MNcm", "MeganewtonZentimeter", 0.0000001)
    Public Shared ReadOnly MNm As New MeasurementUnit(Of PointMoment)("MNm", "MeganewtonMeter", 0.000000001)

    ''' <summary>
    ''' Imperial factors are also units per N·mm, e.g. 1000 N·mm (1 N·m) ≈ 0.7376 lbf ft.
    ''' </summary>
    Public Shared ReadOnly lbfft As New MeasurementUnit(Of PointMoment)("lbf ft", "Poundforce feed", 0.000737571913261543)
    Public Shared ReadOnly lbfin As New MeasurementUnit(Of PointMoment)("lbf in", "Poundforce inch", 0.008850746)


#Region "ToString"

    ''' <summary>
    ''' Only the unit named KilonewtonMeter gets the 0.## format: 1234567 N·mm becomes 1.234567 kN·m
    ''' and prints as "1.23 kNm".
    ''' </summary>
    Overrides Function ToString(ByVal unit As MeasurementUnit(Of PointMoment), ByVal showUnitSymbol As Boolean) As String

        If showUnitSymbol Then
            Select Case unit.Name
                Case "KilonewtonMeter"
                    Return String.Format("{0:0.##} {1}", Me(unit), unit.Symbol)

                Case Else
                    Return String.Format("{0} {1}", Me(unit), unit.Symbol)

            End Select
        Else
            Select Case unit.Name
                Case "KilonewtonMeter"
                    Return String.Format("{0:0.##}", Me(unit))

                Case Else
                    Return String.Format("{0}", Me(unit))

            End Select
        End If
    End Function

#End Region

End Class
