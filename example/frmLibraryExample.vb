Imports System.Globalization
Imports System.Threading
Imports System.Xml
Imports SellaVia.Measurement
Imports SellaVia.Windows

''' <summary>
''' One window with the library parts at work: 004 parses and converts lengths, 003 heads the
''' sections with LabelWithLine and reads an XML value with cXMLWorks, 005 and 006 zoom a picture,
''' and 006's panel, list, labels, number field and status light.
''' </summary>
Public Class frmLibraryExample
    Inherits Form

    Private txtLength As New TextBox
    Private lblParsed As New Label
    Private stsParsed As New VisualStatus
    Private numLength As New NumEdit
    Private lblConverted As New Label

    <STAThread()> _
    Public Shared Sub Main()
        ' The parts are German programs: "," is the decimal separator.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Application.Run(New frmLibraryExample)
    End Sub

    Public Sub New()
        Text = "SellaVia library example"
        ClientSize = New Size(780, 560)

        ' 004: a length typed with its unit, parsed and shown in mm (MeasurementConverter) and in
        ' inch (Linear); the status light tells whether the text could be read.
        AddHeading("Measurement (004): text with unit -> mm and inch", 10)
        Place(txtLength, 10, 40, 120)
        txtLength.Text = "2,5 m"
        Place(stsParsed, 140, 42, 18)
        stsParsed.Height = 18
        Place(lblParsed, 165, 43, 600)
        AddHandler txtLength.TextChanged, AddressOf txtLength_TextChanged

        ' 006 NumEdit: a positive length in mm within 1..20000, shown in m and ft through Linear.
        Place(numLength, 10, 70, 120)
        numLength.RangeOfValue = NumEdit.RangeValue.Positive
        numLength.Min = 1
        numLength.Max = 20000
        numLength.Value = "1250"
        Place(lblConverted, 140, 73, 600)
        AddHandler numLength.TextChanged, AddressOf numLength_TextChanged

        ' 003 cXMLWorks: a value written with "." read back with the culture's separator.
        AddHeading("XML value (003 cXMLWorks.GetValue)", 105)
        Dim doc As New XmlDocument
        doc.LoadXml("<Stab Laenge=""1234.5""/>")
        meldeFen.cXMLWorks.SetDecimalSeparator()
        Place(New Label With {.Text = "<Stab Laenge=""1234.5""/>  ->  Laenge = " & CStr(meldeFen.cXMLWorks.GetValue(doc.DocumentElement, "Laenge", "0"))}, 10, 135, 400)

        ' 006: an expandable panel with an index label, a 3D line and an image list box.
        AddHeading("Controls (006): ExpandablePanel, IndexLabel, Line3D, ImageListBox", 165)
        Dim pan As New ExpandablePanel
        Place(pan, 10, 195, 360)
        pan.Height = 200
        pan.Max = 200
        pan.Min = 26
        pan.BorderStyle = BorderStyle.FixedSingle
        Dim idx As New IndexLabel With {.Text = "Zugkraft", .TextNotation = "N", .TextIndex = "z,Ed", .TextMeasure = "kN"}
        idx.Location = New Point(8, 4)
        pan.Controls.Add(idx)
        Dim line As New Line3D With {.Location = New Point(8, 30), .Width = 300, .Height = 4}
        pan.Controls.Add(line)
        Dim images As New ImageList
        For Each c As Color In New Color() {Color.SteelBlue, Color.Silver, Color.Goldenrod}
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(c)
            End Using
            images.Images.Add(bmp)
        Next
        Dim lst As New ImageListBox With {.ImageList = images, .Location = New Point(8, 42), .Size = New Size(300, 140)}
        lst.Items.Add(New ImageListBoxItem("S460 feuerverzinkt", 0))
        lst.Items.Add(New ImageListBoxItem("Edelstahl A4", 1))
        lst.Items.Add(New ImageListBoxItem("Duplex", 2))
        pan.Controls.Add(lst)

        ' 005 and 006: the same picture in both zoomable picture boxes (wheel zooms, drag pans,
        ' F2 resets); the 006 one starts at 150 %.
        AddHeading("Zoomable picture boxes (005 left, 006 right)", 405)
        Dim zoom005 As New SellaVia.ZoomPictureBox.ZoomPictureBox With {.Image = Picture(), .BorderStyle = BorderStyle.FixedSingle}
        Place(zoom005, 10, 435, 180)
        zoom005.Height = 115
        Dim zoom006 As New SellaVia.Windows.ZoomPictureBox With {.Image = Picture(), .BorderStyle = BorderStyle.FixedSingle}
        Place(zoom006, 200, 435, 180)
        zoom006.Height = 115
        zoom006.Scale = 1.5F

        txtLength_TextChanged(Nothing, EventArgs.Empty)
        numLength_TextChanged(Nothing, EventArgs.Empty)
    End Sub

    Private Sub AddHeading(ByVal text As String, ByVal y As Integer)
        Place(New meldeFen.LabelWithLine With {.Text = text, .LineColor = Color.SteelBlue}, 10, y, 760)
    End Sub

    Private Sub Place(ByVal ctl As Control, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer)
        ctl.Location = New Point(x, y)
        ctl.Width = width
        Controls.Add(ctl)
    End Sub

    Private Shared Function Picture() As Bitmap
        Dim bmp As New Bitmap(180, 115)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.DrawEllipse(Pens.SteelBlue, 40, 10, 95, 95)
            g.DrawLine(Pens.DarkRed, 0, 57, 180, 57)
            g.DrawString("M20", SystemFonts.DefaultFont, Brushes.Black, 75, 40)
        End Using
        Return bmp
    End Function

    Private Sub txtLength_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim mm As Double
        Dim length As Linear = Nothing
        If Linear.TryParse(txtLength.Text, length) AndAlso MeasurementConverter.TryParse(txtLength.Text, Linear.mm, mm) Then
            lblParsed.Text = String.Format("= {0} mm  = {1}", mm, length.ToString(Linear.Inch, True))
            stsParsed.Status = VisualStatus.eVisualStatus.Okey
        Else
            lblParsed.Text = "kein Maß mit bekannter Einheit"
            stsParsed.Status = VisualStatus.eVisualStatus.NotOkey
        End If
    End Sub

    Private Sub numLength_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim l As New Linear
        Dim value As Double
        If Double.TryParse(numLength.Value, value) Then
            l(Linear.mm) = value
            lblConverted.Text = String.Format("mm (NumEdit, positiv, 1..20000)  = {0}  = {1}", l.ToString(Linear.m, True), l.ToString(Linear.Feet, True))
        End If
    End Sub

End Class
