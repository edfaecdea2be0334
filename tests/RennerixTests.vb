''' <summary>
''' The parts catalogue: cRenneRix fills its tables from the data file DataSources\detan410.xml
''' and answers the calculations' lookups, under the enum names the calculations use, with the
''' file's values.
''' </summary>
Public Class RennerixTests

    ''' <summary>
    ''' One catalogue instance is built once and shared by all tests in this class.
    ''' </summary>
    Private Shared ReadOnly _Katalog As New rennerix.cRenneRix

    <Theory>
    <InlineData(rennerix.cRenneRix.enStabMaterial.VZ, "M20", 120.0, 360.0, 12000.0, "S#Gabelstueck_Linksgewinde", "Artikelnummer", 20, "S-GSL-M20")>
    <InlineData(rennerix.cRenneRix.enStabMaterial.V4A_RA, "M12", 82.0, 306.0, 6000.0, "E#Muffe_OhneSegel", "MatAusfuehrung_p", 12, "poliert")>
    <InlineData(rennerix.cRenneRix.enStabMaterial.DUPLEX78, "M30", 174.0, 460.0, 6000.0, "D#MuffenSet_MitSegel HP", "Artikelnummer", 30, "D-MSMS-HP-M30")>
    Public Sub Lookups_AnswerEachFamilyFromTheDataFile(material As rennerix.cRenneRix.enStabMaterial, dms As String, abzugsmass As Double, minLaenge As Double, maxLaenge As Double,
                                                       table As String, column As String, durchmesser As Integer, item As String)
        ' The deduction uses the Default status, while the length limits below use Muffenende.
        Assert.Equal(abzugsmass, _Katalog.GetAbzugsmass(rennerix.cRenneRix.enStabStatus.Default, material, dms))
        Assert.Equal(minLaenge, _Katalog.GetMinStabLaenge(rennerix.cRenneRix.enStabStatus.Muffenende, material, dms))
        Assert.Equal(maxLaenge, _Katalog.GetMaxStabLaenge(rennerix.cRenneRix.enStabStatus.Muffenende, material, dms))
        ' Table names carry a family prefix (S#, E#, D#) and are looked up by the integer
        ' diameter.
        Assert.Equal(item, _Katalog.GetDetanItem(table, column, durchmesser))
        ' The thread row is looked up by the size string, and the expected value is the same for
        ' all three cases.
        Assert.Equal("DTGR1", _Katalog.GetDetanItem("Gewinde_SysL", "Merkmal_Rechtsgewinde", dms))
    End Sub

    <Fact>
    Public Sub SizeNotInCatalogue_GivesTheNotFoundValues()
        Dim material = rennerix.cRenneRix.enStabMaterial.WB
        ' The not-found values differ by lookup: 0.0 for the deduction, -1.0 for both lengths, and
        ' an empty string for an item.
        Assert.Equal(0.0, _Katalog.GetAbzugsmass(rennerix.cRenneRix.enStabStatus.Muffe, material, "M99"))
        Assert.Equal(-1.0, _Katalog.GetMinStabLaenge(rennerix.cRenneRix.enStabStatus.Muffe, material, "M99"))
        Assert.Equal(-1.0, _Katalog.GetMaxStabLaenge(rennerix.cRenneRix.enStabStatus.Muffe, material, "M99"))
        Assert.Equal("", _Katalog.GetDetanItem("S#Bolzen", "Artikelnummer", 99))
    End Sub

    <Fact>
    Public Sub PartWithoutOwnTable_ReadsTheSteelTable()
        ' The E# and D# families have no Hakenschluessel table of their own, so they get the steel
        ' values. That is why the D# lookup returns an S- article number.
        Assert.Equal("walzblank", _Katalog.GetDetanItem("E#Hakenschluessel", "MatAusfuehrung_p", 16))
        Assert.Equal("S-HS-M16", _Katalog.GetDetanItem("D#Hakenschluessel HP", "Artikelnummer", 16))
    End Sub

    <Fact>
    Public Sub DuplexCrossSleeveRod_ReadsItsOwnTable()
        ' For M20, DUPLEX75 has its own maximum of 12000, while VZ gives 24000.
        Assert.Equal(12000.0, _Katalog.GetMaxStabLaenge_KrzMuffStab("M20", rennerix.cRenneRix.enStabMaterial.DUPLEX75))
        Assert.Equal(24000.0, _Katalog.GetMaxStabLaenge_KrzMuffStab("M20", rennerix.cRenneRix.enStabMaterial.VZ))
    End Sub

End Class
