' Draws a thin two-tone horizontal line: one pixel in Color1 at y=1 and one pixel in Color2 just
' below at y=2. This gives a raised or etched look. The control's height is forced to 5 on every
' resize. The color setters only store the value, so a new color shows on the next repaint.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Reflection.Emit
Imports System.Runtime.InteropServices.ComTypes


Partial Public Class Line3D
    Inherits System.Windows.Forms.UserControl

#Region "PRIVATE FIELDS"

    Private _Color1 As Color = Color.Gray
    Private _Color2 As Color = Color.White

#End Region

#Region "CONSTRUCTOR"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "PUBLIC PROPERTIES"

    Public Property Color1() As Color
        Get
            Return _Color1
        End Get
        Set(ByVal value As Color)
            _Color1 = value
        End Set
    End Property

    Public Property Color2() As Color
        Get
            Return _Color2
        End Get
        Set(ByVal value As Color)
            _Color2 = value
        End Set
    End Property

#End Region

#Region "EVENTS"

    ''' <summary>
    ''' Both lines start at x=1 and run to the control's current width.
    ''' </summary>
    Private Sub Line3D_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using pen1 As New Pen(Color1, 1)
            e.Graphics.DrawLine(pen1, 1, 1, Me.Size.Width, 1)
        End Using
        Using pen2 As New Pen(Color2, 1)
            e.Graphics.DrawLine(pen2, 1, 2, Me.Size.Width, 2)
        End Using
    End Sub

    ''' <summary>
    ''' Any height set by a caller or the designer is overwritten.
    ''' </summary>
    Private Sub Line3D_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Height = 5
    End Sub


#End Region

End Class
