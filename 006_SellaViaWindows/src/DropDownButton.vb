' A RoundButton that toggles between the Drop and Down styles, each shown with its own bitmap
' loaded from the assembly's embedded resources. A click flips Style through the button's own
' Click handler. The Style setter swaps the image and raises DropDownChanged, so code that sets
' Style directly gets the same image change and event.
Imports SellaVia.Windows.Contracts
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Reflection

Public Class DropDownButton

    Inherits RoundButton

    ''' <summary>
    ''' Starts as Down, but only the Style setter assigns Image, so this class shows no image until
    ''' Style first changes.
    ''' </summary>
    Private _Style As ButtonStyle = ButtonStyle.Down

    Private _DropImage As Image
    Private _DownImage As Image


    Public Event DropDownChanged As DropDownChangedEventHandler
    Public Delegate Sub DropDownChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Sub New()
        _DropImage = New Bitmap((System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("SellaVia.Windows.Drop.png")))
        _DownImage = New Bitmap((System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("SellaVia.Windows.Down.png")))
        MyBase.Text = String.Empty
        AddHandler Click, AddressOf DropDownButton_Click
    End Sub

    Public Enum ButtonStyle
        Drop = 0
        Down = 1
    End Enum

    Private Sub DropDownButton_Click(sender As Object, e As EventArgs)
        Select Case _Style
            Case ButtonStyle.Down
                Style = ButtonStyle.Drop
            Case ButtonStyle.Drop
                Style = ButtonStyle.Down
        End Select
    End Sub

    Public Property Style() As ButtonStyle
        Get
            Return _Style
        End Get
        Set(ByVal value As ButtonStyle)
            ' Assigning the current value again does nothing, so DropDownChanged fires only on a
            ' real change.
            If _Style <> value Then
                _Style = value
                Select Case _Style
                    Case ButtonStyle.Down
                        Image = _DownImage
                    Case ButtonStyle.Drop
                        Image = _DropImage
                End Select
                OnDropDownChanged()
            End If
        End Set
    End Property
    Protected Sub OnDropDownChanged()
        RaiseEvent DropDownChanged(Me, EventArgs.Empty)
    End Sub


End Class
