Option Strict Off
Option Explicit On

Partial Public Class talvaren410DataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableArtNum_Druckstab = CType(MyBase.Tables("ArtNum_Druckstab"),ArtNum_DruckstabDataTable)
        If (initTable = true) Then
            If (Not (Me.tableArtNum_Druckstab) Is Nothing) Then
                Me.tableArtNum_Druckstab.InitVars
            End If
        End If
        Me.tableTalvaren_MatAusfuehrungen = CType(MyBase.Tables("Talvaren_MatAusfuehrungen"),Talvaren_MatAusfuehrungenDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTalvaren_MatAusfuehrungen) Is Nothing) Then
                Me.tableTalvaren_MatAusfuehrungen.InitVars
            End If
        End If
        Me.tableTalvaren_Materials = CType(MyBase.Tables("Talvaren_Materials"),Talvaren_MaterialsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTalvaren_Materials) Is Nothing) Then
                Me.tableTalvaren_Materials.InitVars
            End If
        End If
        Me._tableE_AnschlussSet_Linksgewinde = CType(MyBase.Tables("E#AnschlussSet_Linksgewinde"),_E_AnschlussSet_LinksgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_AnschlussSet_Linksgewinde) Is Nothing) Then
                Me._tableE_AnschlussSet_Linksgewinde.InitVars
            End If
        End If
        Me._tableE_AnschlussSet_Rechtsgewinde = CType(MyBase.Tables("E#AnschlussSet_Rechtsgewinde"),_E_AnschlussSet_RechtsgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_AnschlussSet_Rechtsgewinde) Is Nothing) Then
                Me._tableE_AnschlussSet_Rechtsgewinde.InitVars
            End If
        End If
        Me._tableE_Bolzen = CType(MyBase.Tables("E#Bolzen"),_E_BolzenDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_Bolzen) Is Nothing) Then
                Me._tableE_Bolzen.InitVars
            End If
        End If
        Me._tableE_Gabelstueck_Linksgewinde = CType(MyBase.Tables("E#Gabelstueck_Linksgewinde"),_E_Gabelstueck_LinksgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_Gabelstueck_Linksgewinde) Is Nothing) Then
                Me._tableE_Gabelstueck_Linksgewinde.InitVars
            End If
        End If
        Me._tableE_Gabelstueck_Rechtsgewinde = CType(MyBase.Tables("E#Gabelstueck_Rechtsgewinde"),_E_Gabelstueck_RechtsgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_Gabelstueck_Rechtsgewinde) Is Nothing) Then
                Me._tableE_Gabelstueck_Rechtsgewinde.InitVars
            End If
        End If
        Me._tableE_Kontermutter_Linksgewinde = CType(MyBase.Tables("E#Kontermutter_Linksgewinde"),_E_Kontermutter_LinksgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_Kontermutter_Linksgewinde) Is Nothing) Then
                Me._tableE_Kontermutter_Linksgewinde.InitVars
            End If
        End If
        Me._tableE_Kontermutter_Rechtsgewinde = CType(MyBase.Tables("E#Kontermutter_Rechtsgewinde"),_E_Kontermutter_RechtsgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_Kontermutter_Rechtsgewinde) Is Nothing) Then
                Me._tableE_Kontermutter_Rechtsgewinde.InitVars
            End If
        End If
        Me._tableE_Muffe_MitSegel = CType(MyBase.Tables("E#Muffe_MitSegel"),_E_Muffe_MitSegelDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_Muffe_MitSegel) Is Nothing) Then
                Me._tableE_Muffe_MitSegel.InitVars
            End If
        End If
        Me._tableE_Muffe_OhneSegel = CType(MyBase.Tables("E#Muffe_OhneSegel"),_E_Muffe_OhneSegelDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_Muffe_OhneSegel) Is Nothing) Then
                Me._tableE_Muffe_OhneSegel.InitVars
            End If
        End If
        Me._tableE_MuffenSet_MitSegel = CType(MyBase.Tables("E#MuffenSet_MitSegel"),_E_MuffenSet_MitSegelDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_MuffenSet_MitSegel) Is Nothing) Then
                Me._tableE_MuffenSet_MitSegel.InitVars
            End If
        End If
        Me._tableE_MuffenSet_OhneSegel = CType(MyBase.Tables("E#MuffenSet_OhneSegel"),_E_MuffenSet_OhneSegelDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_MuffenSet_OhneSegel) Is Nothing) Then
                Me._tableE_MuffenSet_OhneSegel.InitVars
            End If
        End If
        Me._tableE_Sicherungsring = CType(MyBase.Tables("E#Sicherungsring"),_E_SicherungsringDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_Sicherungsring) Is Nothing) Then
                Me._tableE_Sicherungsring.InitVars
            End If
        End If
        Me.tableEinzelabzugsmasse = CType(MyBase.Tables("Einzelabzugsmasse"),EinzelabzugsmasseDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEinzelabzugsmasse) Is Nothing) Then
                Me.tableEinzelabzugsmasse.InitVars
            End If
        End If
        Me.tableEinzStab_o_Muff_Gab_A4_druckpol = CType(MyBase.Tables("EinzStab o Muff Gab A4 druckpol"),EinzStab_o_Muff_Gab_A4_druckpolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEinzStab_o_Muff_Gab_A4_druckpol) Is Nothing) Then
                Me.tableEinzStab_o_Muff_Gab_A4_druckpol.InitVars
            End If
        End If
        Me.tableEinzStab_o_Muff_Gab_A4_handpol = CType(MyBase.Tables("EinzStab o Muff Gab A4 handpol"),EinzStab_o_Muff_Gab_A4_handpolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEinzStab_o_Muff_Gab_A4_handpol) Is Nothing) Then
                Me.tableEinzStab_o_Muff_Gab_A4_handpol.InitVars
            End If
        End If
        Me.tableEinzStab_o_Muff_Gab_S460 = CType(MyBase.Tables("EinzStab o Muff Gab S460"),EinzStab_o_Muff_Gab_S460DataTable)
        If (initTable = true) Then
            If (Not (Me.tableEinzStab_o_Muff_Gab_S460) Is Nothing) Then
                Me.tableEinzStab_o_Muff_Gab_S460.InitVars
            End If
        End If
        Me._tableS_AnschlussSet_Linksgewinde = CType(MyBase.Tables("S#AnschlussSet_Linksgewinde"),_S_AnschlussSet_LinksgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_AnschlussSet_Linksgewinde) Is Nothing) Then
                Me._tableS_AnschlussSet_Linksgewinde.InitVars
            End If
        End If
        Me._tableS_AnschlussSet_Rechtsgewinde = CType(MyBase.Tables("S#AnschlussSet_Rechtsgewinde"),_S_AnschlussSet_RechtsgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_AnschlussSet_Rechtsgewinde) Is Nothing) Then
                Me._tableS_AnschlussSet_Rechtsgewinde.InitVars
            End If
        End If
        Me._tableS_Bolzen = CType(MyBase.Tables("S#Bolzen"),_S_BolzenDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Bolzen) Is Nothing) Then
                Me._tableS_Bolzen.InitVars
            End If
        End If
        Me._tableS_Dichtung_Flachdichtung = CType(MyBase.Tables("S#Dichtung_Flachdichtung"),_S_Dichtung_FlachdichtungDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Dichtung_Flachdichtung) Is Nothing) Then
                Me._tableS_Dichtung_Flachdichtung.InitVars
            End If
        End If
        Me._tableS_Dichtung_Runddichtung = CType(MyBase.Tables("S#Dichtung_Runddichtung"),_S_Dichtung_RunddichtungDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Dichtung_Runddichtung) Is Nothing) Then
                Me._tableS_Dichtung_Runddichtung.InitVars
            End If
        End If
        Me._tableS_Gabelstueck_Linksgewinde = CType(MyBase.Tables("S#Gabelstueck_Linksgewinde"),_S_Gabelstueck_LinksgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Gabelstueck_Linksgewinde) Is Nothing) Then
                Me._tableS_Gabelstueck_Linksgewinde.InitVars
            End If
        End If
        Me._tableS_Gabelstueck_Rechtsgewinde = CType(MyBase.Tables("S#Gabelstueck_Rechtsgewinde"),_S_Gabelstueck_RechtsgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Gabelstueck_Rechtsgewinde) Is Nothing) Then
                Me._tableS_Gabelstueck_Rechtsgewinde.InitVars
            End If
        End If
        Me._tableS_Hakenschluessel = CType(MyBase.Tables("S#Hakenschluessel"),_S_HakenschluesselDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Hakenschluessel) Is Nothing) Then
                Me._tableS_Hakenschluessel.InitVars
            End If
        End If
        Me._tableS_Kontermutter_Linksgewinde = CType(MyBase.Tables("S#Kontermutter_Linksgewinde"),_S_Kontermutter_LinksgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Kontermutter_Linksgewinde) Is Nothing) Then
                Me._tableS_Kontermutter_Linksgewinde.InitVars
            End If
        End If
        Me._tableS_Kontermutter_Rechtsgewinde = CType(MyBase.Tables("S#Kontermutter_Rechtsgewinde"),_S_Kontermutter_RechtsgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Kontermutter_Rechtsgewinde) Is Nothing) Then
                Me._tableS_Kontermutter_Rechtsgewinde.InitVars
            End If
        End If
        Me._tableS_Kreuzmuffe = CType(MyBase.Tables("S#Kreuzmuffe"),_S_KreuzmuffeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Kreuzmuffe) Is Nothing) Then
                Me._tableS_Kreuzmuffe.InitVars
            End If
        End If
        Me._tableS_KreuzmuffenSet = CType(MyBase.Tables("S#KreuzmuffenSet"),_S_KreuzmuffenSetDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_KreuzmuffenSet) Is Nothing) Then
                Me._tableS_KreuzmuffenSet.InitVars
            End If
        End If
        Me._tableS_Muffe_MitSegel = CType(MyBase.Tables("S#Muffe_MitSegel"),_S_Muffe_MitSegelDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Muffe_MitSegel) Is Nothing) Then
                Me._tableS_Muffe_MitSegel.InitVars
            End If
        End If
        Me._tableS_Muffe_OhneSegel = CType(MyBase.Tables("S#Muffe_OhneSegel"),_S_Muffe_OhneSegelDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Muffe_OhneSegel) Is Nothing) Then
                Me._tableS_Muffe_OhneSegel.InitVars
            End If
        End If
        Me._tableS_MuffenSet_MitSegel = CType(MyBase.Tables("S#MuffenSet_MitSegel"),_S_MuffenSet_MitSegelDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_MuffenSet_MitSegel) Is Nothing) Then
                Me._tableS_MuffenSet_MitSegel.InitVars
            End If
        End If
        Me._tableS_MuffenSet_OhneSegel = CType(MyBase.Tables("S#MuffenSet_OhneSegel"),_S_MuffenSet_OhneSegelDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_MuffenSet_OhneSegel) Is Nothing) Then
                Me._tableS_MuffenSet_OhneSegel.InitVars
            End If
        End If
        Me._tableS_Sicherungsring = CType(MyBase.Tables("S#Sicherungsring"),_S_SicherungsringDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Sicherungsring) Is Nothing) Then
                Me._tableS_Sicherungsring.InitVars
            End If
        End If
        Me._tableSysStab_Gab_Gab__o_Muff__A4_dpo = CType(MyBase.Tables("SysStab Gab-Gab (o Muff) A4 dpo"),_SysStab_Gab_Gab__o_Muff__A4_dpoDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Gab_Gab__o_Muff__A4_dpo) Is Nothing) Then
                Me._tableSysStab_Gab_Gab__o_Muff__A4_dpo.InitVars
            End If
        End If
        Me._tableSysStab_Gab_Gab__o_Muff__S460 = CType(MyBase.Tables("SysStab Gab-Gab (o Muff) S460"),_SysStab_Gab_Gab__o_Muff__S460DataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Gab_Gab__o_Muff__S460) Is Nothing) Then
                Me._tableSysStab_Gab_Gab__o_Muff__S460.InitVars
            End If
        End If
        Me._tableSysStab_Gab_KrzMuff_S460 = CType(MyBase.Tables("SysStab Gab-KrzMuff S460"),_SysStab_Gab_KrzMuff_S460DataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Gab_KrzMuff_S460) Is Nothing) Then
                Me._tableSysStab_Gab_KrzMuff_S460.InitVars
            End If
        End If
        Me._tableSysStab_Gab_Muff_A4_druckpol = CType(MyBase.Tables("SysStab Gab-Muff A4 druckpol"),_SysStab_Gab_Muff_A4_druckpolDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Gab_Muff_A4_druckpol) Is Nothing) Then
                Me._tableSysStab_Gab_Muff_A4_druckpol.InitVars
            End If
        End If
        Me._tableSysStab_Gab_Muff_A4_handpol = CType(MyBase.Tables("SysStab Gab-Muff A4 handpol"),_SysStab_Gab_Muff_A4_handpolDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Gab_Muff_A4_handpol) Is Nothing) Then
                Me._tableSysStab_Gab_Muff_A4_handpol.InitVars
            End If
        End If
        Me._tableSysStab_Gab_Muff_S460 = CType(MyBase.Tables("SysStab Gab-Muff S460"),_SysStab_Gab_Muff_S460DataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Gab_Muff_S460) Is Nothing) Then
                Me._tableSysStab_Gab_Muff_S460.InitVars
            End If
        End If
        Me._tableSysStab_Muff_KrzMuff_S460 = CType(MyBase.Tables("SysStab Muff-KrzMuff S460"),_SysStab_Muff_KrzMuff_S460DataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Muff_KrzMuff_S460) Is Nothing) Then
                Me._tableSysStab_Muff_KrzMuff_S460.InitVars
            End If
        End If
        Me._tableSysStab_Muff_Muff_A4_druckpol = CType(MyBase.Tables("SysStab Muff-Muff A4 druckpol"),_SysStab_Muff_Muff_A4_druckpolDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Muff_Muff_A4_druckpol) Is Nothing) Then
                Me._tableSysStab_Muff_Muff_A4_druckpol.InitVars
            End If
        End If
        Me._tableSysStab_Muff_Muff_A4_handpol = CType(MyBase.Tables("SysStab Muff-Muff A4 handpol"),_SysStab_Muff_Muff_A4_handpolDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Muff_Muff_A4_handpol) Is Nothing) Then
                Me._tableSysStab_Muff_Muff_A4_handpol.InitVars
            End If
        End If
        Me._tableSysStab_Muff_Muff_S460 = CType(MyBase.Tables("SysStab Muff-Muff S460"),_SysStab_Muff_Muff_S460DataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Muff_Muff_S460) Is Nothing) Then
                Me._tableSysStab_Muff_Muff_S460.InitVars
            End If
        End If
        Me.tableKrzMuffStab_SysL = CType(MyBase.Tables("KrzMuffStab_SysL"),KrzMuffStab_SysLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableKrzMuffStab_SysL) Is Nothing) Then
                Me.tableKrzMuffStab_SysL.InitVars
            End If
        End If
        Me.tableGewinde_SysL = CType(MyBase.Tables("Gewinde_SysL"),Gewinde_SysLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGewinde_SysL) Is Nothing) Then
                Me.tableGewinde_SysL.InitVars
            End If
        End If
        Me.tableGewindeLang_SysL = CType(MyBase.Tables("GewindeLang_SysL"),GewindeLang_SysLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGewindeLang_SysL) Is Nothing) Then
                Me.tableGewindeLang_SysL.InitVars
            End If
        End If
        Me._tableS_Kontermutter_Linksgewinde_Lang = CType(MyBase.Tables("S#Kontermutter_Linksgewinde_Lang"),_S_Kontermutter_Linksgewinde_LangDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Kontermutter_Linksgewinde_Lang) Is Nothing) Then
                Me._tableS_Kontermutter_Linksgewinde_Lang.InitVars
            End If
        End If
        Me._tableS_Kontermutter_Rechtsgewinde_Lang = CType(MyBase.Tables("S#Kontermutter_Rechtsgewinde_Lang"),_S_Kontermutter_Rechtsgewinde_LangDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Kontermutter_Rechtsgewinde_Lang) Is Nothing) Then
                Me._tableS_Kontermutter_Rechtsgewinde_Lang.InitVars
            End If
        End If
        Me._tableS_Muffe_Vorspannmuffe = CType(MyBase.Tables("S#Muffe_Vorspannmuffe"),_S_Muffe_VorspannmuffeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Muffe_Vorspannmuffe) Is Nothing) Then
                Me._tableS_Muffe_Vorspannmuffe.InitVars
            End If
        End If
        Me._tableS_MuffenSet_Vorspannmuffe = CType(MyBase.Tables("S#MuffenSet_Vorspannmuffe"),_S_MuffenSet_VorspannmuffeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_MuffenSet_Vorspannmuffe) Is Nothing) Then
                Me._tableS_MuffenSet_Vorspannmuffe.InitVars
            End If
        End If
        Me._tableE_Kreuzmuffe = CType(MyBase.Tables("E#Kreuzmuffe"),_E_KreuzmuffeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_Kreuzmuffe) Is Nothing) Then
                Me._tableE_Kreuzmuffe.InitVars
            End If
        End If
        Me._tableE_KreuzmuffenSet = CType(MyBase.Tables("E#KreuzmuffenSet"),_E_KreuzmuffenSetDataTable)
        If (initTable = true) Then
            If (Not (Me._tableE_KreuzmuffenSet) Is Nothing) Then
                Me._tableE_KreuzmuffenSet.InitVars
            End If
        End If
        Me._tableS_Spaten_Rechtsgewinde = CType(MyBase.Tables("S#Spaten_Rechtsgewinde"),_S_Spaten_RechtsgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Spaten_Rechtsgewinde) Is Nothing) Then
                Me._tableS_Spaten_Rechtsgewinde.InitVars
            End If
        End If
        Me._tableS_Spaten_Linksgewinde = CType(MyBase.Tables("S#Spaten_Linksgewinde"),_S_Spaten_LinksgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_Spaten_Linksgewinde) Is Nothing) Then
                Me._tableS_Spaten_Linksgewinde.InitVars
            End If
        End If
        Me._tableS_SpatenSet_Linksgewinde = CType(MyBase.Tables("S#SpatenSet_Linksgewinde"),_S_SpatenSet_LinksgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_SpatenSet_Linksgewinde) Is Nothing) Then
                Me._tableS_SpatenSet_Linksgewinde.InitVars
            End If
        End If
        Me._tableS_SpatenSet_Rechtsgewinde = CType(MyBase.Tables("S#SpatenSet_Rechtsgewinde"),_S_SpatenSet_RechtsgewindeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableS_SpatenSet_Rechtsgewinde) Is Nothing) Then
                Me._tableS_SpatenSet_Rechtsgewinde.InitVars
            End If
        End If
        Me._tableD_Bolzen = CType(MyBase.Tables("D#Bolzen"),_D_BolzenDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Bolzen) Is Nothing) Then
                Me._tableD_Bolzen.InitVars
            End If
        End If
        Me._tableD_Gabelstueck_Linksgewinde_EP = CType(MyBase.Tables("D#Gabelstueck_Linksgewinde EP"),_D_Gabelstueck_Linksgewinde_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Gabelstueck_Linksgewinde_EP) Is Nothing) Then
                Me._tableD_Gabelstueck_Linksgewinde_EP.InitVars
            End If
        End If
        Me._tableD_Gabelstueck_Linksgewinde_HP = CType(MyBase.Tables("D#Gabelstueck_Linksgewinde HP"),_D_Gabelstueck_Linksgewinde_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Gabelstueck_Linksgewinde_HP) Is Nothing) Then
                Me._tableD_Gabelstueck_Linksgewinde_HP.InitVars
            End If
        End If
        Me._tableD_Gabelstueck_Linksgewinde_SP = CType(MyBase.Tables("D#Gabelstueck_Linksgewinde SP"),_D_Gabelstueck_Linksgewinde_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Gabelstueck_Linksgewinde_SP) Is Nothing) Then
                Me._tableD_Gabelstueck_Linksgewinde_SP.InitVars
            End If
        End If
        Me._tableD_Gabelstueck_Rechtsgewinde_EP = CType(MyBase.Tables("D#Gabelstueck_Rechtsgewinde EP"),_D_Gabelstueck_Rechtsgewinde_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Gabelstueck_Rechtsgewinde_EP) Is Nothing) Then
                Me._tableD_Gabelstueck_Rechtsgewinde_EP.InitVars
            End If
        End If
        Me._tableD_Gabelstueck_Rechtsgewinde_HP = CType(MyBase.Tables("D#Gabelstueck_Rechtsgewinde HP"),_D_Gabelstueck_Rechtsgewinde_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Gabelstueck_Rechtsgewinde_HP) Is Nothing) Then
                Me._tableD_Gabelstueck_Rechtsgewinde_HP.InitVars
            End If
        End If
        Me._tableD_Gabelstueck_Rechtsgewinde_SP = CType(MyBase.Tables("D#Gabelstueck_Rechtsgewinde SP"),_D_Gabelstueck_Rechtsgewinde_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Gabelstueck_Rechtsgewinde_SP) Is Nothing) Then
                Me._tableD_Gabelstueck_Rechtsgewinde_SP.InitVars
            End If
        End If
        Me._tableD_Kontermutter_Linksgewinde_EP = CType(MyBase.Tables("D#Kontermutter_Linksgewinde EP"),_D_Kontermutter_Linksgewinde_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kontermutter_Linksgewinde_EP) Is Nothing) Then
                Me._tableD_Kontermutter_Linksgewinde_EP.InitVars
            End If
        End If
        Me._tableD_Kontermutter_Linksgewinde_HP = CType(MyBase.Tables("D#Kontermutter_Linksgewinde HP"),_D_Kontermutter_Linksgewinde_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kontermutter_Linksgewinde_HP) Is Nothing) Then
                Me._tableD_Kontermutter_Linksgewinde_HP.InitVars
            End If
        End If
        Me._tableD_Kontermutter_Linksgewinde_SP = CType(MyBase.Tables("D#Kontermutter_Linksgewinde SP"),_D_Kontermutter_Linksgewinde_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kontermutter_Linksgewinde_SP) Is Nothing) Then
                Me._tableD_Kontermutter_Linksgewinde_SP.InitVars
            End If
        End If
        Me._tableD_Kontermutter_Rechtsgewinde_EP = CType(MyBase.Tables("D#Kontermutter_Rechtsgewinde EP"),_D_Kontermutter_Rechtsgewinde_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kontermutter_Rechtsgewinde_EP) Is Nothing) Then
                Me._tableD_Kontermutter_Rechtsgewinde_EP.InitVars
            End If
        End If
        Me._tableD_Kontermutter_Rechtsgewinde_HP = CType(MyBase.Tables("D#Kontermutter_Rechtsgewinde HP"),_D_Kontermutter_Rechtsgewinde_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kontermutter_Rechtsgewinde_HP) Is Nothing) Then
                Me._tableD_Kontermutter_Rechtsgewinde_HP.InitVars
            End If
        End If
        Me._tableD_Kontermutter_Rechtsgewinde_SP = CType(MyBase.Tables("D#Kontermutter_Rechtsgewinde SP"),_D_Kontermutter_Rechtsgewinde_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kontermutter_Rechtsgewinde_SP) Is Nothing) Then
                Me._tableD_Kontermutter_Rechtsgewinde_SP.InitVars
            End If
        End If
        Me._tableD_Kreuzmuffe_EP = CType(MyBase.Tables("D#Kreuzmuffe EP"),_D_Kreuzmuffe_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kreuzmuffe_EP) Is Nothing) Then
                Me._tableD_Kreuzmuffe_EP.InitVars
            End If
        End If
        Me._tableD_Kreuzmuffe_HP = CType(MyBase.Tables("D#Kreuzmuffe HP"),_D_Kreuzmuffe_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kreuzmuffe_HP) Is Nothing) Then
                Me._tableD_Kreuzmuffe_HP.InitVars
            End If
        End If
        Me._tableD_Kreuzmuffe_SP = CType(MyBase.Tables("D#Kreuzmuffe SP"),_D_Kreuzmuffe_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kreuzmuffe_SP) Is Nothing) Then
                Me._tableD_Kreuzmuffe_SP.InitVars
            End If
        End If
        Me._tableD_Muffe_MitSegel_EP = CType(MyBase.Tables("D#Muffe_MitSegel EP"),_D_Muffe_MitSegel_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Muffe_MitSegel_EP) Is Nothing) Then
                Me._tableD_Muffe_MitSegel_EP.InitVars
            End If
        End If
        Me._tableD_Muffe_MitSegel_HP = CType(MyBase.Tables("D#Muffe_MitSegel HP"),_D_Muffe_MitSegel_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Muffe_MitSegel_HP) Is Nothing) Then
                Me._tableD_Muffe_MitSegel_HP.InitVars
            End If
        End If
        Me._tableD_Muffe_MitSegel_SP = CType(MyBase.Tables("D#Muffe_MitSegel SP"),_D_Muffe_MitSegel_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Muffe_MitSegel_SP) Is Nothing) Then
                Me._tableD_Muffe_MitSegel_SP.InitVars
            End If
        End If
        Me._tableD_Muffe_OhneSegel_EP = CType(MyBase.Tables("D#Muffe_OhneSegel EP"),_D_Muffe_OhneSegel_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Muffe_OhneSegel_EP) Is Nothing) Then
                Me._tableD_Muffe_OhneSegel_EP.InitVars
            End If
        End If
        Me._tableD_Muffe_OhneSegel_HP = CType(MyBase.Tables("D#Muffe_OhneSegel HP"),_D_Muffe_OhneSegel_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Muffe_OhneSegel_HP) Is Nothing) Then
                Me._tableD_Muffe_OhneSegel_HP.InitVars
            End If
        End If
        Me._tableD_Muffe_OhneSegel_SP = CType(MyBase.Tables("D#Muffe_OhneSegel SP"),_D_Muffe_OhneSegel_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Muffe_OhneSegel_SP) Is Nothing) Then
                Me._tableD_Muffe_OhneSegel_SP.InitVars
            End If
        End If
        Me.tableEinzStab_o_Muff_Gab_Duplex = CType(MyBase.Tables("EinzStab o Muff Gab Duplex"),EinzStab_o_Muff_Gab_DuplexDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEinzStab_o_Muff_Gab_Duplex) Is Nothing) Then
                Me.tableEinzStab_o_Muff_Gab_Duplex.InitVars
            End If
        End If
        Me._tableSysStab_Gab_Gab__o_Muff__Duplex = CType(MyBase.Tables("SysStab Gab-Gab (o Muff) Duplex"),_SysStab_Gab_Gab__o_Muff__DuplexDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Gab_Gab__o_Muff__Duplex) Is Nothing) Then
                Me._tableSysStab_Gab_Gab__o_Muff__Duplex.InitVars
            End If
        End If
        Me._tableSysStab_Gab_KrzMuff_Duplex = CType(MyBase.Tables("SysStab Gab-KrzMuff Duplex"),_SysStab_Gab_KrzMuff_DuplexDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Gab_KrzMuff_Duplex) Is Nothing) Then
                Me._tableSysStab_Gab_KrzMuff_Duplex.InitVars
            End If
        End If
        Me._tableSysStab_Gab_Muff_Duplex = CType(MyBase.Tables("SysStab Gab-Muff Duplex"),_SysStab_Gab_Muff_DuplexDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Gab_Muff_Duplex) Is Nothing) Then
                Me._tableSysStab_Gab_Muff_Duplex.InitVars
            End If
        End If
        Me._tableSysStab_Muff_KrzMuff_Duplex = CType(MyBase.Tables("SysStab Muff-KrzMuff Duplex"),_SysStab_Muff_KrzMuff_DuplexDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Muff_KrzMuff_Duplex) Is Nothing) Then
                Me._tableSysStab_Muff_KrzMuff_Duplex.InitVars
            End If
        End If
        Me._tableSysStab_Muff_Muff_Duplex = CType(MyBase.Tables("SysStab Muff-Muff Duplex"),_SysStab_Muff_Muff_DuplexDataTable)
        If (initTable = true) Then
            If (Not (Me._tableSysStab_Muff_Muff_Duplex) Is Nothing) Then
                Me._tableSysStab_Muff_Muff_Duplex.InitVars
            End If
        End If
        Me.tableGewinde_SysL_Duplex = CType(MyBase.Tables("Gewinde_SysL Duplex"),Gewinde_SysL_DuplexDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGewinde_SysL_Duplex) Is Nothing) Then
                Me.tableGewinde_SysL_Duplex.InitVars
            End If
        End If
        Me._tableD_Kreisscheibe_EP = CType(MyBase.Tables("D#Kreisscheibe EP"),_D_Kreisscheibe_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kreisscheibe_EP) Is Nothing) Then
                Me._tableD_Kreisscheibe_EP.InitVars
            End If
        End If
        Me._tableD_Kreisscheibe_HP = CType(MyBase.Tables("D#Kreisscheibe HP"),_D_Kreisscheibe_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kreisscheibe_HP) Is Nothing) Then
                Me._tableD_Kreisscheibe_HP.InitVars
            End If
        End If
        Me._tableD_Kreisscheibe_SP = CType(MyBase.Tables("D#Kreisscheibe SP"),_D_Kreisscheibe_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Kreisscheibe_SP) Is Nothing) Then
                Me._tableD_Kreisscheibe_SP.InitVars
            End If
        End If
        Me._tableD_AnschlussSet_Linksgewinde_EP = CType(MyBase.Tables("D#AnschlussSet_Linksgewinde EP"),_D_AnschlussSet_Linksgewinde_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_AnschlussSet_Linksgewinde_EP) Is Nothing) Then
                Me._tableD_AnschlussSet_Linksgewinde_EP.InitVars
            End If
        End If
        Me._tableD_AnschlussSet_Linksgewinde_HP = CType(MyBase.Tables("D#AnschlussSet_Linksgewinde HP"),_D_AnschlussSet_Linksgewinde_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_AnschlussSet_Linksgewinde_HP) Is Nothing) Then
                Me._tableD_AnschlussSet_Linksgewinde_HP.InitVars
            End If
        End If
        Me._tableD_AnschlussSet_Linksgewinde_SP = CType(MyBase.Tables("D#AnschlussSet_Linksgewinde SP"),_D_AnschlussSet_Linksgewinde_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_AnschlussSet_Linksgewinde_SP) Is Nothing) Then
                Me._tableD_AnschlussSet_Linksgewinde_SP.InitVars
            End If
        End If
        Me._tableD_AnschlussSet_Rechtsgewinde_EP = CType(MyBase.Tables("D#AnschlussSet_Rechtsgewinde EP"),_D_AnschlussSet_Rechtsgewinde_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_AnschlussSet_Rechtsgewinde_EP) Is Nothing) Then
                Me._tableD_AnschlussSet_Rechtsgewinde_EP.InitVars
            End If
        End If
        Me._tableD_AnschlussSet_Rechtsgewinde_HP = CType(MyBase.Tables("D#AnschlussSet_Rechtsgewinde HP"),_D_AnschlussSet_Rechtsgewinde_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_AnschlussSet_Rechtsgewinde_HP) Is Nothing) Then
                Me._tableD_AnschlussSet_Rechtsgewinde_HP.InitVars
            End If
        End If
        Me._tableD_AnschlussSet_Rechtsgewinde_SP = CType(MyBase.Tables("D#AnschlussSet_Rechtsgewinde SP"),_D_AnschlussSet_Rechtsgewinde_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_AnschlussSet_Rechtsgewinde_SP) Is Nothing) Then
                Me._tableD_AnschlussSet_Rechtsgewinde_SP.InitVars
            End If
        End If
        Me._tableD_KreuzmuffenSet_EP = CType(MyBase.Tables("D#KreuzmuffenSet EP"),_D_KreuzmuffenSet_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_KreuzmuffenSet_EP) Is Nothing) Then
                Me._tableD_KreuzmuffenSet_EP.InitVars
            End If
        End If
        Me._tableD_KreuzmuffenSet_HP = CType(MyBase.Tables("D#KreuzmuffenSet HP"),_D_KreuzmuffenSet_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_KreuzmuffenSet_HP) Is Nothing) Then
                Me._tableD_KreuzmuffenSet_HP.InitVars
            End If
        End If
        Me._tableD_KreuzmuffenSet_SP = CType(MyBase.Tables("D#KreuzmuffenSet SP"),_D_KreuzmuffenSet_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_KreuzmuffenSet_SP) Is Nothing) Then
                Me._tableD_KreuzmuffenSet_SP.InitVars
            End If
        End If
        Me._tableD_MuffenSet_MitSegel_EP = CType(MyBase.Tables("D#MuffenSet_MitSegel EP"),_D_MuffenSet_MitSegel_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_MuffenSet_MitSegel_EP) Is Nothing) Then
                Me._tableD_MuffenSet_MitSegel_EP.InitVars
            End If
        End If
        Me._tableD_MuffenSet_MitSegel_HP = CType(MyBase.Tables("D#MuffenSet_MitSegel HP"),_D_MuffenSet_MitSegel_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_MuffenSet_MitSegel_HP) Is Nothing) Then
                Me._tableD_MuffenSet_MitSegel_HP.InitVars
            End If
        End If
        Me._tableD_MuffenSet_MitSegel_SP = CType(MyBase.Tables("D#MuffenSet_MitSegel SP"),_D_MuffenSet_MitSegel_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_MuffenSet_MitSegel_SP) Is Nothing) Then
                Me._tableD_MuffenSet_MitSegel_SP.InitVars
            End If
        End If
        Me._tableD_MuffenSet_OhneSegel_EP = CType(MyBase.Tables("D#MuffenSet_OhneSegel EP"),_D_MuffenSet_OhneSegel_EPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_MuffenSet_OhneSegel_EP) Is Nothing) Then
                Me._tableD_MuffenSet_OhneSegel_EP.InitVars
            End If
        End If
        Me._tableD_MuffenSet_OhneSegel_HP = CType(MyBase.Tables("D#MuffenSet_OhneSegel HP"),_D_MuffenSet_OhneSegel_HPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_MuffenSet_OhneSegel_HP) Is Nothing) Then
                Me._tableD_MuffenSet_OhneSegel_HP.InitVars
            End If
        End If
        Me._tableD_MuffenSet_OhneSegel_SP = CType(MyBase.Tables("D#MuffenSet_OhneSegel SP"),_D_MuffenSet_OhneSegel_SPDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_MuffenSet_OhneSegel_SP) Is Nothing) Then
                Me._tableD_MuffenSet_OhneSegel_SP.InitVars
            End If
        End If
        Me.tableKrzMuffStab_SysL_Duplex = CType(MyBase.Tables("KrzMuffStab_SysL_Duplex"),KrzMuffStab_SysL_DuplexDataTable)
        If (initTable = true) Then
            If (Not (Me.tableKrzMuffStab_SysL_Duplex) Is Nothing) Then
                Me.tableKrzMuffStab_SysL_Duplex.InitVars
            End If
        End If
        Me._tableD_Isolierscheibe = CType(MyBase.Tables("D#Isolierscheibe"),_D_IsolierscheibeDataTable)
        If (initTable = true) Then
            If (Not (Me._tableD_Isolierscheibe) Is Nothing) Then
                Me._tableD_Isolierscheibe.InitVars
            End If
        End If
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials1 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials1")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials2 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials2")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials3 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials3")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials4 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials4")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials5 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials5")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials6 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials6")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials7 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials7")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials8 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials8")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials9 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials9")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials10 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials10")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials11 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials11")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials12 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials12")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials13 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials13")
        Me._relationE_AnschlussSet_LinksgewindeTalvaren_Materials14 = Me.Relations("E#AnschlussSet_LinksgewindeTalvaren_Materials14")
    End Sub
    
End Class
