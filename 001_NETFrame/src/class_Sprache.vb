' Loads a table of up to 251 text strings from a text file embedded in the executing assembly and
' returns them by number through the default property. SP_INIT picks one of three resources by
' _Land, reads it whole, splits it into lines through a TextBox's Lines property, and files each
' line under the number written at its start.
Option Explicit On 


Imports VB = Microsoft.VisualBasic

Public Class Class_Sprache
    Private _sp_list(250) As String
    ''' <summary>
    ''' Returns Nothing for any index that no line has filled.
    ''' </summary>
    Default Public ReadOnly Property sp_list(ByVal index As Integer) As String
        Get
            Return _sp_list(index)
        End Get
    End Property
    Public Sub SP_INIT(ByVal _Land As Integer)
        Dim Row As Integer
        Dim num As Integer
        Dim SPText As String
        Dim sp_Msg As New System.Windows.Forms.TextBox
        Dim tr As System.IO.StreamReader
        If _Land = 0 Then
            Try
                ' The resource name is the application's product name followed by the file name;
                ' any failure to open or read it is swallowed, leaving the text empty.
                tr = New System.IO.StreamReader(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Windows.Forms.Application.ProductName + ".ger.txt"), System.Text.Encoding.Default)
                sp_Msg.Text = tr.ReadToEnd
                tr.Close()
            Catch
            End Try
        End If
        If _Land = 1 Then
            Try
                tr = New System.IO.StreamReader(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Windows.Forms.Application.ProductName + ".ENG.TXT"), System.Text.Encoding.Default)
                sp_Msg.Text = tr.ReadToEnd
                tr.Close()
            Catch
            End Try
        End If
        If _Land = 2 Then
            Try
                tr = New System.IO.StreamReader(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Windows.Forms.Application.ProductName + ".POL.TXT"), System.Text.Encoding.Default)
                sp_Msg.Text = tr.ReadToEnd
                tr.Close()
            Catch
            End Try
        End If

        For Row = 1 To 249
            SPText = sp_Msg.Lines(Row)
            If SPText.Length > 4 Then
                num = CInt(Val(SPText.Substring(0, 4)))
                SPText = SPText.Remove(0, 5)
                _sp_list(num) = SPText
            End If
        Next
    End Sub

End Class
