' Reads text values from XML nodes or their attributes, falling back to a caller-supplied default
' when the node or attribute is absent, and optionally swaps the decimal separator so numbers
' match the current culture. The separator pair is shared across all callers, and both separators
' start empty, so no swap happens until SetDecimalSeparator has run.
Imports System.Xml

Public Class cXMLWorks

  Private Shared _SourceDecimalSeparator As String = ""
  Private Shared _TargetDecimalSeparator As String = ""
  Private Shared _ConvertDecimalSeparator As Boolean = True

  Public ReadOnly Property SourceDecimalSeparator() As String
    Get
      Return _SourceDecimalSeparator
    End Get
  End Property

  Public ReadOnly Property TargetDecimalSeparator() As String
    Get
      Return _TargetDecimalSeparator
    End Get
  End Property

  ''' <summary>
  ''' A comma culture maps "." to ","; any other culture maps "," to ".", so "1.5" read under a
  ''' comma culture becomes "1,5".
  ''' </summary>
  Public Shared Sub SetDecimalSeparator()
    If System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator = "," Then
      _SourceDecimalSeparator = "."
      _TargetDecimalSeparator = ","
    Else
      _SourceDecimalSeparator = ","
      _TargetDecimalSeparator = "."
    End If
  End Sub

  Public Shared Property ConvertDecimalSeparator() As Boolean
    Get
      Return _ConvertDecimalSeparator
    End Get
    Set(ByVal Value As Boolean)
      _ConvertDecimalSeparator = Value
    End Set
  End Property
  
  Public Shared Function GetValue(ByVal node As XmlNode, ByVal defaultValue As Object) As Object
    Dim value As Object = Nothing
    If Not node Is Nothing Then
      ' When a node has attributes, only the first one is read and the node's own Value is
      ' ignored.
      If node.Attributes.Count > 0 Then
        value = node.Attributes.Item(0).Value
      Else
        value = node.Value
      End If
    Else
      value = defaultValue
    End If
    ' The value is cast to String here, so a default must be convertible to String, while Nothing
    ' compares equal to "" and passes through unchanged.
    If _ConvertDecimalSeparator Then
      Dim stringValue As String = CType(value, String)
      If Not stringValue = "" AndAlso Not _SourceDecimalSeparator = "" Then
        stringValue = stringValue.Replace(_SourceDecimalSeparator, _TargetDecimalSeparator)
      End If
      value = stringValue
    End If
    Return value
  End Function

  Public Shared Function GetValue(ByVal node As XmlNode, ByVal attributeName As String, ByVal defaultValue As Object) As Object
    Dim value As Object = Nothing
    If Not node Is Nothing Then
      Try
        ' A missing attribute makes Value throw, and so does a node with no attribute collection,
        ' and the catch turns either case into the default, which is then still subject to
        ' separator conversion.
        value = node.Attributes(attributeName).Value
      Catch e As Exception
        value = defaultValue
      End Try
    Else
      value = defaultValue
    End If
    If _ConvertDecimalSeparator Then
      Dim stringValue As String = CType(value, String)
      If Not stringValue = "" AndAlso Not _SourceDecimalSeparator = "" Then
        stringValue = stringValue.Replace(_SourceDecimalSeparator, _TargetDecimalSeparator)
      End If
      value = stringValue
    End If
    Return value
  End Function


End Class
