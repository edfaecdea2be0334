Namespace StringSplitter

    ''' <summary>
    ''' What cStringSplitter.SplitLine breaks: TextLine, drawn on Graphics in TextFont, into lines
    ''' no wider than Width (in the units of Graphics), the way SplitMode says.
    ''' </summary>
    Public Class cStringSplitterParams

        ''' <summary>
        ''' Where a line may break: LineBreaks only at the text's own line breaks, Characters after any
        ''' character, Words at spaces (a word wider than the line is broken between characters).
        ''' </summary>
        Public Enum enSplitMode
            LineBreaks = 0
            Characters = 1
            Words = 2
        End Enum

        Public Property Graphics As Graphics
        Public Property TextLine As String
        Public Property Width As Single
        Public Property TextFont As Font
        Public Property SplitMode As enSplitMode

        Public Sub New(ByVal g As Graphics, ByVal textLine As String, ByVal width As Single, ByVal textFont As Font, ByVal splitMode As enSplitMode)
            Me.Graphics = g
            Me.TextLine = textLine
            Me.Width = width
            Me.TextFont = textFont
            Me.SplitMode = splitMode
        End Sub

    End Class

End Namespace
