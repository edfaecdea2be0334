Namespace StringSplitter

    ''' <summary>
    ''' Breaks a text into the lines it takes when printed in a given width.
    ''' </summary>
    Public Class cStringSplitter

        ''' <summary>
        ''' The lines of p.TextLine, each in p.TextFont no wider than p.Width in the page units of
        ''' p.Graphics, except a single character that alone is wider. The text's own line breaks are
        ''' kept; spaces at which a line is broken are dropped. An empty text gives one empty line.
        ''' </summary>
        Public Function SplitLine(ByVal p As cStringSplitterParams) As IEnumerable(Of String)
            Dim lines As New List(Of String)
            Dim text As String = If(p.TextLine, "")
            For Each paragraph As String In text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                If p.SplitMode = cStringSplitterParams.enSplitMode.LineBreaks Then
                    lines.Add(paragraph)
                Else
                    SplitParagraph(paragraph, p, lines)
                End If
            Next
            Return lines
        End Function

        Private Sub SplitParagraph(ByVal paragraph As String, ByVal p As cStringSplitterParams, ByVal lines As List(Of String))
            Dim rest As String = paragraph
            Dim count As Integer = lines.Count
            Do While Fits(rest, p) = False
                ' The longest start of rest that fits, at least one character.
                Dim length As Integer = 1
                Do While length < rest.Length AndAlso Fits(rest.Substring(0, length + 1), p)
                    length += 1
                Loop
                If p.SplitMode = cStringSplitterParams.enSplitMode.Words Then
                    Dim space As Integer = rest.LastIndexOf(" "c, length)
                    If space > 0 Then length = space
                End If
                lines.Add(rest.Substring(0, length).TrimEnd())
                rest = rest.Substring(length).TrimStart()
            Loop
            If rest.Length > 0 OrElse lines.Count = count Then lines.Add(rest)
        End Sub

        ''' <summary>
        ''' Measured in inches as FString measures, then in the page units of p.Graphics.
        ''' </summary>
        Private Function Fits(ByVal text As String, ByVal p As cStringSplitterParams) As Boolean
            Dim inches As Single = FString.MeasureGraphics.MeasureString(text, p.TextFont).Width / FString.MeasureGraphics.DpiX
            Return FString.ToPageUnits(p.Graphics, inches) <= p.Width
        End Function

    End Class

End Namespace
