Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' List box that draws each ImageListBoxItem with its image at the left and its text after it.
''' Other item types are drawn as plain text.
''' </summary>
Partial Public Class ImageListBox
    Inherits ListBox

#Region " Fields "

    Private _ImageList As ImageList
    ''' <summary>
    ''' Pixels before the text. When an ImageList is set, its image width is always added, even if
    ''' the item has no drawable image, so all texts line up. With 16-pixel images the text starts
    ''' at x = 18.
    ''' </summary>
    Private _LeftImageTextOffSet As Integer = 2

#End Region

#Region " Constructor "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        'set the DrawMode to OwnerDrawFixed
        'because the ImageListBox class handles drawing
        Me.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' ImageListBoxItem indices refer into this list. When it is Nothing, no image column is
    ''' reserved.
    ''' </summary>
    Public Property ImageList() As ImageList
        Get
            Return _ImageList
        End Get
        Set(ByVal value As ImageList)
            _ImageList = value
        End Set
    End Property

#End Region

#Region " OnDrawItem "

    ''' <summary>
    ''' Only background and focus are drawn when the index is outside the item range, for example
    ''' -1.
    ''' </summary>
    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        'call these methods to draw the basic
        'listitem background and to draw the focus rectangle
        e.DrawBackground()
        e.DrawFocusRectangle()

        'create the rectangle object
        Dim rect As Rectangle = e.Bounds

        'is the .Index within range?
        If (e.Index >= 0) AndAlso (e.Index < Me.Items.Count) Then

            'is the object an ImageListBoxItem?
            If TypeOf Me.Items.Item(e.Index) Is ImageListBoxItem Then

                'yes, cast it as such
                Dim item As ImageListBoxItem = DirectCast(Me.Items.Item(e.Index), _
                ImageListBoxItem)

                'declare and assign a textoffset variable
                'it represents the total horizontal amount of pixels
                'till the text will be drawn
                Dim textOffset As Integer = _LeftImageTextOffSet

                'do we have a reference to an imagelist control?
                If Me.ImageList IsNot Nothing Then

                    'we have an imagelist, 
                    'is the imageindex not -1, and within range?
                    If (item.ImageIndex <> -1) AndAlso _
                    (item.ImageIndex < Me.ImageList.Images.Count) Then

                        'yes, draw the image
                        Me.ImageList.Draw(e.Graphics, _
                        rect.Left, rect.Top, _
                        item.ImageIndex)
                    End If

                    'set the textoffset to the left size of the image
                    'plus the existing leftoffset
                    textOffset += Me.ImageList.ImageSize.Width
                End If

                'draw the text
                Using textBrush As New SolidBrush(e.ForeColor)
                    e.Graphics.DrawString(item.ToString, e.Font, _
                    textBrush, rect.Left + textOffset, _
                    rect.Top)
                End Using

            Else 'nope, object is another type, just draw it
                ' Other entries ignore the image column and start at the item's left edge.
                Using textBrush As New SolidBrush(e.ForeColor)
                    e.Graphics.DrawString(Me.Items.Item(e.Index).ToString, _
                    e.Font, textBrush, rect.Left, rect.Top)
                End Using
            End If
        End If

        'call the base OnDrawItem event
        MyBase.OnDrawItem(e)
    End Sub

#End Region

End Class
