''' <summary>
''' The frame of every printed page, in millimetres inside the printer's margins: a header with the
''' logo, the building project (BP) and the caption with the page, a footer with the designer's
''' address (Adr), the project number and the date. ClientBound is the area left for the page's
''' content.
''' </summary>
Public Class PageFrame

    Private Const _HeaderHeight As Single = 20
    Private Const _FooterHeight As Single = 10
    Private Const _LogoWidth As Single = 55
    Private Const _CaptionWidth As Single = 50
    Private Const _Gap As Single = 3

    Private _Printer As Print_PHYSICAL
    Private _Frame As RectangleF
    Private _ClientBound As RectangleF
    Private _LogoBitmap As Bitmap
    Private _Data_Project As Data.StructureProject
    Private _Font As New Font("Arial", 8)
    Private _CaptionFont As New Font("Arial", 10, FontStyle.Bold)

    Public ReadOnly Property ClientBound As RectangleF
        Get
            Return _ClientBound
        End Get
    End Property

    Public Property LogoBitmap As Bitmap
        Get
            Return _LogoBitmap
        End Get
        Set(ByVal value As Bitmap)
            _LogoBitmap = value
        End Set
    End Property

    Public Property Data_Project As Data.StructureProject
        Get
            Return _Data_Project
        End Get
        Set(ByVal value As Data.StructureProject)
            _Data_Project = value
        End Set
    End Property

    ''' <summary>
    ''' Takes the frame from the printer's margin bounds, so SetMarginBounds must have run first.
    ''' </summary>
    Public Sub Init(ByVal printer As Print_PHYSICAL)
        _Printer = printer
        _Frame = printer.MarginBounds
        _ClientBound = New RectangleF(_Frame.X + _Gap, _Frame.Y + _HeaderHeight + _Gap,
                                      _Frame.Width - 2 * _Gap, _Frame.Height - _HeaderHeight - _FooterHeight - 2 * _Gap)
    End Sub

    ''' <summary>
    ''' Draws the frame on g in millimetres, turned for landscape like the page content, and leaves
    ''' g as it was.
    ''' </summary>
    Public Sub Draw(ByVal g As Graphics, ByVal pageText As String, ByVal caption As String)
        Dim state As Drawing2D.GraphicsState = g.Save()
        g.PageUnit = GraphicsUnit.Millimeter
        g.PageScale = 1
        If _Printer.PrintDocument.DefaultPageSettings.Landscape Then _Printer.Drive270(g)

        Dim pen As New Pen(Color.Black, 0.2F)
        Dim text As New FString
        Dim lineHeight As Single = FString.ToPageUnits(g, _Font.GetHeight(1))
        With _Frame
            Dim headerBottom As Single = .Top + _HeaderHeight
            Dim footerTop As Single = .Bottom - _FooterHeight
            Dim captionLeft As Single = .Right - _CaptionWidth
            g.DrawRectangle(pen, .X, .Y, .Width, .Height)
            g.DrawLine(pen, .Left, headerBottom, .Right, headerBottom)
            g.DrawLine(pen, .Left, footerTop, .Right, footerTop)
            g.DrawLine(pen, .Left + _LogoWidth, .Top, .Left + _LogoWidth, headerBottom)
            g.DrawLine(pen, captionLeft, .Top, captionLeft, headerBottom)
            g.DrawLine(pen, captionLeft, footerTop, captionLeft, .Bottom)

            If _LogoBitmap IsNot Nothing Then
                Dim cell As New RectangleF(.Left + 1, .Top + 1, _LogoWidth - 2, _HeaderHeight - 2)
                Dim scale As Single = Math.Min(cell.Width / _LogoBitmap.Width, cell.Height / _LogoBitmap.Height)
                Dim width As Single = _LogoBitmap.Width * scale
                Dim height As Single = _LogoBitmap.Height * scale
                g.DrawImage(_LogoBitmap, cell.X + (cell.Width - width) / 2, cell.Y + (cell.Height - height) / 2, width, height)
            End If

            If _Data_Project IsNot Nothing Then
                For i As Integer = 0 To 2
                    text.Draw(_Data_Project.BP(i), g, _Font, Brushes.Black, .Left + _LogoWidth + 2, .Top + 2 + i * lineHeight)
                Next
                For i As Integer = 0 To 1
                    text.Draw(_Data_Project.Adr(i), g, _Font, Brushes.Black, .Left + 2, footerTop + 1 + i * lineHeight)
                Next
                text.Draw(_Data_Project.PrNr, g, _Font, Brushes.Black, captionLeft + 2, footerTop + 1)
            End If

            text.Draw(caption, g, _CaptionFont, Brushes.Black, captionLeft + 2, .Top + 2)
            text.Draw(pageText, g, _Font, Brushes.Black, captionLeft + 2, headerBottom - 2 - lineHeight)
            text.Draw(DateTime.Now.ToShortDateString, g, _Font, Brushes.Black, captionLeft + 2, footerTop + 1 + lineHeight)
        End With
        g.Restore(state)
    End Sub

End Class
