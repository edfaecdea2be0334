' Draws each list entry with its own font, text color and height by keeping an ArrayList of
' ColorListBoxItemProperties next to Items, matched by index. AddItemsCore appends one default
' entry, built from the control's current Font, ForeColor and ItemHeight, for every item it
' receives, then hands the items to the base. OnMeasureItem and OnDrawItem read the entry at the
' item's index, so the two lists must stay aligned. SetItemProperties changes one entry, and
' ClearItemsProperties returns every entry to the control defaults.
Option Explicit On

Partial Public Class ColorListBox

    ''' <summary>
    ''' OwnerDrawVariable makes the base ask OnMeasureItem for each item's height, which is what
    ''' lets heights differ from item to item.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        ' Required for Windows Form Designer support
        InitializeComponent()

        ' Force owner-draw
        Me.DrawMode = DrawMode.OwnerDrawVariable

    End Sub

    ''' <summary>
    ''' Holds one ColorListBoxItemProperties per entry in Items, at the same index; drawing and
    ''' measuring cast entries to that type, so any other object stored here fails at the cast.
    ''' </summary>
    Private arlItemProps As New System.Collections.ArrayList

    ''' <summary>
    ''' Replacing the list swaps all per-item settings at once; the new list must hold a
    ''' ColorListBoxItemProperties at every index that Items has.
    ''' </summary>
    Public Property ItemProperties() As ArrayList
        Get
            Return arlItemProps
        End Get
        Set(ByVal value As ArrayList)
            arlItemProps = value
        End Set
    End Property


    ''' <summary>
    ''' An empty list gives e.Index -1, so only the background and focus rectangle are painted;
    ''' otherwise the item's text is drawn with the font and brush stored at its index.
    ''' </summary>
    Protected Overloads Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)

        ' This use of the RectangleF object overcomes
        ' potential truncation in the call to DrawString
        Dim aRect As New RectangleF(e.Bounds.X, _
                                    e.Bounds.Y, _
                                    e.Bounds.Width, _
                                    e.Bounds.Height)

        ' Paint with the item's background color...
        e.DrawBackground()

        ' ... then with the text in the proper font and color
        If e.Index >= 0 Then
            e.Graphics.DrawString(CStr(Me.Items(e.Index)), _
                                  (CType(ItemProperties(e.Index), ColorListBoxItemProperties)).Font, _
                                  (CType(ItemProperties(e.Index), ColorListBoxItemProperties)).Brush, _
                                  aRect)
        End If

        e.DrawFocusRectangle()

    End Sub
    ''' <summary>
    ''' The height comes from the properties entry at e.Index, so every item needs an entry before
    ''' the base asks for its size.
    ''' </summary>
    Protected Overloads Overrides Sub OnMeasureItem(ByVal e As System.Windows.Forms.MeasureItemEventArgs)

        ' Change the height of the item
        e.ItemHeight = (CType(ItemProperties(e.Index), ColorListBoxItemProperties)).ItemHeight

    End Sub

    Protected Overloads Overrides Sub AddItemsCore(ByVal value() As Object)

        ' One default entry per added object, appended in the same order the base appends the
        ' items, keeps the indices of both lists equal; a Nothing array adds nothing to either.
        If value IsNot Nothing Then
            Dim item As Object
            For Each item In value
                ItemProperties.Add(New ColorListBoxItemProperties(Me.Font, Me.ForeColor, Me.ItemHeight))
            Next
        End If
        MyBase.AddItemsCore(value)

    End Sub

    ''' <summary>
    ''' Resets one entry to the control's current Font, ForeColor and ItemHeight.
    ''' </summary>
    Public Sub SetItemProperties(ByVal index As Integer)

        ' Set the property settings to the specified item or index
        CType(arlItemProps.Item(index), ColorListBoxItemProperties).Font = Me.Font
        ' Each entry owns its SolidBrush, so the old brush is disposed before a new one replaces
        ' it; the Font is only a shared reference and is left alone.
        If CType(arlItemProps.Item(index), ColorListBoxItemProperties).Brush IsNot Nothing Then CType(arlItemProps.Item(index), ColorListBoxItemProperties).Brush.Dispose()
        CType(arlItemProps.Item(index), ColorListBoxItemProperties).Brush = New System.Drawing.SolidBrush(Me.ForeColor)
        CType(arlItemProps.Item(index), ColorListBoxItemProperties).ItemHeight = Me.ItemHeight

    End Sub

    Public Sub SetItemProperties(ByVal index As Integer, _
                                 ByVal itemFont As Font, _
                                 ByVal itemColor As Color, _
                                 ByVal itemHeight As Integer)

        ' Overloaded to set the property settings to the
        ' specified item(s) or index(es)
        CType(arlItemProps.Item(index), ColorListBoxItemProperties).Font = itemFont
        If CType(arlItemProps.Item(index), ColorListBoxItemProperties).Brush IsNot Nothing Then CType(arlItemProps.Item(index), ColorListBoxItemProperties).Brush.Dispose()
        CType(arlItemProps.Item(index), ColorListBoxItemProperties).Brush = New System.Drawing.SolidBrush(itemColor)
        CType(arlItemProps.Item(index), ColorListBoxItemProperties).ItemHeight = itemHeight

    End Sub

    ''' <summary>
    ''' Keeps every entry and resets each one, from 0 to Count - 1, to the control defaults; an
    ''' empty list leaves the loop body unrun.
    ''' </summary>
    Public Sub ClearItemsProperties()

        Dim i As Integer
        For i = 0 To arlItemProps.Count - 1
            SetItemProperties(i)
        Next

    End Sub

End Class

''' <summary>
''' Per-item drawing settings; the constructor turns the given color into a new SolidBrush that this
''' object holds.
''' </summary>
Public Class ColorListBoxItemProperties
    Inherits Object

    Private _Font As Font
    Public Property Font() As Font
        Get
            Return _Font
        End Get
        Set(ByVal Value As Font)
            _Font = Value
        End Set
    End Property

    Private _Brush As Brush
    Public Property Brush() As Brush
        Get
            Return _Brush
        End Get
        Set(ByVal Value As Brush)
            _Brush = Value
        End Set
    End Property

    Private _ItemHeight As Integer
    Public Property ItemHeight() As Integer
        Get
            Return _ItemHeight
        End Get
        Set(ByVal Value As Integer)
            _ItemHeight = Value
        End Set
    End Property

    Public Sub New(ByVal itemFont As Font, ByVal itemColor As Color, ByVal itemHeight As Integer)
        _Font = itemFont
        _Brush = New System.Drawing.SolidBrush(itemColor)
        _ItemHeight = itemHeight
    End Sub

End Class
