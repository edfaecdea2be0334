'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("detan410DataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class detan410DataSet
    Inherits Global.System.Data.DataSet
    
    Private tableArtNum_Druckstab As ArtNum_DruckstabDataTable
    
    Private tableDetan_MatAusfuehrungen As Detan_MatAusfuehrungenDataTable
    
    Private tableDetan_Materials As Detan_MaterialsDataTable
    
    Private _tableE_AnschlussSet_Linksgewinde As _E_AnschlussSet_LinksgewindeDataTable
    
    Private _tableE_AnschlussSet_Rechtsgewinde As _E_AnschlussSet_RechtsgewindeDataTable
    
    Private _tableE_Bolzen As _E_BolzenDataTable
    
    Private _tableE_Gabelstueck_Linksgewinde As _E_Gabelstueck_LinksgewindeDataTable
    
    Private _tableE_Gabelstueck_Rechtsgewinde As _E_Gabelstueck_RechtsgewindeDataTable
    
    Private _tableE_Kontermutter_Linksgewinde As _E_Kontermutter_LinksgewindeDataTable
    
    Private _tableE_Kontermutter_Rechtsgewinde As _E_Kontermutter_RechtsgewindeDataTable
    
    Private _tableE_Muffe_MitSegel As _E_Muffe_MitSegelDataTable
    
    Private _tableE_Muffe_OhneSegel As _E_Muffe_OhneSegelDataTable
    
    Private _tableE_MuffenSet_MitSegel As _E_MuffenSet_MitSegelDataTable
    
    Private _tableE_MuffenSet_OhneSegel As _E_MuffenSet_OhneSegelDataTable
    
    Private _tableE_Sicherungsring As _E_SicherungsringDataTable
    
    Private tableEinzelabzugsmasse As EinzelabzugsmasseDataTable
    
    Private tableEinzStab_o_Muff_Gab_A4_druckpol As EinzStab_o_Muff_Gab_A4_druckpolDataTable
    
    Private tableEinzStab_o_Muff_Gab_A4_handpol As EinzStab_o_Muff_Gab_A4_handpolDataTable
    
    Private tableEinzStab_o_Muff_Gab_S460 As EinzStab_o_Muff_Gab_S460DataTable
    
    Private _tableS_AnschlussSet_Linksgewinde As _S_AnschlussSet_LinksgewindeDataTable
    
    Private _tableS_AnschlussSet_Rechtsgewinde As _S_AnschlussSet_RechtsgewindeDataTable
    
    Private _tableS_Bolzen As _S_BolzenDataTable
    
    Private _tableS_Dichtung_Flachdichtung As _S_Dichtung_FlachdichtungDataTable
    
    Private _tableS_Dichtung_Runddichtung As _S_Dichtung_RunddichtungDataTable
    
    Private _tableS_Gabelstueck_Linksgewinde As _S_Gabelstueck_LinksgewindeDataTable
    
    Private _tableS_Gabelstueck_Rechtsgewinde As _S_Gabelstueck_RechtsgewindeDataTable
    
    Private _tableS_Hakenschluessel As _S_HakenschluesselDataTable
    
    Private _tableS_Kontermutter_Linksgewinde As _S_Kontermutter_LinksgewindeDataTable
    
    Private _tableS_Kontermutter_Rechtsgewinde As _S_Kontermutter_RechtsgewindeDataTable
    
    Private _tableS_Kreuzmuffe As _S_KreuzmuffeDataTable
    
    Private _tableS_KreuzmuffenSet As _S_KreuzmuffenSetDataTable
    
    Private _tableS_Muffe_MitSegel As _S_Muffe_MitSegelDataTable
    
    Private _tableS_Muffe_OhneSegel As _S_Muffe_OhneSegelDataTable
    
    Private _tableS_MuffenSet_MitSegel As _S_MuffenSet_MitSegelDataTable
    
    Private _tableS_MuffenSet_OhneSegel As _S_MuffenSet_OhneSegelDataTable
    
    Private _tableS_Sicherungsring As _S_SicherungsringDataTable
    
    Private _tableSysStab_Gab_Gab__o_Muff__A4_dpo As _SysStab_Gab_Gab__o_Muff__A4_dpoDataTable
    
    Private _tableSysStab_Gab_Gab__o_Muff__S460 As _SysStab_Gab_Gab__o_Muff__S460DataTable
    
    Private _tableSysStab_Gab_KrzMuff_S460 As _SysStab_Gab_KrzMuff_S460DataTable
    
    Private _tableSysStab_Gab_Muff_A4_druckpol As _SysStab_Gab_Muff_A4_druckpolDataTable
    
    Private _tableSysStab_Gab_Muff_A4_handpol As _SysStab_Gab_Muff_A4_handpolDataTable
    
    Private _tableSysStab_Gab_Muff_S460 As _SysStab_Gab_Muff_S460DataTable
    
    Private _tableSysStab_Muff_KrzMuff_S460 As _SysStab_Muff_KrzMuff_S460DataTable
    
    Private _tableSysStab_Muff_Muff_A4_druckpol As _SysStab_Muff_Muff_A4_druckpolDataTable
    
    Private _tableSysStab_Muff_Muff_A4_handpol As _SysStab_Muff_Muff_A4_handpolDataTable
    
    Private _tableSysStab_Muff_Muff_S460 As _SysStab_Muff_Muff_S460DataTable
    
    Private tableKrzMuffStab_SysL As KrzMuffStab_SysLDataTable
    
    Private tableGewinde_SysL As Gewinde_SysLDataTable
    
    Private tableGewindeLang_SysL As GewindeLang_SysLDataTable
    
    Private _tableS_Kontermutter_Linksgewinde_Lang As _S_Kontermutter_Linksgewinde_LangDataTable
    
    Private _tableS_Kontermutter_Rechtsgewinde_Lang As _S_Kontermutter_Rechtsgewinde_LangDataTable
    
    Private _tableS_Muffe_Vorspannmuffe As _S_Muffe_VorspannmuffeDataTable
    
    Private _tableS_MuffenSet_Vorspannmuffe As _S_MuffenSet_VorspannmuffeDataTable
    
    Private _tableE_Kreuzmuffe As _E_KreuzmuffeDataTable
    
    Private _tableE_KreuzmuffenSet As _E_KreuzmuffenSetDataTable
    
    Private _tableS_Spaten_Rechtsgewinde As _S_Spaten_RechtsgewindeDataTable
    
    Private _tableS_Spaten_Linksgewinde As _S_Spaten_LinksgewindeDataTable
    
    Private _tableS_SpatenSet_Linksgewinde As _S_SpatenSet_LinksgewindeDataTable
    
    Private _tableS_SpatenSet_Rechtsgewinde As _S_SpatenSet_RechtsgewindeDataTable
    
    Private _tableD_Bolzen As _D_BolzenDataTable
    
    Private _tableD_Gabelstueck_Linksgewinde_EP As _D_Gabelstueck_Linksgewinde_EPDataTable
    
    Private _tableD_Gabelstueck_Linksgewinde_HP As _D_Gabelstueck_Linksgewinde_HPDataTable
    
    Private _tableD_Gabelstueck_Linksgewinde_SP As _D_Gabelstueck_Linksgewinde_SPDataTable
    
    Private _tableD_Gabelstueck_Rechtsgewinde_EP As _D_Gabelstueck_Rechtsgewinde_EPDataTable
    
    Private _tableD_Gabelstueck_Rechtsgewinde_HP As _D_Gabelstueck_Rechtsgewinde_HPDataTable
    
    Private _tableD_Gabelstueck_Rechtsgewinde_SP As _D_Gabelstueck_Rechtsgewinde_SPDataTable
    
    Private _tableD_Kontermutter_Linksgewinde_EP As _D_Kontermutter_Linksgewinde_EPDataTable
    
    Private _tableD_Kontermutter_Linksgewinde_HP As _D_Kontermutter_Linksgewinde_HPDataTable
    
    Private _tableD_Kontermutter_Linksgewinde_SP As _D_Kontermutter_Linksgewinde_SPDataTable
    
    Private _tableD_Kontermutter_Rechtsgewinde_EP As _D_Kontermutter_Rechtsgewinde_EPDataTable
    
    Private _tableD_Kontermutter_Rechtsgewinde_HP As _D_Kontermutter_Rechtsgewinde_HPDataTable
    
    Private _tableD_Kontermutter_Rechtsgewinde_SP As _D_Kontermutter_Rechtsgewinde_SPDataTable
    
    Private _tableD_Kreuzmuffe_EP As _D_Kreuzmuffe_EPDataTable
    
    Private _tableD_Kreuzmuffe_HP As _D_Kreuzmuffe_HPDataTable
    
    Private _tableD_Kreuzmuffe_SP As _D_Kreuzmuffe_SPDataTable
    
    Private _tableD_Muffe_MitSegel_EP As _D_Muffe_MitSegel_EPDataTable
    
    Private _tableD_Muffe_MitSegel_HP As _D_Muffe_MitSegel_HPDataTable
    
    Private _tableD_Muffe_MitSegel_SP As _D_Muffe_MitSegel_SPDataTable
    
    Private _tableD_Muffe_OhneSegel_EP As _D_Muffe_OhneSegel_EPDataTable
    
    Private _tableD_Muffe_OhneSegel_HP As _D_Muffe_OhneSegel_HPDataTable
    
    Private _tableD_Muffe_OhneSegel_SP As _D_Muffe_OhneSegel_SPDataTable
    
    Private tableEinzStab_o_Muff_Gab_Duplex As EinzStab_o_Muff_Gab_DuplexDataTable
    
    Private _tableSysStab_Gab_Gab__o_Muff__Duplex As _SysStab_Gab_Gab__o_Muff__DuplexDataTable
    
    Private _tableSysStab_Gab_KrzMuff_Duplex As _SysStab_Gab_KrzMuff_DuplexDataTable
    
    Private _tableSysStab_Gab_Muff_Duplex As _SysStab_Gab_Muff_DuplexDataTable
    
    Private _tableSysStab_Muff_KrzMuff_Duplex As _SysStab_Muff_KrzMuff_DuplexDataTable
    
    Private _tableSysStab_Muff_Muff_Duplex As _SysStab_Muff_Muff_DuplexDataTable
    
    Private tableGewinde_SysL_Duplex As Gewinde_SysL_DuplexDataTable
    
    Private _tableD_Kreisscheibe_EP As _D_Kreisscheibe_EPDataTable
    
    Private _tableD_Kreisscheibe_HP As _D_Kreisscheibe_HPDataTable
    
    Private _tableD_Kreisscheibe_SP As _D_Kreisscheibe_SPDataTable
    
    Private _tableD_AnschlussSet_Linksgewinde_EP As _D_AnschlussSet_Linksgewinde_EPDataTable
    
    Private _tableD_AnschlussSet_Linksgewinde_HP As _D_AnschlussSet_Linksgewinde_HPDataTable
    
    Private _tableD_AnschlussSet_Linksgewinde_SP As _D_AnschlussSet_Linksgewinde_SPDataTable
    
    Private _tableD_AnschlussSet_Rechtsgewinde_EP As _D_AnschlussSet_Rechtsgewinde_EPDataTable
    
    Private _tableD_AnschlussSet_Rechtsgewinde_HP As _D_AnschlussSet_Rechtsgewinde_HPDataTable
    
    Private _tableD_AnschlussSet_Rechtsgewinde_SP As _D_AnschlussSet_Rechtsgewinde_SPDataTable
    
    Private _tableD_KreuzmuffenSet_EP As _D_KreuzmuffenSet_EPDataTable
    
    Private _tableD_KreuzmuffenSet_HP As _D_KreuzmuffenSet_HPDataTable
    
    Private _tableD_KreuzmuffenSet_SP As _D_KreuzmuffenSet_SPDataTable
    
    Private _tableD_MuffenSet_MitSegel_EP As _D_MuffenSet_MitSegel_EPDataTable
    
    Private _tableD_MuffenSet_MitSegel_HP As _D_MuffenSet_MitSegel_HPDataTable
    
    Private _tableD_MuffenSet_MitSegel_SP As _D_MuffenSet_MitSegel_SPDataTable
    
    Private _tableD_MuffenSet_OhneSegel_EP As _D_MuffenSet_OhneSegel_EPDataTable
    
    Private _tableD_MuffenSet_OhneSegel_HP As _D_MuffenSet_OhneSegel_HPDataTable
    
    Private _tableD_MuffenSet_OhneSegel_SP As _D_MuffenSet_OhneSegel_SPDataTable
    
    Private tableKrzMuffStab_SysL_Duplex As KrzMuffStab_SysL_DuplexDataTable
    
    Private _tableD_Isolierscheibe As _D_IsolierscheibeDataTable
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials1 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials2 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials3 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials4 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials5 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials6 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials7 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials8 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials9 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials10 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials11 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials12 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials13 As Global.System.Data.DataRelation
    
    Private _relationE_AnschlussSet_LinksgewindeDetan_Materials14 As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
End Class
