Imports System.Drawing.Printing

''' <summary>
''' The printer of the program: its PrintDocument, the page margins the user set, and the area
''' inside them in millimetres, the unit the result pages draw in.
''' </summary>
Public Class Print_PHYSICAL

    Private _PrintDocument As New PrintDocument
    Private _Margins As New Margins(50, 50, 50, 50)
    Private _MarginBounds As New RectangleF(0, 0, 210, 297)

    Public Property PrintDocument As PrintDocument
        Get
            Return _PrintDocument
        End Get
        Set(ByVal value As PrintDocument)
            _PrintDocument = value
        End Set
    End Property

    ''' <summary>
    ''' The margins in hundredths of an inch, as the page setup dialog gives them.
    ''' </summary>
    Public ReadOnly Property Margins As Margins
        Get
            Return _Margins
        End Get
    End Property

    ''' <summary>
    ''' The area inside the margins in millimetres, measured from the printable corner of the page
    ''' and turned with the page: for landscape it is as wide as the paper is long.
    ''' </summary>
    Public ReadOnly Property MarginBounds As RectangleF
        Get
            Return _MarginBounds
        End Get
    End Property

    ''' <summary>
    ''' Gives doc the margins and works out MarginBounds from its paper, orientation and hard
    ''' margins.
    ''' </summary>
    Public Sub SetMarginBounds(ByVal doc As PrintDocument)
        With doc.DefaultPageSettings
            .Margins = New Margins(_Margins.Left, _Margins.Right, _Margins.Top, _Margins.Bottom)
            Dim paper As New Size(.PaperSize.Width, .PaperSize.Height)
            If .Landscape Then paper = New Size(paper.Height, paper.Width)
            Dim left As Single = Math.Max(0, _Margins.Left - .HardMarginX)
            Dim top As Single = Math.Max(0, _Margins.Top - .HardMarginY)
            _MarginBounds = New RectangleF(ToMillimeter(left), ToMillimeter(top),
                                           ToMillimeter(paper.Width - _Margins.Left - _Margins.Right),
                                           ToMillimeter(paper.Height - _Margins.Top - _Margins.Bottom))
        End With
    End Sub

    ''' <summary>
    ''' Turns g, drawn in millimetres, by 270 degrees so that a landscape page is drawn in landscape
    ''' coordinates on a device that gives a portrait page (the print preview here): the top of the
    ''' drawing comes to the left edge of the sheet. A device that gives the page already turned, or
    ''' a g already turned, is left as it is.
    ''' </summary>
    Public Sub Drive270(ByVal g As Graphics)
        Dim state As Drawing2D.GraphicsState = g.Save()
        g.ResetTransform()
        g.ResetClip()
        Dim device As RectangleF = g.VisibleClipBounds
        g.Restore(state)

        If device.Height <= device.Width Then Return
        If Math.Abs(g.Transform.Elements(0)) < 0.5 Then Return
        With _PrintDocument.DefaultPageSettings
            Dim sheetLength As Single = Math.Max(.PaperSize.Width, .PaperSize.Height) - 2 * .HardMarginY
            g.TranslateTransform(0, ToMillimeter(sheetLength))
        End With
        g.RotateTransform(270)
    End Sub

    Private Shared Function ToMillimeter(ByVal hundredthsOfAnInch As Single) As Single
        Return hundredthsOfAnInch * 25.4F / 100
    End Function

End Class
