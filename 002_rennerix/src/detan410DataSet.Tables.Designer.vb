Option Strict Off
Option Explicit On

' The rest of the typed dataset, in the form the dataset generator gives it: InitClass builds the
' 108 catalogue tables, InitVars binds the fields to them again after a schema change, and each
' table has its property. Relations are not built: nothing reads them.
Partial Public Class detan410DataSet
    Inherits Global.System.Data.DataSet
    
    Private Sub InitClass()
        Me.DataSetName = "detan410DataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/detan410DataSet.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("de-DE")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableArtNum_Druckstab = New ArtNum_DruckstabDataTable()
        MyBase.Tables.Add(Me.tableArtNum_Druckstab)
        Me.tableDetan_MatAusfuehrungen = New Detan_MatAusfuehrungenDataTable()
        MyBase.Tables.Add(Me.tableDetan_MatAusfuehrungen)
        Me.tableDetan_Materials = New Detan_MaterialsDataTable()
        MyBase.Tables.Add(Me.tableDetan_Materials)
        Me._tableE_AnschlussSet_Linksgewinde = New _E_AnschlussSet_LinksgewindeDataTable()
        MyBase.Tables.Add(Me._tableE_AnschlussSet_Linksgewinde)
        Me._tableE_AnschlussSet_Rechtsgewinde = New _E_AnschlussSet_RechtsgewindeDataTable()
        MyBase.Tables.Add(Me._tableE_AnschlussSet_Rechtsgewinde)
        Me._tableE_Bolzen = New _E_BolzenDataTable()
        MyBase.Tables.Add(Me._tableE_Bolzen)
        Me._tableE_Gabelstueck_Linksgewinde = New _E_Gabelstueck_LinksgewindeDataTable()
        MyBase.Tables.Add(Me._tableE_Gabelstueck_Linksgewinde)
        Me._tableE_Gabelstueck_Rechtsgewinde = New _E_Gabelstueck_RechtsgewindeDataTable()
        MyBase.Tables.Add(Me._tableE_Gabelstueck_Rechtsgewinde)
        Me._tableE_Kontermutter_Linksgewinde = New _E_Kontermutter_LinksgewindeDataTable()
        MyBase.Tables.Add(Me._tableE_Kontermutter_Linksgewinde)
        Me._tableE_Kontermutter_Rechtsgewinde = New _E_Kontermutter_RechtsgewindeDataTable()
        MyBase.Tables.Add(Me._tableE_Kontermutter_Rechtsgewinde)
        Me._tableE_Muffe_MitSegel = New _E_Muffe_MitSegelDataTable()
        MyBase.Tables.Add(Me._tableE_Muffe_MitSegel)
        Me._tableE_Muffe_OhneSegel = New _E_Muffe_OhneSegelDataTable()
        MyBase.Tables.Add(Me._tableE_Muffe_OhneSegel)
        Me._tableE_MuffenSet_MitSegel = New _E_MuffenSet_MitSegelDataTable()
        MyBase.Tables.Add(Me._tableE_MuffenSet_MitSegel)
        Me._tableE_MuffenSet_OhneSegel = New _E_MuffenSet_OhneSegelDataTable()
        MyBase.Tables.Add(Me._tableE_MuffenSet_OhneSegel)
        Me._tableE_Sicherungsring = New _E_SicherungsringDataTable()
        MyBase.Tables.Add(Me._tableE_Sicherungsring)
        Me.tableEinzelabzugsmasse = New EinzelabzugsmasseDataTable()
        MyBase.Tables.Add(Me.tableEinzelabzugsmasse)
        Me.tableEinzStab_o_Muff_Gab_A4_druckpol = New EinzStab_o_Muff_Gab_A4_druckpolDataTable()
        MyBase.Tables.Add(Me.tableEinzStab_o_Muff_Gab_A4_druckpol)
        Me.tableEinzStab_o_Muff_Gab_A4_handpol = New EinzStab_o_Muff_Gab_A4_handpolDataTable()
        MyBase.Tables.Add(Me.tableEinzStab_o_Muff_Gab_A4_handpol)
        Me.tableEinzStab_o_Muff_Gab_S460 = New EinzStab_o_Muff_Gab_S460DataTable()
        MyBase.Tables.Add(Me.tableEinzStab_o_Muff_Gab_S460)
        Me._tableS_AnschlussSet_Linksgewinde = New _S_AnschlussSet_LinksgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_AnschlussSet_Linksgewinde)
        Me._tableS_AnschlussSet_Rechtsgewinde = New _S_AnschlussSet_RechtsgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_AnschlussSet_Rechtsgewinde)
        Me._tableS_Bolzen = New _S_BolzenDataTable()
        MyBase.Tables.Add(Me._tableS_Bolzen)
        Me._tableS_Dichtung_Flachdichtung = New _S_Dichtung_FlachdichtungDataTable()
        MyBase.Tables.Add(Me._tableS_Dichtung_Flachdichtung)
        Me._tableS_Dichtung_Runddichtung = New _S_Dichtung_RunddichtungDataTable()
        MyBase.Tables.Add(Me._tableS_Dichtung_Runddichtung)
        Me._tableS_Gabelstueck_Linksgewinde = New _S_Gabelstueck_LinksgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_Gabelstueck_Linksgewinde)
        Me._tableS_Gabelstueck_Rechtsgewinde = New _S_Gabelstueck_RechtsgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_Gabelstueck_Rechtsgewinde)
        Me._tableS_Hakenschluessel = New _S_HakenschluesselDataTable()
        MyBase.Tables.Add(Me._tableS_Hakenschluessel)
        Me._tableS_Kontermutter_Linksgewinde = New _S_Kontermutter_LinksgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_Kontermutter_Linksgewinde)
        Me._tableS_Kontermutter_Rechtsgewinde = New _S_Kontermutter_RechtsgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_Kontermutter_Rechtsgewinde)
        Me._tableS_Kreuzmuffe = New _S_KreuzmuffeDataTable()
        MyBase.Tables.Add(Me._tableS_Kreuzmuffe)
        Me._tableS_KreuzmuffenSet = New _S_KreuzmuffenSetDataTable()
        MyBase.Tables.Add(Me._tableS_KreuzmuffenSet)
        Me._tableS_Muffe_MitSegel = New _S_Muffe_MitSegelDataTable()
        MyBase.Tables.Add(Me._tableS_Muffe_MitSegel)
        Me._tableS_Muffe_OhneSegel = New _S_Muffe_OhneSegelDataTable()
        MyBase.Tables.Add(Me._tableS_Muffe_OhneSegel)
        Me._tableS_MuffenSet_MitSegel = New _S_MuffenSet_MitSegelDataTable()
        MyBase.Tables.Add(Me._tableS_MuffenSet_MitSegel)
        Me._tableS_MuffenSet_OhneSegel = New _S_MuffenSet_OhneSegelDataTable()
        MyBase.Tables.Add(Me._tableS_MuffenSet_OhneSegel)
        Me._tableS_Sicherungsring = New _S_SicherungsringDataTable()
        MyBase.Tables.Add(Me._tableS_Sicherungsring)
        Me._tableSysStab_Gab_Gab__o_Muff__A4_dpo = New _SysStab_Gab_Gab__o_Muff__A4_dpoDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Gab_Gab__o_Muff__A4_dpo)
        Me._tableSysStab_Gab_Gab__o_Muff__S460 = New _SysStab_Gab_Gab__o_Muff__S460DataTable()
        MyBase.Tables.Add(Me._tableSysStab_Gab_Gab__o_Muff__S460)
        Me._tableSysStab_Gab_KrzMuff_S460 = New _SysStab_Gab_KrzMuff_S460DataTable()
        MyBase.Tables.Add(Me._tableSysStab_Gab_KrzMuff_S460)
        Me._tableSysStab_Gab_Muff_A4_druckpol = New _SysStab_Gab_Muff_A4_druckpolDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Gab_Muff_A4_druckpol)
        Me._tableSysStab_Gab_Muff_A4_handpol = New _SysStab_Gab_Muff_A4_handpolDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Gab_Muff_A4_handpol)
        Me._tableSysStab_Gab_Muff_S460 = New _SysStab_Gab_Muff_S460DataTable()
        MyBase.Tables.Add(Me._tableSysStab_Gab_Muff_S460)
        Me._tableSysStab_Muff_KrzMuff_S460 = New _SysStab_Muff_KrzMuff_S460DataTable()
        MyBase.Tables.Add(Me._tableSysStab_Muff_KrzMuff_S460)
        Me._tableSysStab_Muff_Muff_A4_druckpol = New _SysStab_Muff_Muff_A4_druckpolDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Muff_Muff_A4_druckpol)
        Me._tableSysStab_Muff_Muff_A4_handpol = New _SysStab_Muff_Muff_A4_handpolDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Muff_Muff_A4_handpol)
        Me._tableSysStab_Muff_Muff_S460 = New _SysStab_Muff_Muff_S460DataTable()
        MyBase.Tables.Add(Me._tableSysStab_Muff_Muff_S460)
        Me.tableKrzMuffStab_SysL = New KrzMuffStab_SysLDataTable()
        MyBase.Tables.Add(Me.tableKrzMuffStab_SysL)
        Me.tableGewinde_SysL = New Gewinde_SysLDataTable()
        MyBase.Tables.Add(Me.tableGewinde_SysL)
        Me.tableGewindeLang_SysL = New GewindeLang_SysLDataTable()
        MyBase.Tables.Add(Me.tableGewindeLang_SysL)
        Me._tableS_Kontermutter_Linksgewinde_Lang = New _S_Kontermutter_Linksgewinde_LangDataTable()
        MyBase.Tables.Add(Me._tableS_Kontermutter_Linksgewinde_Lang)
        Me._tableS_Kontermutter_Rechtsgewinde_Lang = New _S_Kontermutter_Rechtsgewinde_LangDataTable()
        MyBase.Tables.Add(Me._tableS_Kontermutter_Rechtsgewinde_Lang)
        Me._tableS_Muffe_Vorspannmuffe = New _S_Muffe_VorspannmuffeDataTable()
        MyBase.Tables.Add(Me._tableS_Muffe_Vorspannmuffe)
        Me._tableS_MuffenSet_Vorspannmuffe = New _S_MuffenSet_VorspannmuffeDataTable()
        MyBase.Tables.Add(Me._tableS_MuffenSet_Vorspannmuffe)
        Me._tableE_Kreuzmuffe = New _E_KreuzmuffeDataTable()
        MyBase.Tables.Add(Me._tableE_Kreuzmuffe)
        Me._tableE_KreuzmuffenSet = New _E_KreuzmuffenSetDataTable()
        MyBase.Tables.Add(Me._tableE_KreuzmuffenSet)
        Me._tableS_Spaten_Rechtsgewinde = New _S_Spaten_RechtsgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_Spaten_Rechtsgewinde)
        Me._tableS_Spaten_Linksgewinde = New _S_Spaten_LinksgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_Spaten_Linksgewinde)
        Me._tableS_SpatenSet_Linksgewinde = New _S_SpatenSet_LinksgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_SpatenSet_Linksgewinde)
        Me._tableS_SpatenSet_Rechtsgewinde = New _S_SpatenSet_RechtsgewindeDataTable()
        MyBase.Tables.Add(Me._tableS_SpatenSet_Rechtsgewinde)
        Me._tableD_Bolzen = New _D_BolzenDataTable()
        MyBase.Tables.Add(Me._tableD_Bolzen)
        Me._tableD_Gabelstueck_Linksgewinde_EP = New _D_Gabelstueck_Linksgewinde_EPDataTable()
        MyBase.Tables.Add(Me._tableD_Gabelstueck_Linksgewinde_EP)
        Me._tableD_Gabelstueck_Linksgewinde_HP = New _D_Gabelstueck_Linksgewinde_HPDataTable()
        MyBase.Tables.Add(Me._tableD_Gabelstueck_Linksgewinde_HP)
        Me._tableD_Gabelstueck_Linksgewinde_SP = New _D_Gabelstueck_Linksgewinde_SPDataTable()
        MyBase.Tables.Add(Me._tableD_Gabelstueck_Linksgewinde_SP)
        Me._tableD_Gabelstueck_Rechtsgewinde_EP = New _D_Gabelstueck_Rechtsgewinde_EPDataTable()
        MyBase.Tables.Add(Me._tableD_Gabelstueck_Rechtsgewinde_EP)
        Me._tableD_Gabelstueck_Rechtsgewinde_HP = New _D_Gabelstueck_Rechtsgewinde_HPDataTable()
        MyBase.Tables.Add(Me._tableD_Gabelstueck_Rechtsgewinde_HP)
        Me._tableD_Gabelstueck_Rechtsgewinde_SP = New _D_Gabelstueck_Rechtsgewinde_SPDataTable()
        MyBase.Tables.Add(Me._tableD_Gabelstueck_Rechtsgewinde_SP)
        Me._tableD_Kontermutter_Linksgewinde_EP = New _D_Kontermutter_Linksgewinde_EPDataTable()
        MyBase.Tables.Add(Me._tableD_Kontermutter_Linksgewinde_EP)
        Me._tableD_Kontermutter_Linksgewinde_HP = New _D_Kontermutter_Linksgewinde_HPDataTable()
        MyBase.Tables.Add(Me._tableD_Kontermutter_Linksgewinde_HP)
        Me._tableD_Kontermutter_Linksgewinde_SP = New _D_Kontermutter_Linksgewinde_SPDataTable()
        MyBase.Tables.Add(Me._tableD_Kontermutter_Linksgewinde_SP)
        Me._tableD_Kontermutter_Rechtsgewinde_EP = New _D_Kontermutter_Rechtsgewinde_EPDataTable()
        MyBase.Tables.Add(Me._tableD_Kontermutter_Rechtsgewinde_EP)
        Me._tableD_Kontermutter_Rechtsgewinde_HP = New _D_Kontermutter_Rechtsgewinde_HPDataTable()
        MyBase.Tables.Add(Me._tableD_Kontermutter_Rechtsgewinde_HP)
        Me._tableD_Kontermutter_Rechtsgewinde_SP = New _D_Kontermutter_Rechtsgewinde_SPDataTable()
        MyBase.Tables.Add(Me._tableD_Kontermutter_Rechtsgewinde_SP)
        Me._tableD_Kreuzmuffe_EP = New _D_Kreuzmuffe_EPDataTable()
        MyBase.Tables.Add(Me._tableD_Kreuzmuffe_EP)
        Me._tableD_Kreuzmuffe_HP = New _D_Kreuzmuffe_HPDataTable()
        MyBase.Tables.Add(Me._tableD_Kreuzmuffe_HP)
        Me._tableD_Kreuzmuffe_SP = New _D_Kreuzmuffe_SPDataTable()
        MyBase.Tables.Add(Me._tableD_Kreuzmuffe_SP)
        Me._tableD_Muffe_MitSegel_EP = New _D_Muffe_MitSegel_EPDataTable()
        MyBase.Tables.Add(Me._tableD_Muffe_MitSegel_EP)
        Me._tableD_Muffe_MitSegel_HP = New _D_Muffe_MitSegel_HPDataTable()
        MyBase.Tables.Add(Me._tableD_Muffe_MitSegel_HP)
        Me._tableD_Muffe_MitSegel_SP = New _D_Muffe_MitSegel_SPDataTable()
        MyBase.Tables.Add(Me._tableD_Muffe_MitSegel_SP)
        Me._tableD_Muffe_OhneSegel_EP = New _D_Muffe_OhneSegel_EPDataTable()
        MyBase.Tables.Add(Me._tableD_Muffe_OhneSegel_EP)
        Me._tableD_Muffe_OhneSegel_HP = New _D_Muffe_OhneSegel_HPDataTable()
        MyBase.Tables.Add(Me._tableD_Muffe_OhneSegel_HP)
        Me._tableD_Muffe_OhneSegel_SP = New _D_Muffe_OhneSegel_SPDataTable()
        MyBase.Tables.Add(Me._tableD_Muffe_OhneSegel_SP)
        Me.tableEinzStab_o_Muff_Gab_Duplex = New EinzStab_o_Muff_Gab_DuplexDataTable()
        MyBase.Tables.Add(Me.tableEinzStab_o_Muff_Gab_Duplex)
        Me._tableSysStab_Gab_Gab__o_Muff__Duplex = New _SysStab_Gab_Gab__o_Muff__DuplexDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Gab_Gab__o_Muff__Duplex)
        Me._tableSysStab_Gab_KrzMuff_Duplex = New _SysStab_Gab_KrzMuff_DuplexDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Gab_KrzMuff_Duplex)
        Me._tableSysStab_Gab_Muff_Duplex = New _SysStab_Gab_Muff_DuplexDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Gab_Muff_Duplex)
        Me._tableSysStab_Muff_KrzMuff_Duplex = New _SysStab_Muff_KrzMuff_DuplexDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Muff_KrzMuff_Duplex)
        Me._tableSysStab_Muff_Muff_Duplex = New _SysStab_Muff_Muff_DuplexDataTable()
        MyBase.Tables.Add(Me._tableSysStab_Muff_Muff_Duplex)
        Me.tableGewinde_SysL_Duplex = New Gewinde_SysL_DuplexDataTable()
        MyBase.Tables.Add(Me.tableGewinde_SysL_Duplex)
        Me._tableD_Kreisscheibe_EP = New _D_Kreisscheibe_EPDataTable()
        MyBase.Tables.Add(Me._tableD_Kreisscheibe_EP)
        Me._tableD_Kreisscheibe_HP = New _D_Kreisscheibe_HPDataTable()
        MyBase.Tables.Add(Me._tableD_Kreisscheibe_HP)
        Me._tableD_Kreisscheibe_SP = New _D_Kreisscheibe_SPDataTable()
        MyBase.Tables.Add(Me._tableD_Kreisscheibe_SP)
        Me._tableD_AnschlussSet_Linksgewinde_EP = New _D_AnschlussSet_Linksgewinde_EPDataTable()
        MyBase.Tables.Add(Me._tableD_AnschlussSet_Linksgewinde_EP)
        Me._tableD_AnschlussSet_Linksgewinde_HP = New _D_AnschlussSet_Linksgewinde_HPDataTable()
        MyBase.Tables.Add(Me._tableD_AnschlussSet_Linksgewinde_HP)
        Me._tableD_AnschlussSet_Linksgewinde_SP = New _D_AnschlussSet_Linksgewinde_SPDataTable()
        MyBase.Tables.Add(Me._tableD_AnschlussSet_Linksgewinde_SP)
        Me._tableD_AnschlussSet_Rechtsgewinde_EP = New _D_AnschlussSet_Rechtsgewinde_EPDataTable()
        MyBase.Tables.Add(Me._tableD_AnschlussSet_Rechtsgewinde_EP)
        Me._tableD_AnschlussSet_Rechtsgewinde_HP = New _D_AnschlussSet_Rechtsgewinde_HPDataTable()
        MyBase.Tables.Add(Me._tableD_AnschlussSet_Rechtsgewinde_HP)
        Me._tableD_AnschlussSet_Rechtsgewinde_SP = New _D_AnschlussSet_Rechtsgewinde_SPDataTable()
        MyBase.Tables.Add(Me._tableD_AnschlussSet_Rechtsgewinde_SP)
        Me._tableD_KreuzmuffenSet_EP = New _D_KreuzmuffenSet_EPDataTable()
        MyBase.Tables.Add(Me._tableD_KreuzmuffenSet_EP)
        Me._tableD_KreuzmuffenSet_HP = New _D_KreuzmuffenSet_HPDataTable()
        MyBase.Tables.Add(Me._tableD_KreuzmuffenSet_HP)
        Me._tableD_KreuzmuffenSet_SP = New _D_KreuzmuffenSet_SPDataTable()
        MyBase.Tables.Add(Me._tableD_KreuzmuffenSet_SP)
        Me._tableD_MuffenSet_MitSegel_EP = New _D_MuffenSet_MitSegel_EPDataTable()
        MyBase.Tables.Add(Me._tableD_MuffenSet_MitSegel_EP)
        Me._tableD_MuffenSet_MitSegel_HP = New _D_MuffenSet_MitSegel_HPDataTable()
        MyBase.Tables.Add(Me._tableD_MuffenSet_MitSegel_HP)
        Me._tableD_MuffenSet_MitSegel_SP = New _D_MuffenSet_MitSegel_SPDataTable()
        MyBase.Tables.Add(Me._tableD_MuffenSet_MitSegel_SP)
        Me._tableD_MuffenSet_OhneSegel_EP = New _D_MuffenSet_OhneSegel_EPDataTable()
        MyBase.Tables.Add(Me._tableD_MuffenSet_OhneSegel_EP)
        Me._tableD_MuffenSet_OhneSegel_HP = New _D_MuffenSet_OhneSegel_HPDataTable()
        MyBase.Tables.Add(Me._tableD_MuffenSet_OhneSegel_HP)
        Me._tableD_MuffenSet_OhneSegel_SP = New _D_MuffenSet_OhneSegel_SPDataTable()
        MyBase.Tables.Add(Me._tableD_MuffenSet_OhneSegel_SP)
        Me.tableKrzMuffStab_SysL_Duplex = New KrzMuffStab_SysL_DuplexDataTable()
        MyBase.Tables.Add(Me.tableKrzMuffStab_SysL_Duplex)
        Me._tableD_Isolierscheibe = New _D_IsolierscheibeDataTable()
        MyBase.Tables.Add(Me._tableD_Isolierscheibe)
    End Sub
    
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableArtNum_Druckstab = CType(MyBase.Tables("ArtNum_Druckstab"),ArtNum_DruckstabDataTable)
        Me.tableDetan_MatAusfuehrungen = CType(MyBase.Tables("Detan_MatAusfuehrungen"),Detan_MatAusfuehrungenDataTable)
        Me.tableDetan_Materials = CType(MyBase.Tables("Detan_Materials"),Detan_MaterialsDataTable)
        Me._tableE_AnschlussSet_Linksgewinde = CType(MyBase.Tables("E#AnschlussSet_Linksgewinde"),_E_AnschlussSet_LinksgewindeDataTable)
        Me._tableE_AnschlussSet_Rechtsgewinde = CType(MyBase.Tables("E#AnschlussSet_Rechtsgewinde"),_E_AnschlussSet_RechtsgewindeDataTable)
        Me._tableE_Bolzen = CType(MyBase.Tables("E#Bolzen"),_E_BolzenDataTable)
        Me._tableE_Gabelstueck_Linksgewinde = CType(MyBase.Tables("E#Gabelstueck_Linksgewinde"),_E_Gabelstueck_LinksgewindeDataTable)
        Me._tableE_Gabelstueck_Rechtsgewinde = CType(MyBase.Tables("E#Gabelstueck_Rechtsgewinde"),_E_Gabelstueck_RechtsgewindeDataTable)
        Me._tableE_Kontermutter_Linksgewinde = CType(MyBase.Tables("E#Kontermutter_Linksgewinde"),_E_Kontermutter_LinksgewindeDataTable)
        Me._tableE_Kontermutter_Rechtsgewinde = CType(MyBase.Tables("E#Kontermutter_Rechtsgewinde"),_E_Kontermutter_RechtsgewindeDataTable)
        Me._tableE_Muffe_MitSegel = CType(MyBase.Tables("E#Muffe_MitSegel"),_E_Muffe_MitSegelDataTable)
        Me._tableE_Muffe_OhneSegel = CType(MyBase.Tables("E#Muffe_OhneSegel"),_E_Muffe_OhneSegelDataTable)
        Me._tableE_MuffenSet_MitSegel = CType(MyBase.Tables("E#MuffenSet_MitSegel"),_E_MuffenSet_MitSegelDataTable)
        Me._tableE_MuffenSet_OhneSegel = CType(MyBase.Tables("E#MuffenSet_OhneSegel"),_E_MuffenSet_OhneSegelDataTable)
        Me._tableE_Sicherungsring = CType(MyBase.Tables("E#Sicherungsring"),_E_SicherungsringDataTable)
        Me.tableEinzelabzugsmasse = CType(MyBase.Tables("Einzelabzugsmasse"),EinzelabzugsmasseDataTable)
        Me.tableEinzStab_o_Muff_Gab_A4_druckpol = CType(MyBase.Tables("EinzStab o Muff Gab A4 druckpol"),EinzStab_o_Muff_Gab_A4_druckpolDataTable)
        Me.tableEinzStab_o_Muff_Gab_A4_handpol = CType(MyBase.Tables("EinzStab o Muff Gab A4 handpol"),EinzStab_o_Muff_Gab_A4_handpolDataTable)
        Me.tableEinzStab_o_Muff_Gab_S460 = CType(MyBase.Tables("EinzStab o Muff Gab S460"),EinzStab_o_Muff_Gab_S460DataTable)
        Me._tableS_AnschlussSet_Linksgewinde = CType(MyBase.Tables("S#AnschlussSet_Linksgewinde"),_S_AnschlussSet_LinksgewindeDataTable)
        Me._tableS_AnschlussSet_Rechtsgewinde = CType(MyBase.Tables("S#AnschlussSet_Rechtsgewinde"),_S_AnschlussSet_RechtsgewindeDataTable)
        Me._tableS_Bolzen = CType(MyBase.Tables("S#Bolzen"),_S_BolzenDataTable)
        Me._tableS_Dichtung_Flachdichtung = CType(MyBase.Tables("S#Dichtung_Flachdichtung"),_S_Dichtung_FlachdichtungDataTable)
        Me._tableS_Dichtung_Runddichtung = CType(MyBase.Tables("S#Dichtung_Runddichtung"),_S_Dichtung_RunddichtungDataTable)
        Me._tableS_Gabelstueck_Linksgewinde = CType(MyBase.Tables("S#Gabelstueck_Linksgewinde"),_S_Gabelstueck_LinksgewindeDataTable)
        Me._tableS_Gabelstueck_Rechtsgewinde = CType(MyBase.Tables("S#Gabelstueck_Rechtsgewinde"),_S_Gabelstueck_RechtsgewindeDataTable)
        Me._tableS_Hakenschluessel = CType(MyBase.Tables("S#Hakenschluessel"),_S_HakenschluesselDataTable)
        Me._tableS_Kontermutter_Linksgewinde = CType(MyBase.Tables("S#Kontermutter_Linksgewinde"),_S_Kontermutter_LinksgewindeDataTable)
        Me._tableS_Kontermutter_Rechtsgewinde = CType(MyBase.Tables("S#Kontermutter_Rechtsgewinde"),_S_Kontermutter_RechtsgewindeDataTable)
        Me._tableS_Kreuzmuffe = CType(MyBase.Tables("S#Kreuzmuffe"),_S_KreuzmuffeDataTable)
        Me._tableS_KreuzmuffenSet = CType(MyBase.Tables("S#KreuzmuffenSet"),_S_KreuzmuffenSetDataTable)
        Me._tableS_Muffe_MitSegel = CType(MyBase.Tables("S#Muffe_MitSegel"),_S_Muffe_MitSegelDataTable)
        Me._tableS_Muffe_OhneSegel = CType(MyBase.Tables("S#Muffe_OhneSegel"),_S_Muffe_OhneSegelDataTable)
        Me._tableS_MuffenSet_MitSegel = CType(MyBase.Tables("S#MuffenSet_MitSegel"),_S_MuffenSet_MitSegelDataTable)
        Me._tableS_MuffenSet_OhneSegel = CType(MyBase.Tables("S#MuffenSet_OhneSegel"),_S_MuffenSet_OhneSegelDataTable)
        Me._tableS_Sicherungsring = CType(MyBase.Tables("S#Sicherungsring"),_S_SicherungsringDataTable)
        Me._tableSysStab_Gab_Gab__o_Muff__A4_dpo = CType(MyBase.Tables("SysStab Gab-Gab (o Muff) A4 dpo"),_SysStab_Gab_Gab__o_Muff__A4_dpoDataTable)
        Me._tableSysStab_Gab_Gab__o_Muff__S460 = CType(MyBase.Tables("SysStab Gab-Gab (o Muff) S460"),_SysStab_Gab_Gab__o_Muff__S460DataTable)
        Me._tableSysStab_Gab_KrzMuff_S460 = CType(MyBase.Tables("SysStab Gab-KrzMuff S460"),_SysStab_Gab_KrzMuff_S460DataTable)
        Me._tableSysStab_Gab_Muff_A4_druckpol = CType(MyBase.Tables("SysStab Gab-Muff A4 druckpol"),_SysStab_Gab_Muff_A4_druckpolDataTable)
        Me._tableSysStab_Gab_Muff_A4_handpol = CType(MyBase.Tables("SysStab Gab-Muff A4 handpol"),_SysStab_Gab_Muff_A4_handpolDataTable)
        Me._tableSysStab_Gab_Muff_S460 = CType(MyBase.Tables("SysStab Gab-Muff S460"),_SysStab_Gab_Muff_S460DataTable)
        Me._tableSysStab_Muff_KrzMuff_S460 = CType(MyBase.Tables("SysStab Muff-KrzMuff S460"),_SysStab_Muff_KrzMuff_S460DataTable)
        Me._tableSysStab_Muff_Muff_A4_druckpol = CType(MyBase.Tables("SysStab Muff-Muff A4 druckpol"),_SysStab_Muff_Muff_A4_druckpolDataTable)
        Me._tableSysStab_Muff_Muff_A4_handpol = CType(MyBase.Tables("SysStab Muff-Muff A4 handpol"),_SysStab_Muff_Muff_A4_handpolDataTable)
        Me._tableSysStab_Muff_Muff_S460 = CType(MyBase.Tables("SysStab Muff-Muff S460"),_SysStab_Muff_Muff_S460DataTable)
        Me.tableKrzMuffStab_SysL = CType(MyBase.Tables("KrzMuffStab_SysL"),KrzMuffStab_SysLDataTable)
        Me.tableGewinde_SysL = CType(MyBase.Tables("Gewinde_SysL"),Gewinde_SysLDataTable)
        Me.tableGewindeLang_SysL = CType(MyBase.Tables("GewindeLang_SysL"),GewindeLang_SysLDataTable)
        Me._tableS_Kontermutter_Linksgewinde_Lang = CType(MyBase.Tables("S#Kontermutter_Linksgewinde_Lang"),_S_Kontermutter_Linksgewinde_LangDataTable)
        Me._tableS_Kontermutter_Rechtsgewinde_Lang = CType(MyBase.Tables("S#Kontermutter_Rechtsgewinde_Lang"),_S_Kontermutter_Rechtsgewinde_LangDataTable)
        Me._tableS_Muffe_Vorspannmuffe = CType(MyBase.Tables("S#Muffe_Vorspannmuffe"),_S_Muffe_VorspannmuffeDataTable)
        Me._tableS_MuffenSet_Vorspannmuffe = CType(MyBase.Tables("S#MuffenSet_Vorspannmuffe"),_S_MuffenSet_VorspannmuffeDataTable)
        Me._tableE_Kreuzmuffe = CType(MyBase.Tables("E#Kreuzmuffe"),_E_KreuzmuffeDataTable)
        Me._tableE_KreuzmuffenSet = CType(MyBase.Tables("E#KreuzmuffenSet"),_E_KreuzmuffenSetDataTable)
        Me._tableS_Spaten_Rechtsgewinde = CType(MyBase.Tables("S#Spaten_Rechtsgewinde"),_S_Spaten_RechtsgewindeDataTable)
        Me._tableS_Spaten_Linksgewinde = CType(MyBase.Tables("S#Spaten_Linksgewinde"),_S_Spaten_LinksgewindeDataTable)
        Me._tableS_SpatenSet_Linksgewinde = CType(MyBase.Tables("S#SpatenSet_Linksgewinde"),_S_SpatenSet_LinksgewindeDataTable)
        Me._tableS_SpatenSet_Rechtsgewinde = CType(MyBase.Tables("S#SpatenSet_Rechtsgewinde"),_S_SpatenSet_RechtsgewindeDataTable)
        Me._tableD_Bolzen = CType(MyBase.Tables("D#Bolzen"),_D_BolzenDataTable)
        Me._tableD_Gabelstueck_Linksgewinde_EP = CType(MyBase.Tables("D#Gabelstueck_Linksgewinde EP"),_D_Gabelstueck_Linksgewinde_EPDataTable)
        Me._tableD_Gabelstueck_Linksgewinde_HP = CType(MyBase.Tables("D#Gabelstueck_Linksgewinde HP"),_D_Gabelstueck_Linksgewinde_HPDataTable)
        Me._tableD_Gabelstueck_Linksgewinde_SP = CType(MyBase.Tables("D#Gabelstueck_Linksgewinde SP"),_D_Gabelstueck_Linksgewinde_SPDataTable)
        Me._tableD_Gabelstueck_Rechtsgewinde_EP = CType(MyBase.Tables("D#Gabelstueck_Rechtsgewinde EP"),_D_Gabelstueck_Rechtsgewinde_EPDataTable)
        Me._tableD_Gabelstueck_Rechtsgewinde_HP = CType(MyBase.Tables("D#Gabelstueck_Rechtsgewinde HP"),_D_Gabelstueck_Rechtsgewinde_HPDataTable)
        Me._tableD_Gabelstueck_Rechtsgewinde_SP = CType(MyBase.Tables("D#Gabelstueck_Rechtsgewinde SP"),_D_Gabelstueck_Rechtsgewinde_SPDataTable)
        Me._tableD_Kontermutter_Linksgewinde_EP = CType(MyBase.Tables("D#Kontermutter_Linksgewinde EP"),_D_Kontermutter_Linksgewinde_EPDataTable)
        Me._tableD_Kontermutter_Linksgewinde_HP = CType(MyBase.Tables("D#Kontermutter_Linksgewinde HP"),_D_Kontermutter_Linksgewinde_HPDataTable)
        Me._tableD_Kontermutter_Linksgewinde_SP = CType(MyBase.Tables("D#Kontermutter_Linksgewinde SP"),_D_Kontermutter_Linksgewinde_SPDataTable)
        Me._tableD_Kontermutter_Rechtsgewinde_EP = CType(MyBase.Tables("D#Kontermutter_Rechtsgewinde EP"),_D_Kontermutter_Rechtsgewinde_EPDataTable)
        Me._tableD_Kontermutter_Rechtsgewinde_HP = CType(MyBase.Tables("D#Kontermutter_Rechtsgewinde HP"),_D_Kontermutter_Rechtsgewinde_HPDataTable)
        Me._tableD_Kontermutter_Rechtsgewinde_SP = CType(MyBase.Tables("D#Kontermutter_Rechtsgewinde SP"),_D_Kontermutter_Rechtsgewinde_SPDataTable)
        Me._tableD_Kreuzmuffe_EP = CType(MyBase.Tables("D#Kreuzmuffe EP"),_D_Kreuzmuffe_EPDataTable)
        Me._tableD_Kreuzmuffe_HP = CType(MyBase.Tables("D#Kreuzmuffe HP"),_D_Kreuzmuffe_HPDataTable)
        Me._tableD_Kreuzmuffe_SP = CType(MyBase.Tables("D#Kreuzmuffe SP"),_D_Kreuzmuffe_SPDataTable)
        Me._tableD_Muffe_MitSegel_EP = CType(MyBase.Tables("D#Muffe_MitSegel EP"),_D_Muffe_MitSegel_EPDataTable)
        Me._tableD_Muffe_MitSegel_HP = CType(MyBase.Tables("D#Muffe_MitSegel HP"),_D_Muffe_MitSegel_HPDataTable)
        Me._tableD_Muffe_MitSegel_SP = CType(MyBase.Tables("D#Muffe_MitSegel SP"),_D_Muffe_MitSegel_SPDataTable)
        Me._tableD_Muffe_OhneSegel_EP = CType(MyBase.Tables("D#Muffe_OhneSegel EP"),_D_Muffe_OhneSegel_EPDataTable)
        Me._tableD_Muffe_OhneSegel_HP = CType(MyBase.Tables("D#Muffe_OhneSegel HP"),_D_Muffe_OhneSegel_HPDataTable)
        Me._tableD_Muffe_OhneSegel_SP = CType(MyBase.Tables("D#Muffe_OhneSegel SP"),_D_Muffe_OhneSegel_SPDataTable)
        Me.tableEinzStab_o_Muff_Gab_Duplex = CType(MyBase.Tables("EinzStab o Muff Gab Duplex"),EinzStab_o_Muff_Gab_DuplexDataTable)
        Me._tableSysStab_Gab_Gab__o_Muff__Duplex = CType(MyBase.Tables("SysStab Gab-Gab (o Muff) Duplex"),_SysStab_Gab_Gab__o_Muff__DuplexDataTable)
        Me._tableSysStab_Gab_KrzMuff_Duplex = CType(MyBase.Tables("SysStab Gab-KrzMuff Duplex"),_SysStab_Gab_KrzMuff_DuplexDataTable)
        Me._tableSysStab_Gab_Muff_Duplex = CType(MyBase.Tables("SysStab Gab-Muff Duplex"),_SysStab_Gab_Muff_DuplexDataTable)
        Me._tableSysStab_Muff_KrzMuff_Duplex = CType(MyBase.Tables("SysStab Muff-KrzMuff Duplex"),_SysStab_Muff_KrzMuff_DuplexDataTable)
        Me._tableSysStab_Muff_Muff_Duplex = CType(MyBase.Tables("SysStab Muff-Muff Duplex"),_SysStab_Muff_Muff_DuplexDataTable)
        Me.tableGewinde_SysL_Duplex = CType(MyBase.Tables("Gewinde_SysL Duplex"),Gewinde_SysL_DuplexDataTable)
        Me._tableD_Kreisscheibe_EP = CType(MyBase.Tables("D#Kreisscheibe EP"),_D_Kreisscheibe_EPDataTable)
        Me._tableD_Kreisscheibe_HP = CType(MyBase.Tables("D#Kreisscheibe HP"),_D_Kreisscheibe_HPDataTable)
        Me._tableD_Kreisscheibe_SP = CType(MyBase.Tables("D#Kreisscheibe SP"),_D_Kreisscheibe_SPDataTable)
        Me._tableD_AnschlussSet_Linksgewinde_EP = CType(MyBase.Tables("D#AnschlussSet_Linksgewinde EP"),_D_AnschlussSet_Linksgewinde_EPDataTable)
        Me._tableD_AnschlussSet_Linksgewinde_HP = CType(MyBase.Tables("D#AnschlussSet_Linksgewinde HP"),_D_AnschlussSet_Linksgewinde_HPDataTable)
        Me._tableD_AnschlussSet_Linksgewinde_SP = CType(MyBase.Tables("D#AnschlussSet_Linksgewinde SP"),_D_AnschlussSet_Linksgewinde_SPDataTable)
        Me._tableD_AnschlussSet_Rechtsgewinde_EP = CType(MyBase.Tables("D#AnschlussSet_Rechtsgewinde EP"),_D_AnschlussSet_Rechtsgewinde_EPDataTable)
        Me._tableD_AnschlussSet_Rechtsgewinde_HP = CType(MyBase.Tables("D#AnschlussSet_Rechtsgewinde HP"),_D_AnschlussSet_Rechtsgewinde_HPDataTable)
        Me._tableD_AnschlussSet_Rechtsgewinde_SP = CType(MyBase.Tables("D#AnschlussSet_Rechtsgewinde SP"),_D_AnschlussSet_Rechtsgewinde_SPDataTable)
        Me._tableD_KreuzmuffenSet_EP = CType(MyBase.Tables("D#KreuzmuffenSet EP"),_D_KreuzmuffenSet_EPDataTable)
        Me._tableD_KreuzmuffenSet_HP = CType(MyBase.Tables("D#KreuzmuffenSet HP"),_D_KreuzmuffenSet_HPDataTable)
        Me._tableD_KreuzmuffenSet_SP = CType(MyBase.Tables("D#KreuzmuffenSet SP"),_D_KreuzmuffenSet_SPDataTable)
        Me._tableD_MuffenSet_MitSegel_EP = CType(MyBase.Tables("D#MuffenSet_MitSegel EP"),_D_MuffenSet_MitSegel_EPDataTable)
        Me._tableD_MuffenSet_MitSegel_HP = CType(MyBase.Tables("D#MuffenSet_MitSegel HP"),_D_MuffenSet_MitSegel_HPDataTable)
        Me._tableD_MuffenSet_MitSegel_SP = CType(MyBase.Tables("D#MuffenSet_MitSegel SP"),_D_MuffenSet_MitSegel_SPDataTable)
        Me._tableD_MuffenSet_OhneSegel_EP = CType(MyBase.Tables("D#MuffenSet_OhneSegel EP"),_D_MuffenSet_OhneSegel_EPDataTable)
        Me._tableD_MuffenSet_OhneSegel_HP = CType(MyBase.Tables("D#MuffenSet_OhneSegel HP"),_D_MuffenSet_OhneSegel_HPDataTable)
        Me._tableD_MuffenSet_OhneSegel_SP = CType(MyBase.Tables("D#MuffenSet_OhneSegel SP"),_D_MuffenSet_OhneSegel_SPDataTable)
        Me.tableKrzMuffStab_SysL_Duplex = CType(MyBase.Tables("KrzMuffStab_SysL_Duplex"),KrzMuffStab_SysL_DuplexDataTable)
        Me._tableD_Isolierscheibe = CType(MyBase.Tables("D#Isolierscheibe"),_D_IsolierscheibeDataTable)
        If (initTable = true) Then
            For Each table As Global.System.Data.DataTable In MyBase.Tables
                If (TypeOf table Is cDetanDataTable) Then
                    CType(table,cDetanDataTable).InitVars
                End If
            Next
        End If
    End Sub
    
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    Public ReadOnly Property _E_AnschlussSet_Rechtsgewinde() As _E_AnschlussSet_RechtsgewindeDataTable
        Get
            Return Me._tableE_AnschlussSet_Rechtsgewinde
        End Get
    End Property
    
    Public ReadOnly Property _E_Bolzen() As _E_BolzenDataTable
        Get
            Return Me._tableE_Bolzen
        End Get
    End Property
    
    Public ReadOnly Property _E_Gabelstueck_Linksgewinde() As _E_Gabelstueck_LinksgewindeDataTable
        Get
            Return Me._tableE_Gabelstueck_Linksgewinde
        End Get
    End Property
    
    Public ReadOnly Property _E_Gabelstueck_Rechtsgewinde() As _E_Gabelstueck_RechtsgewindeDataTable
        Get
            Return Me._tableE_Gabelstueck_Rechtsgewinde
        End Get
    End Property
    
    Public ReadOnly Property _E_Kontermutter_Linksgewinde() As _E_Kontermutter_LinksgewindeDataTable
        Get
            Return Me._tableE_Kontermutter_Linksgewinde
        End Get
    End Property
    
    Public ReadOnly Property _E_Kontermutter_Rechtsgewinde() As _E_Kontermutter_RechtsgewindeDataTable
        Get
            Return Me._tableE_Kontermutter_Rechtsgewinde
        End Get
    End Property
    
    Public ReadOnly Property _E_Muffe_MitSegel() As _E_Muffe_MitSegelDataTable
        Get
            Return Me._tableE_Muffe_MitSegel
        End Get
    End Property
    
    Public ReadOnly Property _E_Muffe_OhneSegel() As _E_Muffe_OhneSegelDataTable
        Get
            Return Me._tableE_Muffe_OhneSegel
        End Get
    End Property
    
    Public ReadOnly Property _E_MuffenSet_MitSegel() As _E_MuffenSet_MitSegelDataTable
        Get
            Return Me._tableE_MuffenSet_MitSegel
        End Get
    End Property
    
    Public ReadOnly Property _E_MuffenSet_OhneSegel() As _E_MuffenSet_OhneSegelDataTable
        Get
            Return Me._tableE_MuffenSet_OhneSegel
        End Get
    End Property
    
    Public ReadOnly Property _E_Sicherungsring() As _E_SicherungsringDataTable
        Get
            Return Me._tableE_Sicherungsring
        End Get
    End Property
    
    Public ReadOnly Property Einzelabzugsmasse() As EinzelabzugsmasseDataTable
        Get
            Return Me.tableEinzelabzugsmasse
        End Get
    End Property
    
    Public ReadOnly Property EinzStab_o_Muff_Gab_A4_druckpol() As EinzStab_o_Muff_Gab_A4_druckpolDataTable
        Get
            Return Me.tableEinzStab_o_Muff_Gab_A4_druckpol
        End Get
    End Property
    
    Public ReadOnly Property EinzStab_o_Muff_Gab_A4_handpol() As EinzStab_o_Muff_Gab_A4_handpolDataTable
        Get
            Return Me.tableEinzStab_o_Muff_Gab_A4_handpol
        End Get
    End Property
    
    Public ReadOnly Property EinzStab_o_Muff_Gab_S460() As EinzStab_o_Muff_Gab_S460DataTable
        Get
            Return Me.tableEinzStab_o_Muff_Gab_S460
        End Get
    End Property
    
    Public ReadOnly Property _S_AnschlussSet_Linksgewinde() As _S_AnschlussSet_LinksgewindeDataTable
        Get
            Return Me._tableS_AnschlussSet_Linksgewinde
        End Get
    End Property
    
    Public ReadOnly Property _S_AnschlussSet_Rechtsgewinde() As _S_AnschlussSet_RechtsgewindeDataTable
        Get
            Return Me._tableS_AnschlussSet_Rechtsgewinde
        End Get
    End Property
    
    Public ReadOnly Property _S_Bolzen() As _S_BolzenDataTable
        Get
            Return Me._tableS_Bolzen
        End Get
    End Property
    
    Public ReadOnly Property _S_Dichtung_Flachdichtung() As _S_Dichtung_FlachdichtungDataTable
        Get
            Return Me._tableS_Dichtung_Flachdichtung
        End Get
    End Property
    
    Public ReadOnly Property _S_Dichtung_Runddichtung() As _S_Dichtung_RunddichtungDataTable
        Get
            Return Me._tableS_Dichtung_Runddichtung
        End Get
    End Property
    
    Public ReadOnly Property _S_Gabelstueck_Linksgewinde() As _S_Gabelstueck_LinksgewindeDataTable
        Get
            Return Me._tableS_Gabelstueck_Linksgewinde
        End Get
    End Property
    
    Public ReadOnly Property _S_Gabelstueck_Rechtsgewinde() As _S_Gabelstueck_RechtsgewindeDataTable
        Get
            Return Me._tableS_Gabelstueck_Rechtsgewinde
        End Get
    End Property
    
    Public ReadOnly Property _S_Hakenschluessel() As _S_HakenschluesselDataTable
        Get
            Return Me._tableS_Hakenschluessel
        End Get
    End Property
    
    Public ReadOnly Property _S_Kontermutter_Linksgewinde() As _S_Kontermutter_LinksgewindeDataTable
        Get
            Return Me._tableS_Kontermutter_Linksgewinde
        End Get
    End Property
    
    Public ReadOnly Property _S_Kontermutter_Rechtsgewinde() As _S_Kontermutter_RechtsgewindeDataTable
        Get
            Return Me._tableS_Kontermutter_Rechtsgewinde
        End Get
    End Property
    
    Public ReadOnly Property _S_Kreuzmuffe() As _S_KreuzmuffeDataTable
        Get
            Return Me._tableS_Kreuzmuffe
        End Get
    End Property
    
    Public ReadOnly Property _S_KreuzmuffenSet() As _S_KreuzmuffenSetDataTable
        Get
            Return Me._tableS_KreuzmuffenSet
        End Get
    End Property
    
    Public ReadOnly Property _S_Muffe_MitSegel() As _S_Muffe_MitSegelDataTable
        Get
            Return Me._tableS_Muffe_MitSegel
        End Get
    End Property
    
    Public ReadOnly Property _S_Muffe_OhneSegel() As _S_Muffe_OhneSegelDataTable
        Get
            Return Me._tableS_Muffe_OhneSegel
        End Get
    End Property
    
    Public ReadOnly Property _S_MuffenSet_MitSegel() As _S_MuffenSet_MitSegelDataTable
        Get
            Return Me._tableS_MuffenSet_MitSegel
        End Get
    End Property
    
    Public ReadOnly Property _S_MuffenSet_OhneSegel() As _S_MuffenSet_OhneSegelDataTable
        Get
            Return Me._tableS_MuffenSet_OhneSegel
        End Get
    End Property
    
    Public ReadOnly Property _S_Sicherungsring() As _S_SicherungsringDataTable
        Get
            Return Me._tableS_Sicherungsring
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Gab_Gab__o_Muff__A4_dpo() As _SysStab_Gab_Gab__o_Muff__A4_dpoDataTable
        Get
            Return Me._tableSysStab_Gab_Gab__o_Muff__A4_dpo
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Gab_Gab__o_Muff__S460() As _SysStab_Gab_Gab__o_Muff__S460DataTable
        Get
            Return Me._tableSysStab_Gab_Gab__o_Muff__S460
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Gab_KrzMuff_S460() As _SysStab_Gab_KrzMuff_S460DataTable
        Get
            Return Me._tableSysStab_Gab_KrzMuff_S460
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Gab_Muff_A4_druckpol() As _SysStab_Gab_Muff_A4_druckpolDataTable
        Get
            Return Me._tableSysStab_Gab_Muff_A4_druckpol
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Gab_Muff_A4_handpol() As _SysStab_Gab_Muff_A4_handpolDataTable
        Get
            Return Me._tableSysStab_Gab_Muff_A4_handpol
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Gab_Muff_S460() As _SysStab_Gab_Muff_S460DataTable
        Get
            Return Me._tableSysStab_Gab_Muff_S460
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Muff_KrzMuff_S460() As _SysStab_Muff_KrzMuff_S460DataTable
        Get
            Return Me._tableSysStab_Muff_KrzMuff_S460
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Muff_Muff_A4_druckpol() As _SysStab_Muff_Muff_A4_druckpolDataTable
        Get
            Return Me._tableSysStab_Muff_Muff_A4_druckpol
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Muff_Muff_A4_handpol() As _SysStab_Muff_Muff_A4_handpolDataTable
        Get
            Return Me._tableSysStab_Muff_Muff_A4_handpol
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Muff_Muff_S460() As _SysStab_Muff_Muff_S460DataTable
        Get
            Return Me._tableSysStab_Muff_Muff_S460
        End Get
    End Property
    
    Public ReadOnly Property KrzMuffStab_SysL() As KrzMuffStab_SysLDataTable
        Get
            Return Me.tableKrzMuffStab_SysL
        End Get
    End Property
    
    Public ReadOnly Property Gewinde_SysL() As Gewinde_SysLDataTable
        Get
            Return Me.tableGewinde_SysL
        End Get
    End Property
    
    Public ReadOnly Property GewindeLang_SysL() As GewindeLang_SysLDataTable
        Get
            Return Me.tableGewindeLang_SysL
        End Get
    End Property
    
    Public ReadOnly Property _S_Kontermutter_Linksgewinde_Lang() As _S_Kontermutter_Linksgewinde_LangDataTable
        Get
            Return Me._tableS_Kontermutter_Linksgewinde_Lang
        End Get
    End Property
    
    Public ReadOnly Property _S_Kontermutter_Rechtsgewinde_Lang() As _S_Kontermutter_Rechtsgewinde_LangDataTable
        Get
            Return Me._tableS_Kontermutter_Rechtsgewinde_Lang
        End Get
    End Property
    
    Public ReadOnly Property _S_Muffe_Vorspannmuffe() As _S_Muffe_VorspannmuffeDataTable
        Get
            Return Me._tableS_Muffe_Vorspannmuffe
        End Get
    End Property
    
    Public ReadOnly Property _S_MuffenSet_Vorspannmuffe() As _S_MuffenSet_VorspannmuffeDataTable
        Get
            Return Me._tableS_MuffenSet_Vorspannmuffe
        End Get
    End Property
    
    Public ReadOnly Property _E_Kreuzmuffe() As _E_KreuzmuffeDataTable
        Get
            Return Me._tableE_Kreuzmuffe
        End Get
    End Property
    
    Public ReadOnly Property _E_KreuzmuffenSet() As _E_KreuzmuffenSetDataTable
        Get
            Return Me._tableE_KreuzmuffenSet
        End Get
    End Property
    
    Public ReadOnly Property _S_Spaten_Rechtsgewinde() As _S_Spaten_RechtsgewindeDataTable
        Get
            Return Me._tableS_Spaten_Rechtsgewinde
        End Get
    End Property
    
    Public ReadOnly Property _S_Spaten_Linksgewinde() As _S_Spaten_LinksgewindeDataTable
        Get
            Return Me._tableS_Spaten_Linksgewinde
        End Get
    End Property
    
    Public ReadOnly Property _S_SpatenSet_Linksgewinde() As _S_SpatenSet_LinksgewindeDataTable
        Get
            Return Me._tableS_SpatenSet_Linksgewinde
        End Get
    End Property
    
    Public ReadOnly Property _S_SpatenSet_Rechtsgewinde() As _S_SpatenSet_RechtsgewindeDataTable
        Get
            Return Me._tableS_SpatenSet_Rechtsgewinde
        End Get
    End Property
    
    Public ReadOnly Property _D_Bolzen() As _D_BolzenDataTable
        Get
            Return Me._tableD_Bolzen
        End Get
    End Property
    
    Public ReadOnly Property _D_Gabelstueck_Linksgewinde_EP() As _D_Gabelstueck_Linksgewinde_EPDataTable
        Get
            Return Me._tableD_Gabelstueck_Linksgewinde_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_Gabelstueck_Linksgewinde_HP() As _D_Gabelstueck_Linksgewinde_HPDataTable
        Get
            Return Me._tableD_Gabelstueck_Linksgewinde_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_Gabelstueck_Linksgewinde_SP() As _D_Gabelstueck_Linksgewinde_SPDataTable
        Get
            Return Me._tableD_Gabelstueck_Linksgewinde_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_Gabelstueck_Rechtsgewinde_EP() As _D_Gabelstueck_Rechtsgewinde_EPDataTable
        Get
            Return Me._tableD_Gabelstueck_Rechtsgewinde_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_Gabelstueck_Rechtsgewinde_HP() As _D_Gabelstueck_Rechtsgewinde_HPDataTable
        Get
            Return Me._tableD_Gabelstueck_Rechtsgewinde_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_Gabelstueck_Rechtsgewinde_SP() As _D_Gabelstueck_Rechtsgewinde_SPDataTable
        Get
            Return Me._tableD_Gabelstueck_Rechtsgewinde_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kontermutter_Linksgewinde_EP() As _D_Kontermutter_Linksgewinde_EPDataTable
        Get
            Return Me._tableD_Kontermutter_Linksgewinde_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kontermutter_Linksgewinde_HP() As _D_Kontermutter_Linksgewinde_HPDataTable
        Get
            Return Me._tableD_Kontermutter_Linksgewinde_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kontermutter_Linksgewinde_SP() As _D_Kontermutter_Linksgewinde_SPDataTable
        Get
            Return Me._tableD_Kontermutter_Linksgewinde_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kontermutter_Rechtsgewinde_EP() As _D_Kontermutter_Rechtsgewinde_EPDataTable
        Get
            Return Me._tableD_Kontermutter_Rechtsgewinde_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kontermutter_Rechtsgewinde_HP() As _D_Kontermutter_Rechtsgewinde_HPDataTable
        Get
            Return Me._tableD_Kontermutter_Rechtsgewinde_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kontermutter_Rechtsgewinde_SP() As _D_Kontermutter_Rechtsgewinde_SPDataTable
        Get
            Return Me._tableD_Kontermutter_Rechtsgewinde_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kreuzmuffe_EP() As _D_Kreuzmuffe_EPDataTable
        Get
            Return Me._tableD_Kreuzmuffe_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kreuzmuffe_HP() As _D_Kreuzmuffe_HPDataTable
        Get
            Return Me._tableD_Kreuzmuffe_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kreuzmuffe_SP() As _D_Kreuzmuffe_SPDataTable
        Get
            Return Me._tableD_Kreuzmuffe_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_Muffe_MitSegel_EP() As _D_Muffe_MitSegel_EPDataTable
        Get
            Return Me._tableD_Muffe_MitSegel_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_Muffe_MitSegel_HP() As _D_Muffe_MitSegel_HPDataTable
        Get
            Return Me._tableD_Muffe_MitSegel_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_Muffe_MitSegel_SP() As _D_Muffe_MitSegel_SPDataTable
        Get
            Return Me._tableD_Muffe_MitSegel_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_Muffe_OhneSegel_EP() As _D_Muffe_OhneSegel_EPDataTable
        Get
            Return Me._tableD_Muffe_OhneSegel_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_Muffe_OhneSegel_HP() As _D_Muffe_OhneSegel_HPDataTable
        Get
            Return Me._tableD_Muffe_OhneSegel_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_Muffe_OhneSegel_SP() As _D_Muffe_OhneSegel_SPDataTable
        Get
            Return Me._tableD_Muffe_OhneSegel_SP
        End Get
    End Property
    
    Public ReadOnly Property EinzStab_o_Muff_Gab_Duplex() As EinzStab_o_Muff_Gab_DuplexDataTable
        Get
            Return Me.tableEinzStab_o_Muff_Gab_Duplex
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Gab_Gab__o_Muff__Duplex() As _SysStab_Gab_Gab__o_Muff__DuplexDataTable
        Get
            Return Me._tableSysStab_Gab_Gab__o_Muff__Duplex
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Gab_KrzMuff_Duplex() As _SysStab_Gab_KrzMuff_DuplexDataTable
        Get
            Return Me._tableSysStab_Gab_KrzMuff_Duplex
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Gab_Muff_Duplex() As _SysStab_Gab_Muff_DuplexDataTable
        Get
            Return Me._tableSysStab_Gab_Muff_Duplex
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Muff_KrzMuff_Duplex() As _SysStab_Muff_KrzMuff_DuplexDataTable
        Get
            Return Me._tableSysStab_Muff_KrzMuff_Duplex
        End Get
    End Property
    
    Public ReadOnly Property _SysStab_Muff_Muff_Duplex() As _SysStab_Muff_Muff_DuplexDataTable
        Get
            Return Me._tableSysStab_Muff_Muff_Duplex
        End Get
    End Property
    
    Public ReadOnly Property Gewinde_SysL_Duplex() As Gewinde_SysL_DuplexDataTable
        Get
            Return Me.tableGewinde_SysL_Duplex
        End Get
    End Property
    
    Public ReadOnly Property _D_Kreisscheibe_EP() As _D_Kreisscheibe_EPDataTable
        Get
            Return Me._tableD_Kreisscheibe_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kreisscheibe_HP() As _D_Kreisscheibe_HPDataTable
        Get
            Return Me._tableD_Kreisscheibe_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_Kreisscheibe_SP() As _D_Kreisscheibe_SPDataTable
        Get
            Return Me._tableD_Kreisscheibe_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_AnschlussSet_Linksgewinde_EP() As _D_AnschlussSet_Linksgewinde_EPDataTable
        Get
            Return Me._tableD_AnschlussSet_Linksgewinde_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_AnschlussSet_Linksgewinde_HP() As _D_AnschlussSet_Linksgewinde_HPDataTable
        Get
            Return Me._tableD_AnschlussSet_Linksgewinde_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_AnschlussSet_Linksgewinde_SP() As _D_AnschlussSet_Linksgewinde_SPDataTable
        Get
            Return Me._tableD_AnschlussSet_Linksgewinde_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_AnschlussSet_Rechtsgewinde_EP() As _D_AnschlussSet_Rechtsgewinde_EPDataTable
        Get
            Return Me._tableD_AnschlussSet_Rechtsgewinde_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_AnschlussSet_Rechtsgewinde_HP() As _D_AnschlussSet_Rechtsgewinde_HPDataTable
        Get
            Return Me._tableD_AnschlussSet_Rechtsgewinde_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_AnschlussSet_Rechtsgewinde_SP() As _D_AnschlussSet_Rechtsgewinde_SPDataTable
        Get
            Return Me._tableD_AnschlussSet_Rechtsgewinde_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_KreuzmuffenSet_EP() As _D_KreuzmuffenSet_EPDataTable
        Get
            Return Me._tableD_KreuzmuffenSet_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_KreuzmuffenSet_HP() As _D_KreuzmuffenSet_HPDataTable
        Get
            Return Me._tableD_KreuzmuffenSet_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_KreuzmuffenSet_SP() As _D_KreuzmuffenSet_SPDataTable
        Get
            Return Me._tableD_KreuzmuffenSet_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_MuffenSet_MitSegel_EP() As _D_MuffenSet_MitSegel_EPDataTable
        Get
            Return Me._tableD_MuffenSet_MitSegel_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_MuffenSet_MitSegel_HP() As _D_MuffenSet_MitSegel_HPDataTable
        Get
            Return Me._tableD_MuffenSet_MitSegel_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_MuffenSet_MitSegel_SP() As _D_MuffenSet_MitSegel_SPDataTable
        Get
            Return Me._tableD_MuffenSet_MitSegel_SP
        End Get
    End Property
    
    Public ReadOnly Property _D_MuffenSet_OhneSegel_EP() As _D_MuffenSet_OhneSegel_EPDataTable
        Get
            Return Me._tableD_MuffenSet_OhneSegel_EP
        End Get
    End Property
    
    Public ReadOnly Property _D_MuffenSet_OhneSegel_HP() As _D_MuffenSet_OhneSegel_HPDataTable
        Get
            Return Me._tableD_MuffenSet_OhneSegel_HP
        End Get
    End Property
    
    Public ReadOnly Property _D_MuffenSet_OhneSegel_SP() As _D_MuffenSet_OhneSegel_SPDataTable
        Get
            Return Me._tableD_MuffenSet_OhneSegel_SP
        End Get
    End Property
    
    Public ReadOnly Property KrzMuffStab_SysL_Duplex() As KrzMuffStab_SysL_DuplexDataTable
        Get
            Return Me.tableKrzMuffStab_SysL_Duplex
        End Get
    End Property
    
    Public ReadOnly Property _D_Isolierscheibe() As _D_IsolierscheibeDataTable
        Get
            Return Me._tableD_Isolierscheibe
        End Get
    End Property
    
End Class
