Imports System.Drawing
Imports SellaVia
Imports SellaVia.Data
Imports SellaVia.StringSplitter

Public Class FrameworkTests

    ''' <summary>
    ''' Sets its flags in ClassCalculation and shows them through its default property, as
    ''' cCalculation_Bemessung does with Fehler_Nr.
    ''' </summary>
    Private Class FlagCalculation
        Inherits CalculationBasis
        ''' <summary>
        ''' Records the order in which the calculation's steps run.
        ''' </summary>
        Public Steps As New List(Of String)
        ''' <summary>
        ''' An upper bound of 20 gives 21 flags, indices 0 to 20.
        ''' </summary>
        Private _Fehler_Nr(20) As Boolean
        Default Public ReadOnly Property Fehler_Nr(ByVal index As Integer) As Boolean
            Get
                Return _Fehler_Nr(index)
            End Get
        End Property
        Protected Overrides Sub ClassCalculation()
            Steps.Add("ClassCalculation")
            ' Only flag 3 is set, so the test expects index 3 to read True and index 1 to read
            ' False.
            _Fehler_Nr(3) = True
        End Sub
        Private Sub Me_IsCalculated() Handles Me.IsCalculated
            Steps.Add("IsCalculated")
        End Sub
    End Class

    <Fact>
    Public Sub CalculationRunsClassCalculationThenRaisesIsCalculated()
        Dim calc As New FlagCalculation
        ' Calculation is expected to run ClassCalculation first and raise IsCalculated after it,
        ' which Steps records in that order.
        calc.Calculation()
        Assert.Equal({"ClassCalculation", "IsCalculated"}, calc.Steps)
        Assert.True(calc.Error(3))
        Assert.True(calc.Item(3))
        Assert.False(calc.Error(1))
    End Sub

    <Fact>
    Public Sub ProjectChangedOnlyWhenAValueChanges()
        Dim project As New StructureProject
        Dim changes As Integer = 0
        ' Counts each raised ProjectChanged.
        AddHandler project.ProjectChanged, Sub() changes += 1
        project.BP(1) = "Halle 3"
        ' Assigning the same value again is expected to raise nothing. The empty PrNr below is
        ' expected to count as no change too, so the count stays at 1.
        project.BP(1) = "Halle 3"
        project.PrNr = ""
        Assert.Equal(1, changes)
        ' A changed address entry raises the event as well.
        project.Adr(0) = "Büro"
        Assert.Equal(2, changes)
    End Sub

    <Fact>
    Public Sub SplitLineGivesNoLineWiderThanTheWidth()
        ' The small bitmap only supplies a Graphics to measure text with.
        Using bmp As New Bitmap(10, 10), g As Graphics = Graphics.FromImage(bmp)
            Dim font As New Font("Arial", 10)
            Dim text As String = "Kreuzverband M20 Edelstahl mit Kreuzmuffe, Teillängen 2450 / 2450 mm, Artikelnummer DETAN-E-M20-KRZ-0000000000000000000000 und Bemerkung"
            Dim width As Single = 150
            Dim p As New cStringSplitterParams(g, "abc", width, font, CType(2, cStringSplitterParams.enSplitMode))
            p.TextLine = text
            Dim lines As List(Of String) = New cStringSplitter().SplitLine(p).ToList()

            ' At a width of 150 the text is expected to wrap onto more than two lines.
            Assert.True(lines.Count > 2)
            For Each line As String In lines
                Assert.True(g.MeasureString(line, font).Width <= width, line)
            Next
            ' Breaks fall on spaces, and only a word wider than the line is cut; no text is lost.
            Dim longWord As String = "DETAN-E-M20-KRZ-0000000000000000000000"
            For Each line As String In lines
                ' Padding with spaces matches a line only as whole words. A line that does not
                ' match that way must be a piece of the one long word.
                Assert.True((" " & text & " ").Contains(" " & line & " ") OrElse longWord.Contains(line), line)
            Next
            ' With spaces removed, the joined lines must equal the text, so no characters are
            ' dropped or repeated at the breaks.
            Assert.Equal(text.Replace(" ", ""), String.Join("", lines).Replace(" ", ""))
        End Using
    End Sub

End Class
