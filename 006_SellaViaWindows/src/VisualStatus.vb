Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>
''' Status light: green for Positiv and Okey, red for Negativ and NotOkey.
''' </summary>
Public Class VisualStatus

    Inherits Control

    Public Enum eVisualStatus
        Positiv
        Negativ
        Okey
        NotOkey
    End Enum

    ''' <summary>
    ''' The light starts as NotOkey, so a new control shows red until Status is set.
    ''' </summary>
    Private _Status As eVisualStatus = eVisualStatus.NotOkey

    Sub New()
        ' UserPaint with AllPaintingInWmPaint and OptimizedDoubleBuffer lets OnPaint draw the
        ' whole control without flicker, and ResizeRedraw repaints on every resize so the circle
        ' stays fitted and centred.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property Status() As eVisualStatus
        Get
            Return _Status
        End Get
        Set(ByVal value As eVisualStatus)
            _Status = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim light As Color = Color.Red
        If _Status = eVisualStatus.Positiv Or _Status = eVisualStatus.Okey Then light = Color.LimeGreen
        ' The circle fits the shorter side, less one pixel so its outline stays inside the client
        ' area; a 30 by 20 control gives size 19 and a circle at (5, 0).
        Dim size As Integer = Math.Min(Width, Height) - 1
        ' A control one pixel or less on a side draws nothing, since the gradient brush cannot
        ' take an empty rectangle.
        If size > 0 Then
            Dim circle As New Rectangle((Width - size) \ 2, (Height - size) \ 2, size, size)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Using b As New LinearGradientBrush(circle, Color.White, light, LinearGradientMode.ForwardDiagonal)
                e.Graphics.FillEllipse(b, circle)
            End Using
            e.Graphics.DrawEllipse(Pens.DimGray, circle)
        End If
        MyBase.OnPaint(e)
    End Sub

End Class
