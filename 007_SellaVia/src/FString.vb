''' <summary>
''' Draws a line of text with inline markup, as the result pages write it:
''' "&lt;/bold/text/&gt;" bold, "&lt;/unl/text/&gt;" underlined, "&lt;/bot/text/&gt;" lowered index,
''' "&lt;/top/text/&gt;" raised exponent, and "&lt;/sym/c/&gt;" a letter of the Symbol font (g gives
''' γ, l λ, Ö √). Plain text between the marks is drawn as it is, each piece after the one before.
''' </summary>
Public Class FString

    Private Const _SymbolLetters As String = "abcdefghijklmnopqrstuvwxyzÖ"
    Private Const _SymbolCharacters As String = "αβχδεφγηιϕκλμνοπθρστυϖωξψζ√"

    Private _Format As StringFormat
    ''' <summary>
    ''' Text is measured on this 96 dpi bitmap: Mono's GDI+ measures in 96 dpi pixels on every
    ''' device and in every page unit, so sizes are taken in inches and turned into g's page units.
    ''' </summary>
    Friend Shared MeasureGraphics As Graphics = Graphics.FromImage(New Bitmap(1, 1))

    Public Sub New()
        _Format = CType(StringFormat.GenericTypographic.Clone, StringFormat)
        _Format.FormatFlags = _Format.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
    End Sub

    Public Sub Draw(ByVal text As String, ByVal g As Graphics, ByVal font As Font, ByVal brush As Brush, ByVal x As Single, ByVal y As Single)
        If String.IsNullOrEmpty(text) Then Return
        Dim position As Integer = 0
        Do While position < text.Length
            Dim start As Integer = text.IndexOf("</", position)
            Dim tagEnd As Integer = If(start < 0, -1, text.IndexOf("/", start + 2))
            Dim contentEnd As Integer = If(tagEnd < 0, -1, text.IndexOf("/>", tagEnd + 1))
            If contentEnd < 0 Then
                x = DrawPiece(text.Substring(position), "", g, font, brush, x, y)
                Exit Do
            End If
            If start > position Then x = DrawPiece(text.Substring(position, start - position), "", g, font, brush, x, y)
            Dim tag As String = text.Substring(start + 2, tagEnd - start - 2)
            x = DrawPiece(text.Substring(tagEnd + 1, contentEnd - tagEnd - 1), tag, g, font, brush, x, y)
            position = contentEnd + 2
        Loop
    End Sub

    ''' <summary>
    ''' Draws one piece with the look its mark asks for and gives the x where the next piece starts.
    ''' An unknown mark draws its piece plain.
    ''' </summary>
    Private Function DrawPiece(ByVal piece As String, ByVal tag As String, ByVal g As Graphics, ByVal font As Font, ByVal brush As Brush, ByVal x As Single, ByVal y As Single) As Single
        Dim pieceFont As Font = font
        Dim pieceY As Single = y
        Select Case tag
            Case "bold"
                pieceFont = New Font(font, font.Style Or FontStyle.Bold)
            Case "unl"
                pieceFont = New Font(font, font.Style Or FontStyle.Underline)
            Case "bot", "top"
                pieceFont = New Font(font.FontFamily, font.Size * 0.7F, font.Style, font.Unit)
                Dim height As Single = ToPageUnits(g, font.GetHeight(1))
                pieceY = If(tag = "bot", y + height * 0.4F, y - height * 0.15F)
            Case "sym"
                Dim symbol As New System.Text.StringBuilder
                For Each c As Char In piece
                    Dim index As Integer = _SymbolLetters.IndexOf(c)
                    symbol.Append(If(index < 0, c, _SymbolCharacters(index)))
                Next
                piece = symbol.ToString
        End Select
        ' Drawn at the origin of a moved g: Mono's GDI+ takes the point of DrawString in pixels
        ' whatever the page unit, but moves g right.
        Dim state As Drawing2D.GraphicsState = g.Save()
        g.TranslateTransform(x, pieceY)
        g.DrawString(piece, pieceFont, brush, 0, 0, _Format)
        g.Restore(state)
        Dim width As Single = MeasureGraphics.MeasureString(piece, pieceFont, New PointF(0, 0), _Format).Width
        Return x + ToPageUnits(g, width / MeasureGraphics.DpiX)
    End Function

    ''' <summary>
    ''' A length in inches in g's page units.
    ''' </summary>
    Friend Shared Function ToPageUnits(ByVal g As Graphics, ByVal inches As Single) As Single
        Dim unitsPerInch As Single
        Select Case g.PageUnit
            Case GraphicsUnit.Millimeter : unitsPerInch = 25.4F
            Case GraphicsUnit.Inch : unitsPerInch = 1
            Case GraphicsUnit.Point : unitsPerInch = 72
            Case GraphicsUnit.Document : unitsPerInch = 300
            Case GraphicsUnit.Display : unitsPerInch = 100
            Case Else : unitsPerInch = g.DpiX
        End Select
        Return inches * unitsPerInch / g.PageScale
    End Function

End Class
