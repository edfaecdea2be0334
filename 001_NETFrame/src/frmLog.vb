''' <summary>
''' Shows the change log, an RTF file, read-only.
''' </summary>
Partial Public Class frmLog

    ''' <summary>
    ''' Loads the RTF file at rtfPath and shows it as a modal dialog.
    ''' </summary>
    Public Sub Display(ByVal rtfPath As String)
        rtbLog.LoadFile(rtfPath, RichTextBoxStreamType.RichText)
        Me.ShowDialog()
    End Sub

End Class
