Namespace Data

    ''' <summary>
    ''' The project data of a project file: three lines of the building project (BP), two lines of
    ''' the designer's address (Adr) and the project number. ProjectChanged is raised whenever one of
    ''' them gets another value.
    ''' </summary>
    Public Class StructureProject
        Inherits DataElement

        Public Event ProjectChanged()

        Private _BP() As String = {"", "", ""}
        Private _Adr() As String = {"", ""}
        Private _PrNr As String = ""

        Public Property BP(ByVal index As Integer) As String
            Get
                Return _BP(index)
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                If value = _BP(index) Then Return
                _BP(index) = value
                RaiseEvent ProjectChanged()
            End Set
        End Property

        Public Property Adr(ByVal index As Integer) As String
            Get
                Return _Adr(index)
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                If value = _Adr(index) Then Return
                _Adr(index) = value
                RaiseEvent ProjectChanged()
            End Set
        End Property

        Public Property PrNr As String
            Get
                Return _PrNr
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                If value = _PrNr Then Return
                _PrNr = value
                RaiseEvent ProjectChanged()
            End Set
        End Property

        ''' <summary>
        ''' Reads the Project node as the project file writes it: BP_0 to BP_2, Adr_0, Adr_1 and
        ''' PrNr, each with its text in the attribute value. A missing child gives "".
        ''' </summary>
        Public Overrides Sub Load(ByVal node As System.Xml.XmlNode)
            For i As Integer = 0 To _BP.Length - 1
                _BP(i) = GetValue(node, "BP_" & i)
            Next
            For i As Integer = 0 To _Adr.Length - 1
                _Adr(i) = GetValue(node, "Adr_" & i)
            Next
            _PrNr = GetValue(node, "PrNr")
        End Sub

        Private Shared Function GetValue(ByVal node As System.Xml.XmlNode, ByVal name As String) As String
            Dim child As System.Xml.XmlNode = node.SelectSingleNode(name)
            If child Is Nothing OrElse child.Attributes("value") Is Nothing Then Return ""
            Return child.Attributes("value").Value
        End Function

    End Class

End Namespace
