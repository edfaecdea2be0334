Namespace Data

    ''' <summary>
    ''' A data element that reads its values back from the node it was written to.
    ''' </summary>
    Public MustInherit Class DataElement

        Public MustOverride Sub Load(ByVal node As System.Xml.XmlNode)

    End Class

End Namespace
