''' <summary>
''' Base of the calculation classes. Calculation runs the class's own ClassCalculation and then
''' raises IsCalculated, so the result forms and pages refresh once the results are set.
''' </summary>
Public Class CalculationBasis

    Public Event IsCalculated()

    Public Sub Calculation()
        ClassCalculation()
        RaiseEvent IsCalculated()
    End Sub

    Protected Overridable Sub ClassCalculation()
    End Sub

    ''' <summary>
    ''' The error flag of the given number, as the calculation class exposes it through its
    ''' default property (cCalculation_Bemessung: Fehler_Nr, flags 1 to 7).
    ''' </summary>
    Public ReadOnly Property [Error](ByVal index As Integer) As Boolean
        Get
            Dim calculation As Object = Me
            Return CBool(calculation(index))
        End Get
    End Property

    ''' <summary>
    ''' The same flags as Error, read by the result form.
    ''' </summary>
    Public ReadOnly Property Item(ByVal index As Integer) As Boolean
        Get
            Return [Error](index)
        End Get
    End Property

End Class
