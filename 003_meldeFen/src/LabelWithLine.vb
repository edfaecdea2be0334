' Draws a label whose text is followed by a horizontal rule running from one pixel past the
' measured text width to the control's right edge, with an optional second rule one pixel lower in
' the bevel color. The rule's height follows the left-hand alignments: half the text height for
' TopLeft, half the control height for MiddleLeft, and half a text height above the bottom for
' BottomLeft. With the default 18-pixel height and MiddleLeft, the rule sits at y 9 and the bevel
' at y 10. Any other alignment leaves the height at zero, so no rule is drawn, and a font change
' repaints the control.
Partial Public Class LabelWithLine

  Dim _LineColor As Color
  Public Property LineColor() As Color
    Get
      Return _LineColor
    End Get
    Set(ByVal Value As Color)
      _LineColor = Value
    End Set
  End Property

  Dim _Bevel As Boolean = True
  Public Property Bevel() As Boolean
    Get
      Return _Bevel
    End Get
    Set(ByVal Value As Boolean)
      _Bevel = Value
    End Set
  End Property

  Dim _BevelColor As Color
  Public Property BevelColor() As Color
    Get
      Return _BevelColor
    End Get
    Set(ByVal Value As Color)
      _BevelColor = Value
    End Set
  End Property

  Protected Overloads Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
    MyBase.OnPaint(pe)
    Dim g As Graphics = pe.Graphics
    Dim p As New Point(0, 0)
    Dim p2 As New Point(0, 0)
    Dim f As Font = Me.Font
    Dim s As SizeF = g.MeasureString(Me.Text, f, Me.Width)
    p.X = s.Width + 1
    p2.X = Me.Width
    Dim a As ContentAlignment = Me.TextAlign
    If a = ContentAlignment.TopLeft Then
      p.Y = s.Height / 2
    ElseIf a = ContentAlignment.MiddleLeft Then
      p.Y = Me.Height / 2
    ElseIf a = ContentAlignment.BottomLeft Then
      p.Y = Me.Height - (s.Height / 2)
    End If
    p2.Y = p.Y
    If Not p2.Y = 0 Then
      Using linePen As New Pen(_LineColor)
        g.DrawLine(linePen, p, p2)
      End Using
      If _Bevel Then
        p.Y = p.Y + 1
        p2.Y = p.Y
        Using bevelPen As New Pen(_BevelColor)
          g.DrawLine(bevelPen, p, p2)
        End Using
      End If
    End If

  End Sub


  Public Sub New()
    MyBase.New()
    InitializeComponent()
    Me.AutoSize = False
    Me.Size = New Size(150, 18)
    Me.TextAlign = ContentAlignment.MiddleLeft
    Me.LineColor = Color.DarkGray
    Me.BevelColor = Color.White
    Me.Font = New System.Drawing.Font("Arial", 9)
  End Sub

  Private Sub LabelWithLine_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
    Me.Invalidate()
  End Sub

End Class
