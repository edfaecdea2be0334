Namespace Global.System.Windows.Forms

    ''' <summary>
    ''' An entry of an ImageCombo: its text, the index of its image in the combo's ImageList (-1 for
    ''' none) and a value of the caller's in Tag.
    ''' </summary>
    Public Class ImageComboItem

        Public Property Text As String
        Public Property ImageIndex As Integer = -1
        Public Property Tag As Object

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub

        Public Sub New(ByVal text As String, ByVal imageIndex As Integer)
            Me.New(text)
            Me.ImageIndex = imageIndex
        End Sub

        Public Sub New(ByVal text As String, ByVal imageIndex As Integer, ByVal tag As Object)
            Me.New(text, imageIndex)
            Me.Tag = tag
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function

    End Class

End Namespace
