Namespace Global.System.Windows.Forms

    ''' <summary>
    ''' A ComboBox that draws each item's image from ImageList before its text: an ImageComboItem
    ''' shows the image of its ImageIndex, any other item its text alone.
    ''' </summary>
    Public Class ImageCombo
        Inherits ComboBox

        Private _ImageList As ImageList

        Public Sub New()
            ' OwnerDrawFixed makes the combo call OnDrawItem for each item, with every item
            ' ItemHeight high.
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        Public Property ImageList As ImageList
            Get
                Return _ImageList
            End Get
            Set(ByVal value As ImageList)
                _ImageList = value
                ' The height grows to hold the image plus a pixel above and below, but never
                ' shrinks; 16-pixel images with ItemHeight 15 give 18.
                If value IsNot Nothing Then ItemHeight = Math.Max(ItemHeight, value.ImageSize.Height + 2)
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            ' The index is -1 when the edit part is drawn with nothing selected; only background
            ' and focus rectangle are drawn then.
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Dim item As Object = Items(e.Index)
                Dim left As Integer = e.Bounds.Left + 2
                Dim comboItem As ImageComboItem = TryCast(item, ImageComboItem)
                If _ImageList IsNot Nothing Then
                    ' An ImageIndex out of range, such as the default -1, draws no image for that
                    ' item.
                    If comboItem IsNot Nothing AndAlso comboItem.ImageIndex >= 0 AndAlso comboItem.ImageIndex < _ImageList.Images.Count Then
                        _ImageList.Draw(e.Graphics, left, e.Bounds.Top + (e.Bounds.Height - _ImageList.ImageSize.Height) \ 2, comboItem.ImageIndex)
                    End If
                    ' The image width plus a 4-pixel gap is kept for every item once ImageList is
                    ' set, so all texts start in the same column.
                    left += _ImageList.ImageSize.Width + 4
                End If
                Dim textBounds As New Rectangle(left, e.Bounds.Top, e.Bounds.Right - left, e.Bounds.Height)
                ' With no DisplayMember, GetItemText falls back to ToString, which for an
                ' ImageComboItem is its Text.
                TextRenderer.DrawText(e.Graphics, GetItemText(item), e.Font, textBounds, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub

    End Class

End Namespace
