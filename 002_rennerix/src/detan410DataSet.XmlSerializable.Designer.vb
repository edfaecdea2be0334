Option Strict Off
Option Explicit On

Partial Public Class detan410DataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("ArtNum_Druckstab")) Is Nothing) Then
                MyBase.Tables.Add(New ArtNum_DruckstabDataTable(ds.Tables("ArtNum_Druckstab")))
            End If
            If (Not (ds.Tables("Detan_MatAusfuehrungen")) Is Nothing) Then
                MyBase.Tables.Add(New Detan_MatAusfuehrungenDataTable(ds.Tables("Detan_MatAusfuehrungen")))
            End If
            If (Not (ds.Tables("Detan_Materials")) Is Nothing) Then
                MyBase.Tables.Add(New Detan_MaterialsDataTable(ds.Tables("Detan_Materials")))
            End If
            If (Not (ds.Tables("E#AnschlussSet_Linksgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _E_AnschlussSet_LinksgewindeDataTable(ds.Tables("E#AnschlussSet_Linksgewinde")))
            End If
            If (Not (ds.Tables("E#AnschlussSet_Rechtsgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _E_AnschlussSet_RechtsgewindeDataTable(ds.Tables("E#AnschlussSet_Rechtsgewinde")))
            End If
            If (Not (ds.Tables("E#Bolzen")) Is Nothing) Then
                MyBase.Tables.Add(New _E_BolzenDataTable(ds.Tables("E#Bolzen")))
            End If
            If (Not (ds.Tables("E#Gabelstueck_Linksgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _E_Gabelstueck_LinksgewindeDataTable(ds.Tables("E#Gabelstueck_Linksgewinde")))
            End If
            If (Not (ds.Tables("E#Gabelstueck_Rechtsgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _E_Gabelstueck_RechtsgewindeDataTable(ds.Tables("E#Gabelstueck_Rechtsgewinde")))
            End If
            If (Not (ds.Tables("E#Kontermutter_Linksgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _E_Kontermutter_LinksgewindeDataTable(ds.Tables("E#Kontermutter_Linksgewinde")))
            End If
            If (Not (ds.Tables("E#Kontermutter_Rechtsgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _E_Kontermutter_RechtsgewindeDataTable(ds.Tables("E#Kontermutter_Rechtsgewinde")))
            End If
            If (Not (ds.Tables("E#Muffe_MitSegel")) Is Nothing) Then
                MyBase.Tables.Add(New _E_Muffe_MitSegelDataTable(ds.Tables("E#Muffe_MitSegel")))
            End If
            If (Not (ds.Tables("E#Muffe_OhneSegel")) Is Nothing) Then
                MyBase.Tables.Add(New _E_Muffe_OhneSegelDataTable(ds.Tables("E#Muffe_OhneSegel")))
            End If
            If (Not (ds.Tables("E#MuffenSet_MitSegel")) Is Nothing) Then
                MyBase.Tables.Add(New _E_MuffenSet_MitSegelDataTable(ds.Tables("E#MuffenSet_MitSegel")))
            End If
            If (Not (ds.Tables("E#MuffenSet_OhneSegel")) Is Nothing) Then
                MyBase.Tables.Add(New _E_MuffenSet_OhneSegelDataTable(ds.Tables("E#MuffenSet_OhneSegel")))
            End If
            If (Not (ds.Tables("E#Sicherungsring")) Is Nothing) Then
                MyBase.Tables.Add(New _E_SicherungsringDataTable(ds.Tables("E#Sicherungsring")))
            End If
            If (Not (ds.Tables("Einzelabzugsmasse")) Is Nothing) Then
                MyBase.Tables.Add(New EinzelabzugsmasseDataTable(ds.Tables("Einzelabzugsmasse")))
            End If
            If (Not (ds.Tables("EinzStab o Muff Gab A4 druckpol")) Is Nothing) Then
                MyBase.Tables.Add(New EinzStab_o_Muff_Gab_A4_druckpolDataTable(ds.Tables("EinzStab o Muff Gab A4 druckpol")))
            End If
            If (Not (ds.Tables("EinzStab o Muff Gab A4 handpol")) Is Nothing) Then
                MyBase.Tables.Add(New EinzStab_o_Muff_Gab_A4_handpolDataTable(ds.Tables("EinzStab o Muff Gab A4 handpol")))
            End If
            If (Not (ds.Tables("EinzStab o Muff Gab S460")) Is Nothing) Then
                MyBase.Tables.Add(New EinzStab_o_Muff_Gab_S460DataTable(ds.Tables("EinzStab o Muff Gab S460")))
            End If
            If (Not (ds.Tables("S#AnschlussSet_Linksgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_AnschlussSet_LinksgewindeDataTable(ds.Tables("S#AnschlussSet_Linksgewinde")))
            End If
            If (Not (ds.Tables("S#AnschlussSet_Rechtsgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_AnschlussSet_RechtsgewindeDataTable(ds.Tables("S#AnschlussSet_Rechtsgewinde")))
            End If
            If (Not (ds.Tables("S#Bolzen")) Is Nothing) Then
                MyBase.Tables.Add(New _S_BolzenDataTable(ds.Tables("S#Bolzen")))
            End If
            If (Not (ds.Tables("S#Dichtung_Flachdichtung")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Dichtung_FlachdichtungDataTable(ds.Tables("S#Dichtung_Flachdichtung")))
            End If
            If (Not (ds.Tables("S#Dichtung_Runddichtung")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Dichtung_RunddichtungDataTable(ds.Tables("S#Dichtung_Runddichtung")))
            End If
            If (Not (ds.Tables("S#Gabelstueck_Linksgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Gabelstueck_LinksgewindeDataTable(ds.Tables("S#Gabelstueck_Linksgewinde")))
            End If
            If (Not (ds.Tables("S#Gabelstueck_Rechtsgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Gabelstueck_RechtsgewindeDataTable(ds.Tables("S#Gabelstueck_Rechtsgewinde")))
            End If
            If (Not (ds.Tables("S#Hakenschluessel")) Is Nothing) Then
                MyBase.Tables.Add(New _S_HakenschluesselDataTable(ds.Tables("S#Hakenschluessel")))
            End If
            If (Not (ds.Tables("S#Kontermutter_Linksgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Kontermutter_LinksgewindeDataTable(ds.Tables("S#Kontermutter_Linksgewinde")))
            End If
            If (Not (ds.Tables("S#Kontermutter_Rechtsgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Kontermutter_RechtsgewindeDataTable(ds.Tables("S#Kontermutter_Rechtsgewinde")))
            End If
            If (Not (ds.Tables("S#Kreuzmuffe")) Is Nothing) Then
                MyBase.Tables.Add(New _S_KreuzmuffeDataTable(ds.Tables("S#Kreuzmuffe")))
            End If
            If (Not (ds.Tables("S#KreuzmuffenSet")) Is Nothing) Then
                MyBase.Tables.Add(New _S_KreuzmuffenSetDataTable(ds.Tables("S#KreuzmuffenSet")))
            End If
            If (Not (ds.Tables("S#Muffe_MitSegel")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Muffe_MitSegelDataTable(ds.Tables("S#Muffe_MitSegel")))
            End If
            If (Not (ds.Tables("S#Muffe_OhneSegel")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Muffe_OhneSegelDataTable(ds.Tables("S#Muffe_OhneSegel")))
            End If
            If (Not (ds.Tables("S#MuffenSet_MitSegel")) Is Nothing) Then
                MyBase.Tables.Add(New _S_MuffenSet_MitSegelDataTable(ds.Tables("S#MuffenSet_MitSegel")))
            End If
            If (Not (ds.Tables("S#MuffenSet_OhneSegel")) Is Nothing) Then
                MyBase.Tables.Add(New _S_MuffenSet_OhneSegelDataTable(ds.Tables("S#MuffenSet_OhneSegel")))
            End If
            If (Not (ds.Tables("S#Sicherungsring")) Is Nothing) Then
                MyBase.Tables.Add(New _S_SicherungsringDataTable(ds.Tables("S#Sicherungsring")))
            End If
            If (Not (ds.Tables("SysStab Gab-Gab (o Muff) A4 dpo")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Gab_Gab__o_Muff__A4_dpoDataTable(ds.Tables("SysStab Gab-Gab (o Muff) A4 dpo")))
            End If
            If (Not (ds.Tables("SysStab Gab-Gab (o Muff) S460")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Gab_Gab__o_Muff__S460DataTable(ds.Tables("SysStab Gab-Gab (o Muff) S460")))
            End If
            If (Not (ds.Tables("SysStab Gab-KrzMuff S460")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Gab_KrzMuff_S460DataTable(ds.Tables("SysStab Gab-KrzMuff S460")))
            End If
            If (Not (ds.Tables("SysStab Gab-Muff A4 druckpol")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Gab_Muff_A4_druckpolDataTable(ds.Tables("SysStab Gab-Muff A4 druckpol")))
            End If
            If (Not (ds.Tables("SysStab Gab-Muff A4 handpol")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Gab_Muff_A4_handpolDataTable(ds.Tables("SysStab Gab-Muff A4 handpol")))
            End If
            If (Not (ds.Tables("SysStab Gab-Muff S460")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Gab_Muff_S460DataTable(ds.Tables("SysStab Gab-Muff S460")))
            End If
            If (Not (ds.Tables("SysStab Muff-KrzMuff S460")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Muff_KrzMuff_S460DataTable(ds.Tables("SysStab Muff-KrzMuff S460")))
            End If
            If (Not (ds.Tables("SysStab Muff-Muff A4 druckpol")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Muff_Muff_A4_druckpolDataTable(ds.Tables("SysStab Muff-Muff A4 druckpol")))
            End If
            If (Not (ds.Tables("SysStab Muff-Muff A4 handpol")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Muff_Muff_A4_handpolDataTable(ds.Tables("SysStab Muff-Muff A4 handpol")))
            End If
            If (Not (ds.Tables("SysStab Muff-Muff S460")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Muff_Muff_S460DataTable(ds.Tables("SysStab Muff-Muff S460")))
            End If
            If (Not (ds.Tables("KrzMuffStab_SysL")) Is Nothing) Then
                MyBase.Tables.Add(New KrzMuffStab_SysLDataTable(ds.Tables("KrzMuffStab_SysL")))
            End If
            If (Not (ds.Tables("Gewinde_SysL")) Is Nothing) Then
                MyBase.Tables.Add(New Gewinde_SysLDataTable(ds.Tables("Gewinde_SysL")))
            End If
            If (Not (ds.Tables("GewindeLang_SysL")) Is Nothing) Then
                MyBase.Tables.Add(New GewindeLang_SysLDataTable(ds.Tables("GewindeLang_SysL")))
            End If
            If (Not (ds.Tables("S#Kontermutter_Linksgewinde_Lang")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Kontermutter_Linksgewinde_LangDataTable(ds.Tables("S#Kontermutter_Linksgewinde_Lang")))
            End If
            If (Not (ds.Tables("S#Kontermutter_Rechtsgewinde_Lang")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Kontermutter_Rechtsgewinde_LangDataTable(ds.Tables("S#Kontermutter_Rechtsgewinde_Lang")))
            End If
            If (Not (ds.Tables("S#Muffe_Vorspannmuffe")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Muffe_VorspannmuffeDataTable(ds.Tables("S#Muffe_Vorspannmuffe")))
            End If
            If (Not (ds.Tables("S#MuffenSet_Vorspannmuffe")) Is Nothing) Then
                MyBase.Tables.Add(New _S_MuffenSet_VorspannmuffeDataTable(ds.Tables("S#MuffenSet_Vorspannmuffe")))
            End If
            If (Not (ds.Tables("E#Kreuzmuffe")) Is Nothing) Then
                MyBase.Tables.Add(New _E_KreuzmuffeDataTable(ds.Tables("E#Kreuzmuffe")))
            End If
            If (Not (ds.Tables("E#KreuzmuffenSet")) Is Nothing) Then
                MyBase.Tables.Add(New _E_KreuzmuffenSetDataTable(ds.Tables("E#KreuzmuffenSet")))
            End If
            If (Not (ds.Tables("S#Spaten_Rechtsgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Spaten_RechtsgewindeDataTable(ds.Tables("S#Spaten_Rechtsgewinde")))
            End If
            If (Not (ds.Tables("S#Spaten_Linksgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_Spaten_LinksgewindeDataTable(ds.Tables("S#Spaten_Linksgewinde")))
            End If
            If (Not (ds.Tables("S#SpatenSet_Linksgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_SpatenSet_LinksgewindeDataTable(ds.Tables("S#SpatenSet_Linksgewinde")))
            End If
            If (Not (ds.Tables("S#SpatenSet_Rechtsgewinde")) Is Nothing) Then
                MyBase.Tables.Add(New _S_SpatenSet_RechtsgewindeDataTable(ds.Tables("S#SpatenSet_Rechtsgewinde")))
            End If
            If (Not (ds.Tables("D#Bolzen")) Is Nothing) Then
                MyBase.Tables.Add(New _D_BolzenDataTable(ds.Tables("D#Bolzen")))
            End If
            If (Not (ds.Tables("D#Gabelstueck_Linksgewinde EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Gabelstueck_Linksgewinde_EPDataTable(ds.Tables("D#Gabelstueck_Linksgewinde EP")))
            End If
            If (Not (ds.Tables("D#Gabelstueck_Linksgewinde HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Gabelstueck_Linksgewinde_HPDataTable(ds.Tables("D#Gabelstueck_Linksgewinde HP")))
            End If
            If (Not (ds.Tables("D#Gabelstueck_Linksgewinde SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Gabelstueck_Linksgewinde_SPDataTable(ds.Tables("D#Gabelstueck_Linksgewinde SP")))
            End If
            If (Not (ds.Tables("D#Gabelstueck_Rechtsgewinde EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Gabelstueck_Rechtsgewinde_EPDataTable(ds.Tables("D#Gabelstueck_Rechtsgewinde EP")))
            End If
            If (Not (ds.Tables("D#Gabelstueck_Rechtsgewinde HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Gabelstueck_Rechtsgewinde_HPDataTable(ds.Tables("D#Gabelstueck_Rechtsgewinde HP")))
            End If
            If (Not (ds.Tables("D#Gabelstueck_Rechtsgewinde SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Gabelstueck_Rechtsgewinde_SPDataTable(ds.Tables("D#Gabelstueck_Rechtsgewinde SP")))
            End If
            If (Not (ds.Tables("D#Kontermutter_Linksgewinde EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kontermutter_Linksgewinde_EPDataTable(ds.Tables("D#Kontermutter_Linksgewinde EP")))
            End If
            If (Not (ds.Tables("D#Kontermutter_Linksgewinde HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kontermutter_Linksgewinde_HPDataTable(ds.Tables("D#Kontermutter_Linksgewinde HP")))
            End If
            If (Not (ds.Tables("D#Kontermutter_Linksgewinde SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kontermutter_Linksgewinde_SPDataTable(ds.Tables("D#Kontermutter_Linksgewinde SP")))
            End If
            If (Not (ds.Tables("D#Kontermutter_Rechtsgewinde EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kontermutter_Rechtsgewinde_EPDataTable(ds.Tables("D#Kontermutter_Rechtsgewinde EP")))
            End If
            If (Not (ds.Tables("D#Kontermutter_Rechtsgewinde HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kontermutter_Rechtsgewinde_HPDataTable(ds.Tables("D#Kontermutter_Rechtsgewinde HP")))
            End If
            If (Not (ds.Tables("D#Kontermutter_Rechtsgewinde SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kontermutter_Rechtsgewinde_SPDataTable(ds.Tables("D#Kontermutter_Rechtsgewinde SP")))
            End If
            If (Not (ds.Tables("D#Kreuzmuffe EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kreuzmuffe_EPDataTable(ds.Tables("D#Kreuzmuffe EP")))
            End If
            If (Not (ds.Tables("D#Kreuzmuffe HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kreuzmuffe_HPDataTable(ds.Tables("D#Kreuzmuffe HP")))
            End If
            If (Not (ds.Tables("D#Kreuzmuffe SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kreuzmuffe_SPDataTable(ds.Tables("D#Kreuzmuffe SP")))
            End If
            If (Not (ds.Tables("D#Muffe_MitSegel EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Muffe_MitSegel_EPDataTable(ds.Tables("D#Muffe_MitSegel EP")))
            End If
            If (Not (ds.Tables("D#Muffe_MitSegel HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Muffe_MitSegel_HPDataTable(ds.Tables("D#Muffe_MitSegel HP")))
            End If
            If (Not (ds.Tables("D#Muffe_MitSegel SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Muffe_MitSegel_SPDataTable(ds.Tables("D#Muffe_MitSegel SP")))
            End If
            If (Not (ds.Tables("D#Muffe_OhneSegel EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Muffe_OhneSegel_EPDataTable(ds.Tables("D#Muffe_OhneSegel EP")))
            End If
            If (Not (ds.Tables("D#Muffe_OhneSegel HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Muffe_OhneSegel_HPDataTable(ds.Tables("D#Muffe_OhneSegel HP")))
            End If
            If (Not (ds.Tables("D#Muffe_OhneSegel SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Muffe_OhneSegel_SPDataTable(ds.Tables("D#Muffe_OhneSegel SP")))
            End If
            If (Not (ds.Tables("EinzStab o Muff Gab Duplex")) Is Nothing) Then
                MyBase.Tables.Add(New EinzStab_o_Muff_Gab_DuplexDataTable(ds.Tables("EinzStab o Muff Gab Duplex")))
            End If
            If (Not (ds.Tables("SysStab Gab-Gab (o Muff) Duplex")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Gab_Gab__o_Muff__DuplexDataTable(ds.Tables("SysStab Gab-Gab (o Muff) Duplex")))
            End If
            If (Not (ds.Tables("SysStab Gab-KrzMuff Duplex")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Gab_KrzMuff_DuplexDataTable(ds.Tables("SysStab Gab-KrzMuff Duplex")))
            End If
            If (Not (ds.Tables("SysStab Gab-Muff Duplex")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Gab_Muff_DuplexDataTable(ds.Tables("SysStab Gab-Muff Duplex")))
            End If
            If (Not (ds.Tables("SysStab Muff-KrzMuff Duplex")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Muff_KrzMuff_DuplexDataTable(ds.Tables("SysStab Muff-KrzMuff Duplex")))
            End If
            If (Not (ds.Tables("SysStab Muff-Muff Duplex")) Is Nothing) Then
                MyBase.Tables.Add(New _SysStab_Muff_Muff_DuplexDataTable(ds.Tables("SysStab Muff-Muff Duplex")))
            End If
            If (Not (ds.Tables("Gewinde_SysL Duplex")) Is Nothing) Then
                MyBase.Tables.Add(New Gewinde_SysL_DuplexDataTable(ds.Tables("Gewinde_SysL Duplex")))
            End If
            If (Not (ds.Tables("D#Kreisscheibe EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kreisscheibe_EPDataTable(ds.Tables("D#Kreisscheibe EP")))
            End If
            If (Not (ds.Tables("D#Kreisscheibe HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kreisscheibe_HPDataTable(ds.Tables("D#Kreisscheibe HP")))
            End If
            If (Not (ds.Tables("D#Kreisscheibe SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_Kreisscheibe_SPDataTable(ds.Tables("D#Kreisscheibe SP")))
            End If
            If (Not (ds.Tables("D#AnschlussSet_Linksgewinde EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_AnschlussSet_Linksgewinde_EPDataTable(ds.Tables("D#AnschlussSet_Linksgewinde EP")))
            End If
            If (Not (ds.Tables("D#AnschlussSet_Linksgewinde HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_AnschlussSet_Linksgewinde_HPDataTable(ds.Tables("D#AnschlussSet_Linksgewinde HP")))
            End If
            If (Not (ds.Tables("D#AnschlussSet_Linksgewinde SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_AnschlussSet_Linksgewinde_SPDataTable(ds.Tables("D#AnschlussSet_Linksgewinde SP")))
            End If
            If (Not (ds.Tables("D#AnschlussSet_Rechtsgewinde EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_AnschlussSet_Rechtsgewinde_EPDataTable(ds.Tables("D#AnschlussSet_Rechtsgewinde EP")))
            End If
            If (Not (ds.Tables("D#AnschlussSet_Rechtsgewinde HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_AnschlussSet_Rechtsgewinde_HPDataTable(ds.Tables("D#AnschlussSet_Rechtsgewinde HP")))
            End If
            If (Not (ds.Tables("D#AnschlussSet_Rechtsgewinde SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_AnschlussSet_Rechtsgewinde_SPDataTable(ds.Tables("D#AnschlussSet_Rechtsgewinde SP")))
            End If
            If (Not (ds.Tables("D#KreuzmuffenSet EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_KreuzmuffenSet_EPDataTable(ds.Tables("D#KreuzmuffenSet EP")))
            End If
            If (Not (ds.Tables("D#KreuzmuffenSet HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_KreuzmuffenSet_HPDataTable(ds.Tables("D#KreuzmuffenSet HP")))
            End If
            If (Not (ds.Tables("D#KreuzmuffenSet SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_KreuzmuffenSet_SPDataTable(ds.Tables("D#KreuzmuffenSet SP")))
            End If
            If (Not (ds.Tables("D#MuffenSet_MitSegel EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_MuffenSet_MitSegel_EPDataTable(ds.Tables("D#MuffenSet_MitSegel EP")))
            End If
            If (Not (ds.Tables("D#MuffenSet_MitSegel HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_MuffenSet_MitSegel_HPDataTable(ds.Tables("D#MuffenSet_MitSegel HP")))
            End If
            If (Not (ds.Tables("D#MuffenSet_MitSegel SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_MuffenSet_MitSegel_SPDataTable(ds.Tables("D#MuffenSet_MitSegel SP")))
            End If
            If (Not (ds.Tables("D#MuffenSet_OhneSegel EP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_MuffenSet_OhneSegel_EPDataTable(ds.Tables("D#MuffenSet_OhneSegel EP")))
            End If
            If (Not (ds.Tables("D#MuffenSet_OhneSegel HP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_MuffenSet_OhneSegel_HPDataTable(ds.Tables("D#MuffenSet_OhneSegel HP")))
            End If
            If (Not (ds.Tables("D#MuffenSet_OhneSegel SP")) Is Nothing) Then
                MyBase.Tables.Add(New _D_MuffenSet_OhneSegel_SPDataTable(ds.Tables("D#MuffenSet_OhneSegel SP")))
            End If
            If (Not (ds.Tables("KrzMuffStab_SysL_Duplex")) Is Nothing) Then
                MyBase.Tables.Add(New KrzMuffStab_SysL_DuplexDataTable(ds.Tables("KrzMuffStab_SysL_Duplex")))
            End If
            If (Not (ds.Tables("D#Isolierscheibe")) Is Nothing) Then
                MyBase.Tables.Add(New _D_IsolierscheibeDataTable(ds.Tables("D#Isolierscheibe")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub
    
End Class
