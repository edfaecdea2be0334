' Builds the rows of a results ListView. Every row leaves the first column blank for an icon, puts
' a title in the second column and, optionally, a formatted value in the third. Each AddResultItem
' overload starts from the title-only one and differs only in how it formats the value.
' Update_Zubehor clears the list, fills it from calcKonfig and then sizes the list to fit its
' rows. ResultsViewMode and imgList are Shared, so one value serves every caller, and
' GetMainTitleTextColor derives a title color from the system highlight color.
Imports System.Drawing

Public Class cResultsDisplay

    Public Shared imgList As ImageList

    Public Enum enResultsViewMode
        bemessung_druckstab
        bemessung_zugstab
        konfiguration_einzelstabsystem
        konfiguration_kreuzverband
        konfiguration_kreisscheibe
        konfiguration_zubehor
    End Enum

    Public Shared ResultsViewMode As enResultsViewMode = enResultsViewMode.bemessung_druckstab

    ''' <summary>
    ''' Update_Zubehor reads this field, so it must be set before that call; it uses the first
    ''' component and the PositionData.
    ''' </summary>
    Public calcKonfig As cCalculation_DetanKonfig
    Public calcBemessung As cCalculation_Bemessung

    ''' <summary>
    ''' Because the constructor is private, instances can only be created inside this class.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Text holds the first column, so leaving it empty keeps that column free for the icon; the
    ''' title becomes the first subitem and also the tooltip.
    ''' </summary>
    Private Shared Function AddResultItem(ByVal myFont As Font, ByVal myTitel As String) As ListViewItem
        Dim myResultItem As New ListViewItem
        myResultItem.Font = myFont
        'erste Spalte leer lassen für das Icon - BugFix!
        myResultItem.Text = ""
        myResultItem.SubItems.Add(myTitel)
        myResultItem.ToolTipText = myTitel

        Return myResultItem
    End Function

    Private Shared Function AddResultItem(ByVal myFont As Font, ByVal myTitel As String, ByVal myValue As String) As ListViewItem
        Dim myResultItem As ListViewItem = AddResultItem(myFont, myTitel)
        myResultItem.SubItems.Add(myValue)

        Return myResultItem
    End Function

    Private Shared Function AddResultItem(ByVal myFont As Font, ByVal myTitel As String, ByVal myValue As Single, ByVal myValueFormat As String) As ListViewItem
        Dim myResultItem As ListViewItem = AddResultItem(myFont, myTitel)
        ' The value always gets one decimal, and the unit text is appended with no space: 12.345
        ' with " mm" gives "12.3 mm", and the decimal separator follows the current culture.
        myResultItem.SubItems.Add(String.Format("{0:F1}", CType(myValue, Single)) & myValueFormat)

        Return myResultItem
    End Function

    'Ausgabe von Float-Werte falls Nachkommastellen angegeben werden
    Private Shared Function AddResultItem(ByVal myFont As Font, ByVal myTitel As String, ByVal myValue As Single, ByVal decimalPlaces As Integer) As ListViewItem
        ' Any count above six is cut to six, so 9 builds "{0:F6}" and 3.14159 shows as "3.141590".
        Dim Limit As Integer = 6
        If decimalPlaces > Limit Then decimalPlaces = Limit
        Dim StringFormat As String = "{0:F" & decimalPlaces.ToString & "}"
        Dim myResultItem As ListViewItem = AddResultItem(myFont, myTitel)
        myResultItem.SubItems.Add(String.Format(StringFormat, CType(myValue, Single)))
        Return myResultItem
    End Function

    Private Shared Function AddResultItem(ByVal myFont As Font, ByVal myTitel As String, ByVal myValue As Single, ByVal myValueFormat As String, ByVal decimalPlaces As Integer) As ListViewItem
        Dim Limit As Integer = 6
        If decimalPlaces > Limit Then decimalPlaces = Limit
        Dim StringFormat As String = "{0:F" & decimalPlaces.ToString & "}"
        Dim myResultItem As ListViewItem = AddResultItem(myFont, myTitel)
        myResultItem.SubItems.Add(String.Format(StringFormat, CType(myValue, Single)) & myValueFormat)
        Return myResultItem
    End Function

#Region "Zubehör"

    Public Sub Update_Zubehor(ByRef myList As ListView)
        Dim SingleFormat As String = "{0:F1}"
        myList.BeginUpdate()
        myList.Items.Clear()

        Dim fontResultName As System.Drawing.Font = myList.Font
        Dim fontSmall As New System.Drawing.Font(fontResultName.FontFamily, 6, FontStyle.Regular)
        Dim fontBig As New System.Drawing.Font(fontResultName.FontFamily, 10, FontStyle.Bold)
        Dim fontBoldListFont As New System.Drawing.Font(fontResultName.FontFamily, fontResultName.Size, FontStyle.Bold)

        With myList.Items

#Region "Sortiere Ergebnisse aus"

            'Zubehör
            .Add(AddResultItem(fontResultName, ""))
            ' Every component row reads entry 0, so liDetanKomponenten needs at least one entry.
            .Add(AddResultItem(fontResultName, My.Resources.frmResult_cdcArtikelNummer & ": ", calcKonfig.liDetanKomponenten(0).BestellNr))
            .Add(AddResultItem(fontResultName, My.Resources.frmResult_cdcArtikelNummer & ": ", calcKonfig.liDetanKomponenten(0).Bezeichnung))
            .Add(AddResultItem(fontResultName, My.Resources.frmResult_cdcMaterial & ": ", calcKonfig.liDetanKomponenten(0).Material))
            .Add(AddResultItem(fontResultName, My.Resources.frmResult_cdcMaterialAusfuehrung & ": ", calcKonfig.liDetanKomponenten(0).MatAusfuehrung))
            ' CStr turns the diameter into text without any fixed decimal format before " mm" is
            ' added.
            .Add(AddResultItem(fontResultName, My.Resources.frmResult_cdcStabDurchmesser & ": ", CStr(calcKonfig.PositionData.DetanConfig.Zubehor.StabDurchmesser) & " mm"))

#End Region ' Ergebnisse

        End With

        myList.EndUpdate()
        fontSmall.Dispose()
        fontBig.Dispose()
        fontBoldListFont.Dispose()

        'Resize listview

        Dim hItem As Single = myList.GetItemRect(0).Size.Height
        Dim hItems As Single = myList.Items.Count * hItem
        myList.Height = CInt(hItems)

    End Sub

#End Region ' Zubehör

#Region "Farben"

    Private Shared Function GetMainTitleTextColor() As Color
        ' Each channel of the highlight color drops by 75 and is clamped at 0, so (0, 120, 215)
        ' becomes (0, 45, 140); FromArgb with three values gives an opaque color.
        Dim segoeBackColor As Color = SystemColors.Highlight
        Dim red As Integer, green As Integer, blue As Integer
        Dim delta As Integer = -75

        'tieferes rot/gruen/blau
        red = segoeBackColor.R + delta
        If red < 0 Then red = 0
        green = segoeBackColor.G + delta
        If green < 0 Then green = 0
        blue = segoeBackColor.B + delta
        If blue < 0 Then blue = 0
        GetMainTitleTextColor = Color.FromArgb(red, green, blue)
    End Function

#End Region

End Class
