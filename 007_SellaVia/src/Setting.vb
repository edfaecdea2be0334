Imports System.IO
Imports System.Xml

''' <summary>
''' The program's settings store: values by section and key, kept in an XML file in the user's
''' application-data folder (&lt;AppData&gt;\&lt;ProductName&gt;\&lt;folder&gt;\&lt;name&gt;.xml), so
''' what one run saves the next one reads.
''' </summary>
Public Class Setting

    Private Shared _Values As New Dictionary(Of String, String)
    Private Shared _FileName As String

    ''' <summary>
    ''' Loads the default settings file, the same one as Load("", "Default").
    ''' </summary>
    Public Shared Sub Load()
        Load("", "Default")
    End Sub

    ''' <summary>
    ''' Loads the settings file name (without extension) from the sub folder folder of the program's
    ''' settings folder ("" for the folder itself). Values set before are dropped.
    ''' </summary>
    Public Shared Sub Load(ByVal folder As String, ByVal name As String)
        Dim dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.ProductName)
        _FileName = Path.Combine(Path.Combine(dir, folder), name & ".xml")
        _Values.Clear()
        If File.Exists(_FileName) Then
            Dim doc As New XmlDocument()
            doc.Load(_FileName)
            For Each node As XmlElement In doc.DocumentElement.ChildNodes
                _Values(node.GetAttribute("Section") & "/" & node.GetAttribute("Key")) = node.GetAttribute("Value")
            Next
        End If
    End Sub

    ''' <summary>
    ''' The stored text, or defaultValue when the key was never set.
    ''' </summary>
    Public Shared Function GetValue(ByVal section As String, ByVal key As String, ByVal defaultValue As Object) As Object
        If _FileName Is Nothing Then Load()
        Dim value As String = Nothing
        If _Values.TryGetValue(section & "/" & key, value) Then Return value
        Return defaultValue
    End Function

    Public Shared Sub SetValue(ByVal section As String, ByVal key As String, ByVal value As String)
        If _FileName Is Nothing Then Load()
        _Values(section & "/" & key) = value
    End Sub

    ''' <summary>
    ''' Stores value under the sub key of key, read back as GetValue(section, key &amp; "/" &amp; subKey, …).
    ''' </summary>
    Public Shared Sub SetValue(ByVal section As String, ByVal key As String, ByVal subKey As String, ByVal value As String)
        SetValue(section, key & "/" & subKey, value)
    End Sub

    ''' <summary>
    ''' Writes every value to the file last loaded, creating its folder.
    ''' </summary>
    Public Shared Sub Save()
        If _FileName Is Nothing Then Load()
        Dim doc As New XmlDocument()
        doc.AppendChild(doc.CreateElement("Settings"))
        For Each pair As KeyValuePair(Of String, String) In _Values
            Dim split As Integer = pair.Key.IndexOf("/"c)
            Dim node As XmlElement = doc.CreateElement("Value")
            node.SetAttribute("Section", pair.Key.Substring(0, split))
            node.SetAttribute("Key", pair.Key.Substring(split + 1))
            node.SetAttribute("Value", pair.Value)
            doc.DocumentElement.AppendChild(node)
        Next
        Directory.CreateDirectory(Path.GetDirectoryName(_FileName))
        doc.Save(_FileName)
    End Sub

End Class
