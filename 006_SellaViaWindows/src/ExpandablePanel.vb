' A container panel that switches between a short height and a tall one, toggled by a
' DropDownButton kept in its top-right corner. Changing Expanded resizes the panel, hides child
' controls that start below the new bottom edge, can shift sibling controls underneath it, and
' raises ExpandedChanged. The Resize handler keeps the button's place and style in step with
' Expanded. The Paint handler draws a gray guide line below the button while Expandable is on.
Imports System.ComponentModel
<Designer("System.Windows.Forms.Design.ParentControlDesigner, System.Design", GetType(System.ComponentModel.Design.IDesigner))> _
Partial Public Class ExpandablePanel
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Both heights start at the height the panel has when field initializers run, which is before
    ''' InitializeComponent applies any designer size.
    ''' </summary>
    Private _Min As Integer = Me.Height            '隐藏时高度
    Private _Max As Integer = Me.Height                '正常高度
    Private _Expanded As Boolean = True                  '是否展开
    Private _Expandable As Boolean = True               '是否可插入
    Private _AutoControlArrange As Boolean = False    '自动移动控件
    Private _ButtonOffset As Integer = 3                  '按钮偏移量

    Public Event ExpandedChanged As ExpandedChangedEventHandler
    Public Delegate Sub ExpandedChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Protected Sub OnExpandedChanged()
        RaiseEvent ExpandedChanged(Me, EventArgs.Empty)
    End Sub

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    Public Property Max() As Integer
        Get
            Return _Max
        End Get
        Set(ByVal value As Integer)
            _Max = value
        End Set
    End Property

    Public Property Min() As Integer
        Get
            Return _Min
        End Get
        Set(ByVal value As Integer)
            _Min = value
        End Set
    End Property
    Public Property Expanded() As Boolean
        Get
            Return _Expanded
        End Get
        Set(ByVal value As Boolean)
            If (_Expanded <> value) Then
                _Expanded = value
                ' This runs before Height changes, so siblings are compared against the old bottom
                ' edge.
                Me.RefreshDownControls()
                If (_Expanded = True) Then
                    Me.Height = _Max
                Else
                    Me.Height = _Min
                End If
                Dim curcontrol As Control
                For Each curcontrol In Me.Controls
                    ' Children whose Top lies at or below the new bottom edge are hidden. Every
                    ' child above it is made visible, including any that other code had hidden.
                    If curcontrol.Top < Me.Height Then curcontrol.Visible = True Else curcontrol.Visible = False
                Next
                Me.Invalidate()
                Me.OnExpandedChanged()

            End If
        End Set
    End Property
    Public Property Expandable() As Boolean
        Get
            Return _Expandable
        End Get
        Set(ByVal value As Boolean)
            _Expandable = value
            DropDownButton1.Visible = _Expandable
            Invalidate()
        End Set
    End Property
    Public Property AutoControlArrange() As Boolean
        Get
            Return _AutoControlArrange
        End Get
        Set(ByVal value As Boolean)
            _AutoControlArrange = value
        End Set
    End Property
    Public Property ButtonOffset() As Integer
        Get
            Return _ButtonOffset
        End Get
        Set(ByVal value As Integer)
            If _ButtonOffset <> value Then
                _ButtonOffset = value
                ' Calling OnResize raises Resize, which moves the button to the new offset.
                Me.OnResize(EventArgs.Empty)
            End If
        End Set
    End Property

    Private Sub RefreshDownControls()        '移动位于Down下方控件
        Dim cur, down As Control
        Dim offset As Integer
        ' Nothing is moved unless AutoControlArrange is on and a parent exists, because the
        ' controls moved are siblings in the parent's collection.
        If _AutoControlArrange = False Or Me.Parent Is Nothing Then Exit Sub
        ' With Max 200 and Min 40, each qualifying sibling moves down 160 pixels on expand and up
        ' 160 pixels on collapse.
        offset = _Max - _Min
        For Each cur In Me.Parent.Controls
            ' A sibling qualifies only if its left edge lies within the panel's horizontal span,
            ' inclusive at both ends, and its top is at or below the panel's bottom edge.
            If cur.Left >= Me.Left And cur.Left <= Me.Left + Me.Width Then
                If cur.Top >= Me.Top + Me.Height Then
                    If _Expanded = True Then
                        down = cur
                        down.Top = down.Top + offset
                    Else
                        down = cur
                        down.Top = down.Top - offset
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub DropDownButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DropDownButton1.Click
        Me.Expanded = Not _Expanded
    End Sub

    Private Sub ExpandablePanel_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        If _Expanded = True Then
            DropDownButton1.Location = New Point(Me.Width - _ButtonOffset - DropDownButton1.Width, _ButtonOffset)
            DropDownButton1.Style = DropDownButton.ButtonStyle.Drop
        Else
            DropDownButton1.Location = New Point(Me.Width - _ButtonOffset - DropDownButton1.Width, _ButtonOffset)
            DropDownButton1.Style = DropDownButton.ButtonStyle.Down
        End If
    End Sub
    Private Sub ExpandablePanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        If _Expandable = True Then
            ' With ButtonOffset 3 and a panel 100 high, the line ends at y2 = 100 - 3 - 6 = 91,
            ' and a 6-pixel circle hangs from there. Nothing is drawn unless y2 is below the
            ' button's bottom plus the offset.
            Dim x As Single = DropDownButton1.Location.X + (DropDownButton1.Width / 2) - 1
            Dim r As Single = 6
            Dim y1 As Single = DropDownButton1.Location.Y + DropDownButton1.Height + _ButtonOffset
            Dim y2 As Single = Me.Size.Height - _ButtonOffset - r
            If (y2 > y1) Then
                e.Graphics.DrawLine(Pens.Gray, x, y1, x, y2)
                e.Graphics.DrawEllipse(Pens.Gray, x - r / 2, y2, r, r)
            End If

        End If
    End Sub

    
End Class
