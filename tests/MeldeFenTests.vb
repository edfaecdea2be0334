Imports System.Globalization
Imports System.Threading
Imports System.Xml
Imports meldeFen

Public Class MeldeFenTests

    ''' <summary>
    ''' Reads the Laenge attribute under a given culture. In both directions, SetDecimalSeparator is
    ''' called after the culture switch so that cXMLWorks picks up the current culture's separator.
    ''' The Finally block restores the culture and re-runs it, so later tests see the original state
    ''' even if reading throws.
    ''' </summary>
    Private Shared Function ReadUnder(ByVal culture As String, ByVal xml As String, ByVal defaultValue As Object) As Object
        Dim before As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
            cXMLWorks.SetDecimalSeparator()
            Dim doc As New XmlDocument
            doc.LoadXml(xml)
            Return cXMLWorks.GetValue(doc.DocumentElement, "Laenge", defaultValue)
        Finally
            Thread.CurrentThread.CurrentCulture = before
            cXMLWorks.SetDecimalSeparator()
        End Try
    End Function

    <Fact>
    Public Sub XmlValueTakesTheCulturesDecimalSeparator()
        ' The separator in the stored text is expected to be replaced by the culture's: "1234.5"
        ' becomes "1234,5" under de-DE, and the comma becomes a point under en-US.
        Assert.Equal("1234,5", ReadUnder("de-DE", "<Stab Laenge=""1234.5""/>", "0"))
        Assert.Equal("1234.5", ReadUnder("en-US", "<Stab Laenge=""1234,5""/>", "0"))
    End Sub

    <Fact>
    Public Sub MissingXmlAttributeGivesTheConvertedDefault()
        ' The default, given as invariant "2.5", is converted the same way when the attribute is
        ' missing.
        Assert.Equal("2,5", ReadUnder("de-DE", "<Stab/>", 2.5.ToString(CultureInfo.InvariantCulture)))
    End Sub

    <Fact>
    Public Sub EachLanguageHasItsCulture()
        Dim expected As New Dictionary(Of cLanguage.eLanguage, String) From {
            {cLanguage.eLanguage.Deutsch, "de-DE"}, {cLanguage.eLanguage.USA, "en-US"}, {cLanguage.eLanguage.English, "en-GB"},
            {cLanguage.eLanguage.Français, "fr-FR"}, {cLanguage.eLanguage.Polish, "pl-PL"}, {cLanguage.eLanguage.Niederlande, "nl-NL"},
            {cLanguage.eLanguage.Italian, "it-IT"}, {cLanguage.eLanguage.Bulgarian, "bg-BG"}}
        ' A language missing from the table makes the lookup throw, so every enum value needs an
        ' entry here.
        For Each lang As cLanguage.eLanguage In [Enum].GetValues(GetType(cLanguage.eLanguage))
            Assert.Equal(expected(lang), cLanguage.Obj.GetCultureCode(lang))
        Next
    End Sub

    ''' <summary>
    ''' What frmSplash reads at the next start: Setting.Load, then GetValue("MainForm", key), parsed
    ''' as eLanguage.
    ''' </summary>
    <Fact>
    Public Sub SavedLanguageIsReadBackAtTheNextStart()
        ' The first call passes True and the second passes False. The current language follows the
        ' latest call, while the setting read back below is expected to still be Français.
        cLanguage.Obj.SetLanguage(cLanguage.eLanguage.Français, True)
        cLanguage.Obj.SetLanguage(cLanguage.eLanguage.Polish, False)
        Assert.Equal(cLanguage.eLanguage.Polish, cLanguage.Obj.NationalLanguage)
        SellaVia.Setting.Load()
        Dim stored As String = SellaVia.Setting.GetValue("MainForm", cLanguage.BeschriftungKeySettingSave, "Deutsch")
        Assert.Equal(cLanguage.eLanguage.Français, [Enum].Parse(GetType(cLanguage.eLanguage), stored, True))
        ' Resets and stores Deutsch so later tests start from it.
        cLanguage.Obj.SetLanguage(cLanguage.eLanguage.Deutsch, True)
    End Sub

End Class
