Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Imports SellaVia
Imports SellaVia.Data


Public Class cPageFrame

    Private _LogoBitmap As System.Drawing.Bitmap = My.Resources.Resources.Meldator
    ''' <summary>
    ''' Sizes below are given in tenths of a millimetre and hold hundredths of an inch only after
    ''' ConvertToInches has run in the constructor.
    ''' </summary>
    Private _Offset_LeftRight As Single = 80
    Private _Offset_TopBottom As Single = 30
    Private _Logo_Width As Single = 550
    Private _Bauvorhaben_Width As Single = 750
    Private _Position_Width As Single = 500
    ''' <summary>
    ''' Field initializers run in order, so this takes the raw 500 of _Position_Width, and
    ''' ConvertToInches then converts it separately.
    ''' </summary>
    Private _Date_Width As Single = _Position_Width
    Private _Header_Height As Single = 200
    Private _Footer_Height As Single = 100
    Private _Visible As Boolean = True

    Private _Project_Heading As String = ""
    Private _ProjectNr_Heading As String = ""
    Private _Page_Heading As String = ""
    Private _Position_Heading As String = ""
    Private _Date_Heading As String = ""
    Private _Firma_Heading As String = ""
    Private _Ersteller_Heading As String = ""

    ''' <summary>
    ''' Physical size of _LogoBitmap in hundredths of an inch, filled by ConvertToInches from the
    ''' pixel size and the bitmap resolution.
    ''' </summary>
    Private _sizLogoBitmap As New SizeF(0, 0)


    'Member to print
    Private _FileName As String = ""

    'Copyright by Word pagefooter
    Private _Copyright As String = String.Empty

    Dim myPen As New Pen(Color.Black, 0.8)
    Dim myFont As New Font("Arial", 8)

    Public PageFrameEventArgs As New cPageFrameEventArgs
    ''' <summary>
    ''' Set by Draw to the frame rectangle in Graphics coordinates and read again by DrawPagesInfo,
    ''' so it holds the last page drawn.
    ''' </summary>
    Public HardMarginBounds As New Rectangle(0, 0, 1, 1)
    ''' <summary>
    ''' Draw reads BP(0) to BP(2), PrNr, Adr(0) and Adr(1), so these must be filled before printing.
    ''' </summary>
    Public ProjektDaten As StructureProject

    ''' <summary>
    ''' Shared, so every instance sees the text set by the most recently constructed frame.
    ''' </summary>
    Public Shared _TextDALNONO_LANLADEX As String = String.Empty

    ReadOnly Property Header_Height As Single
        Get
            Return _Header_Height
        End Get
    End Property

    ReadOnly Property Footer_Height As Single
        Get
            Return _Footer_Height
        End Get
    End Property

    ''' <summary>
    ''' SetAppStrings must run before the empty check below, so an empty address from the chosen
    ''' setting falls back to the built-in text.
    ''' </summary>
    Sub New()

        SetAppStrings()

        ' Converts the fields in place, so it must run exactly once per instance; a second call
        ' would shrink every size again.
        ConvertToInches()

        If _TextDALNONO_LANLADEX = "" Then
            _TextDALNONO_LANLADEX = "Meldator, Musterweg 1, 12345 Musterstadt, Germany " &
                                "Tel.: +49 000 000 0, Fax: +49 000 000 1 "
        End If
        _Copyright = My.Resources.pageFrame_Copyright

    End Sub

    Private Sub SetAppStrings()

        _Project_Heading = My.Resources.pageFrame_Project_Heading
        _ProjectNr_Heading = My.Resources.pageFrame_ProjectNr_Heading
        _Page_Heading = My.Resources.pageFrame_Page_Heading
        _Position_Heading = My.Resources.pageFrame_Position_Heading
        _Date_Heading = My.Resources.pageFrame_Date_Heading
        _Firma_Heading = My.Resources.pageFrame_Firma_Heading
        _Ersteller_Heading = My.Resources.pageFrame_Ersteller_Heading

        ' The printout address option picks the source of the shared address text; a value
        ' matching none of the cases leaves the previous text unchanged.
        Select Case CStr(Setting.GetValue("Options", "AddressOnPrintout", "rbStandard"))
            Case "rbStandard"
                ' Non-empty resource lines are joined with ", " and the last part is appended
                ' without a separator.
                Dim myTextDalnonoLanladex As String = ""
                Dim myText As String = ""
                myText = My.Resources.frmContact_lblFirma_Titel
                If myText <> "" Then myTextDalnonoLanladex &= myText & ", "
                myText = My.Resources.frmContact_lblFirma_Zeile1
                If myText <> "" Then myTextDalnonoLanladex &= myText & ", "
                myText = My.Resources.frmContact_lblFirma_Zeile2
                If myText <> "" Then myTextDalnonoLanladex &= myText & ", "
                myText = My.Resources.frmContact_lblFirma_Zeile3
                If myText <> "" Then myTextDalnonoLanladex &= myText & ", "
                myText = My.Resources.frmContact_lblFirma_Zeile4
                If myText <> "" Then myTextDalnonoLanladex &= myText & ", "
                myText = My.Resources.frmContact_lblCC_Zeile2
                If myText <> "" Then myTextDalnonoLanladex &= myText & ", "
                myText = My.Resources.frmContact_lblCC_Zeile3
                If myText <> "" Then myTextDalnonoLanladex &= myText

                _TextDALNONO_LANLADEX = myTextDalnonoLanladex

            Case "rbNewMarkets_Portugal"
                _TextDALNONO_LANLADEX = Setting.GetValue("Options", "NewMarkets_Portugal", "")

            Case "rbNewMarkets_Spain"
                _TextDALNONO_LANLADEX = Setting.GetValue("Options", "NewMarkets_Spain", "")

            Case "rbAlternative"
                _TextDALNONO_LANLADEX = Setting.GetValue("Options", "Alternative", "")

        End Select

    End Sub

    ''' <summary>
    ''' Each value goes from tenths of a millimetre to thousandths of an inch, and the division by
    ''' 10 gives hundredths of an inch. For example, 80 (8 mm) becomes about 315 thousandths and so
    ''' about 31.5, and the header height of 200 becomes about 78.7.
    ''' </summary>
    Private Sub ConvertToInches()

        Dim from As PrinterUnit = PrinterUnit.TenthsOfAMillimeter
        Dim [to] As PrinterUnit = PrinterUnit.ThousandthsOfAnInch

        _Offset_LeftRight = PrinterUnitConvert.Convert(_Offset_LeftRight, from, [to]) / 10
        _Offset_TopBottom = PrinterUnitConvert.Convert(_Offset_TopBottom, from, [to]) / 10

        _Logo_Width = PrinterUnitConvert.Convert(_Logo_Width, from, [to]) / 10
        _Bauvorhaben_Width = PrinterUnitConvert.Convert(_Bauvorhaben_Width, from, [to]) / 10
        _Position_Width = PrinterUnitConvert.Convert(_Position_Width, from, [to]) / 10
        _Date_Width = PrinterUnitConvert.Convert(_Date_Width, from, [to]) / 10

        _Header_Height = PrinterUnitConvert.Convert(_Header_Height, from, [to]) / 10
        _Footer_Height = PrinterUnitConvert.Convert(_Footer_Height, from, [to]) / 10

        ' Pixels divided by dots per inch give inches, and times 100 gives hundredths of an inch.
        ' A 300 pixel wide logo at 150 dpi yields 200.
        _sizLogoBitmap.Width = (_LogoBitmap.Width / _LogoBitmap.HorizontalResolution) * 100
        _sizLogoBitmap.Height = (_LogoBitmap.Height / _LogoBitmap.VerticalResolution) * 100

    End Sub

    Sub Draw(ev As PrintPageEventArgs)

        With PageFrameEventArgs

            If Not _Visible Then Return

            Dim myGraphics As Graphics = ev.Graphics
            ' The state is restored after the text cells so that the clip regions set below do not
            ' affect the rotated footer text.
            Dim gState As GraphicsState = myGraphics.Save

            HardMarginBounds = New System.Drawing.Rectangle(ev.MarginBounds.X, ev.MarginBounds.Y, ev.MarginBounds.Width, ev.MarginBounds.Height)

            ' When the origin is not at the margins, the Graphics origin sits at the printable
            ' area's corner, so the hard margin is subtracted to land on the margin rectangle.
            ' Negative values are clamped to 0.
            HardMarginBounds.X = Math.Max(0, ev.MarginBounds.X - ev.PageSettings.HardMarginX)
            HardMarginBounds.Y = Math.Max(0, ev.MarginBounds.Y - ev.PageSettings.HardMarginY)

            If frmMain.PrintDocument1.OriginAtMargins Then
                HardMarginBounds.X = 0
                HardMarginBounds.Y = 0
            End If

            With HardMarginBounds

                'Logo center of global frame
                Dim dRatio As Double = 0.1
                ' The logo is scaled to a tenth of its pixel size and centred in the logo cell. A
                ' 1000x500 pixel bitmap gives 100x50 units, inset (216.5-100)/2 ≈ 58 from the
                ' left.
                Dim rectLogo As New Rectangle(.Left + CInt((_Logo_Width - (_LogoBitmap.Width * dRatio)) / 2),
                         .Top + CInt((_Header_Height - (_LogoBitmap.Height * dRatio)) / 2),
                         CInt(_LogoBitmap.Width * dRatio),
                         CInt(_LogoBitmap.Height * dRatio))
                myGraphics.DrawImage(_LogoBitmap, rectLogo, 0, 0, _LogoBitmap.Width, _LogoBitmap.Height, GraphicsUnit.Pixel)


                myGraphics.DrawRectangle(myPen, HardMarginBounds)

                myGraphics.DrawString(_FileName, myFont, Brushes.Black, .Left, .Top + .Height)

                ' The project column takes the width left over after the logo and position
                ' columns. A 650 wide frame gives 650-216.5-196.9 ≈ 236.6, and DrawPagesInfo
                ' relies on this value.
                _Bauvorhaben_Width = .Width - _Logo_Width - _Position_Width

                Dim myStartPoint As New PointF(.Left, .Top + _Header_Height)
                Dim myEndPoint As New PointF(myStartPoint.X + .Width, myStartPoint.Y)

                myGraphics.DrawLine(myPen, myStartPoint, myEndPoint)

                myStartPoint.X = myStartPoint.X + _Logo_Width
                myStartPoint.Y = .Top
                myEndPoint.X = myStartPoint.X
                myGraphics.DrawLine(myPen, myStartPoint, myEndPoint)

                myStartPoint.X = myStartPoint.X + _Bauvorhaben_Width
                myEndPoint.X = myStartPoint.X
                myGraphics.DrawLine(myPen, myStartPoint, myEndPoint)
                ' Splits the position column at half the header height; the upper half is then cut
                ' into the project number and page cells.
                myStartPoint.Y = myStartPoint.Y + _Header_Height / 2
                myEndPoint.X = myEndPoint.X + _Position_Width
                myEndPoint.Y = myStartPoint.Y

                myGraphics.DrawLine(myPen, myStartPoint, myEndPoint)

                ' The end point keeps the half-height Y, so this vertical line only spans the
                ' upper half of the position column.
                myStartPoint.X = myStartPoint.X + _Position_Width / 2
                myStartPoint.Y = .Top
                myEndPoint.X = myStartPoint.X
                myGraphics.DrawLine(myPen, myStartPoint, myEndPoint)

                myStartPoint.X = .Left
                myStartPoint.Y = .Top + .Height - _Footer_Height
                myEndPoint.X = myStartPoint.X + .Width
                myEndPoint.Y = myStartPoint.Y
                myGraphics.DrawLine(myPen, myStartPoint, myEndPoint)

                ' Separates the date cell at the right of the footer, whose width is _Date_Width.
                myStartPoint.X = myStartPoint.X + (.Width - _Date_Width)
                myEndPoint.X = myStartPoint.X
                myEndPoint.Y = myStartPoint.Y + _Footer_Height
                myGraphics.DrawLine(myPen, myStartPoint, myEndPoint)

                myStartPoint.X = .Left + _Logo_Width / 2
                myStartPoint.Y = .Top + .Height - _Footer_Height
                myEndPoint.X = myStartPoint.X
                myEndPoint.Y = myStartPoint.Y + _Footer_Height
                myGraphics.DrawLine(myPen, myStartPoint, myEndPoint)

                Dim rectText As RectangleF
                ' The height of a sample string gives the line spacing for every text row below.
                Dim mySizeF As SizeF = myGraphics.MeasureString("ABC", myFont)

                Dim myBorderGaps_RedDalnonoCorporate As Byte = 10
                ' Posting is always in 10th MM, so convert from 10th MM to hundredths of an inch.
                ' Posting effective for exact 100 percent, otherwise not exact.
                myBorderGaps_RedDalnonoCorporate = PrinterUnitConvert.Convert(myBorderGaps_RedDalnonoCorporate, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch) / 10

                rectText.X = .Left + _Logo_Width + myBorderGaps_RedDalnonoCorporate
                rectText.Y = .Top + myBorderGaps_RedDalnonoCorporate
                rectText.Width = _Bauvorhaben_Width - 2 * myBorderGaps_RedDalnonoCorporate
                rectText.Height = _Header_Height - 2 * myBorderGaps_RedDalnonoCorporate

                ' Each cell gets its own clip, so text longer than the cell is cut off at its
                ' inner border instead of running into neighbours.
                myGraphics.SetClip(rectText)

                myGraphics.DrawString(_Project_Heading, myFont, Brushes.Black, rectText.X, rectText.Y)

                myGraphics.DrawString(ProjektDaten.BP(0), myFont, Brushes.Black, rectText.X, rectText.Y + mySizeF.Height)
                myGraphics.DrawString(ProjektDaten.BP(1), myFont, Brushes.Black, rectText.X, rectText.Y + 2 * mySizeF.Height)
                myGraphics.DrawString(ProjektDaten.BP(2), myFont, Brushes.Black, rectText.X, rectText.Y + 3 * mySizeF.Height)

                ' Moves into the upper left quarter of the position column; Y stays at the header
                ' top plus the gap.
                rectText.X = rectText.X + _Bauvorhaben_Width
                rectText.Width = _Position_Width / 2 - 2 * myBorderGaps_RedDalnonoCorporate
                rectText.Height = _Header_Height / 2 - 2 * myBorderGaps_RedDalnonoCorporate

                myGraphics.SetClip(rectText)

                myGraphics.DrawString(_ProjectNr_Heading, myFont, Brushes.Black, rectText.X, rectText.Y)
                myGraphics.DrawString(ProjektDaten.PrNr, myFont, Brushes.Black, rectText.X, rectText.Y + mySizeF.Height)

                ' Same size and row, shifted into the upper right quarter, the page cell.
                rectText.X = rectText.X + _Position_Width / 2

                myGraphics.SetClip(rectText)

                myGraphics.DrawString(_Page_Heading, myFont, Brushes.Black, rectText.X, rectText.Y)
                myGraphics.DrawString(CStr(PageFrameEventArgs.CurrentPage), myFont, Brushes.Black, rectText.X, rectText.Y + mySizeF.Height)

                ' Back to the left edge of the position column in the lower header half, now
                ' spanning the full column width.
                rectText.X = rectText.X - _Position_Width / 2
                rectText.Y = rectText.Y + _Header_Height / 2
                rectText.Width = _Position_Width - 2 * myBorderGaps_RedDalnonoCorporate

                myGraphics.SetClip(rectText)

                myGraphics.DrawString(_Position_Heading, myFont, Brushes.Black, rectText.X, rectText.Y)
                myGraphics.DrawString(PageFrameEventArgs.PositionName, myFont, Brushes.Black, rectText.X, rectText.Y + mySizeF.Height)

                ' The footer text cell covers everything left of the date cell.
                rectText.X = .Left + myBorderGaps_RedDalnonoCorporate
                rectText.Y = .Top + .Height - _Footer_Height + myBorderGaps_RedDalnonoCorporate
                rectText.Width = .Width - _Date_Width - 2 * myBorderGaps_RedDalnonoCorporate
                rectText.Height = _Footer_Height - 2 * myBorderGaps_RedDalnonoCorporate

                myGraphics.SetClip(rectText)

                myGraphics.DrawString(ProjektDaten.Adr(0), myFont, Brushes.Black, rectText.X, rectText.Y)
                myGraphics.DrawString(ProjektDaten.Adr(1), myFont, Brushes.Black, rectText.X, rectText.Y + mySizeF.Height)

                ' A copy of the resource bitmap is drawn at a fixed offset and width, and both
                ' bitmaps are disposed after drawing. The footer clip is still active here.
                Using myLogo As Bitmap = My.Resources.DALNONO_logo, mybmp As New Bitmap(myLogo)
                    myGraphics.DrawImage(mybmp, New RectangleF(.Left + 30, .Bottom - _Footer_Height + 5, 45, _Footer_Height - 10))
                End Using


                ' Only X and width change, so the date text keeps the footer row's Y and height.
                rectText.X = rectText.X + (.Width - _Date_Width)
                rectText.Width = _Date_Width - 2 * myBorderGaps_RedDalnonoCorporate

                myGraphics.SetClip(rectText)

                myGraphics.DrawString(_Date_Heading, myFont, Brushes.Black, rectText.X, rectText.Y)
                myGraphics.DrawString(PageFrameEventArgs.ExactDateTime, myFont, Brushes.Black, rectText.X, rectText.Y + mySizeF.Height)

                rectText.X = .Left
                rectText.Y = .Top + .Height + myBorderGaps_RedDalnonoCorporate / 2
                rectText.Width = .Width
                rectText.Height = mySizeF.Height

                myGraphics.SetClip(rectText)

                myGraphics.DrawString(PageFrameEventArgs.FileName, myFont, Brushes.Black, rectText.X, rectText.Y)

                ' Restoring removes the last clip, and the fresh save lets the transform below be
                ' undone in turn.
                myGraphics.Restore(gState)

                gState = myGraphics.Save

                ' In landscape the address line runs horizontally one text line above the frame.
                ' In portrait the origin moves one line left of the frame at the footer top and is
                ' rotated -90 degrees, so the text runs upward along the left edge.
                If ev.PageSettings.Landscape Then
                    myGraphics.TranslateTransform(.Left, .Top - mySizeF.Height)
                Else
                    myGraphics.TranslateTransform(.Left - mySizeF.Height, .Top + .Height - _Footer_Height)
                    myGraphics.RotateTransform(-90)
                End If

                myGraphics.DrawString(_TextDALNONO_LANLADEX & "     " & _Copyright, myFont, Brushes.Black, 0, 0)

                myGraphics.Restore(gState)

            End With

        End With

    End Sub

    ''' <summary>
    ''' Uses HardMarginBounds and _Bauvorhaben_Width as Draw left them, so Draw must run earlier for
    ''' the same page. Its clip stays set on the Graphics after return.
    ''' </summary>
    Sub DrawPagesInfo(ev As PrintPageEventArgs)

        With PageFrameEventArgs

            If Not _Visible Then Return

            Dim myGraphics As Graphics = ev.Graphics

            With HardMarginBounds

                Dim rectText As RectangleF
                Dim mySizeF As SizeF = myGraphics.MeasureString("ABC", myFont)

                Dim myBorderGaps_RedDalnonoCorporate As Byte = 10
                ' Posting is always in 10th MM, so convert from 10th MM to hundredths of an inch.
                ' Posting effective for exact 100 percent, otherwise not exact.
                myBorderGaps_RedDalnonoCorporate = PrinterUnitConvert.Convert(myBorderGaps_RedDalnonoCorporate, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch) / 10

                ' Adds up the logo, project and half the position width to reach the page cell,
                ' matching the cell Draw used.
                rectText.X = .Left + _Logo_Width + _Bauvorhaben_Width + _Position_Width / 2 + myBorderGaps_RedDalnonoCorporate
                rectText.Y = .Top + myBorderGaps_RedDalnonoCorporate
                rectText.Width = _Position_Width / 2 - 2 * myBorderGaps_RedDalnonoCorporate
                rectText.Height = _Header_Height / 2 - 2 * myBorderGaps_RedDalnonoCorporate

                myGraphics.SetClip(rectText)

                Dim myPageString As String = String.Empty
                ' Shows "current / total" when both are known, only the current page when the
                ' total is 0 or less, and nothing when the current page is 0 or less.
                If PageFrameEventArgs.CurrentPage > 0 AndAlso PageFrameEventArgs.TotalPages > 0 Then
                    myPageString = CStr(PageFrameEventArgs.CurrentPage) & " / " & CStr(PageFrameEventArgs.TotalPages)
                ElseIf PageFrameEventArgs.CurrentPage > 0 Then
                    myPageString = CStr(PageFrameEventArgs.CurrentPage)
                End If

                myGraphics.DrawString(myPageString, myFont, Brushes.Black, rectText.X, rectText.Y + mySizeF.Height)

            End With

        End With

    End Sub

End Class
'Namespace
