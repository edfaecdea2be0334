Imports System.Runtime.CompilerServices

''' <summary>
''' String helpers for writing XML by hand, as the project file does.
''' </summary>
Public Module StringExtensions

    ''' <summary>
    ''' Replaces the five characters XML reserves with their entities, so the text can stand in an
    ''' attribute value quoted with ' or " and reads back unchanged. Nothing gives "".
    ''' </summary>
    <Extension()>
    Public Function EscapeXMLChars(ByVal text As String) As String
        If text Is Nothing Then Return ""
        Return text.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&apos;")
    End Function

End Module
