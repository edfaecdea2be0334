''' <summary>
''' Escapes XML-reserved characters in a string, replacing ampersand first so later entities aren't
''' escaped again.
''' </summary>
Module Extensions
  <Extension()>
  Public Function EscapeXMLChars(input As String) As String
    Return input.Replace("&", "&amp;").Replace("'", "&apos;").Replace("""", "&quot;").Replace("<", "&lt;").Replace(">", "&gt;")
  End Function
End Module
