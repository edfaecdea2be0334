' Tests that measurement text is parsed and shown in another unit, including feet and inches, and
' that an unknown unit is refused.
Imports System.Globalization
Imports System.Threading
Imports SellaVia.Measurement

Public Class MeasurementTests

    <Fact>
    Public Sub ParsedLengthIsShownInAnotherUnit()
        Assert.Equal("2500 mm", Linear.Parse("2,5 m").ToString(Linear.mm, True))
        Assert.Equal(1.5, Mass.Parse("1500 kg")(Mass.t), 9)
    End Sub

    <Fact>
    Public Sub FeetAndInchesAreAddedUp()
        ' 5 feet 6 inches is 66 inches, and 66 × 2.54 = 167.64 cm; the last argument is the
        ' decimal places compared.
        Assert.Equal(167.64, Linear.Parse("5' 6''")(Linear.cm), 6)
        Assert.Equal(167.64, Linear.Parse("5'6''")(Linear.cm), 6)
        Assert.Equal(558.8, Linear.Parse("1' 10''")(Linear.mm), 6)
        ' 12.5 inches × 25.4 = 317.5 mm.
        Assert.Equal(317.5, Linear.Parse("1' 1/2''")(Linear.mm), 6)
        Dim stray As Linear = Nothing
        ' A trailing number without an inch mark fails the whole text.
        Assert.False(Linear.TryParse("1' 1", stray))
    End Sub

    <Fact>
    Public Sub ConverterGivesTheTargetUnit()
        Assert.Equal(250.0, MeasurementConverter.Parse("25 cm", Linear.mm), 9)
        ' A plain number is taken as already being in the target unit.
        Assert.Equal(12.0, MeasurementConverter.Parse("12", Linear.m), 9)
    End Sub

    <Fact>
    Public Sub ConverterRefusesAnUnknownUnit()
        Dim result As Double = 1
        Assert.False(MeasurementConverter.TryParse("3 parsec", Linear.mm, result))
        ' The failed TryParse overwrites the starting 1 with zero.
        Assert.Equal(0.0, result)
        Assert.Throws(Of FormatException)(Function() Linear.Parse("3 parsec"))
    End Sub

End Class
