Option Strict Off
Option Explicit On

Namespace detan410DataSetTableAdapters
    
    '''<summary>
    '''Common part of the table adapters. The catalogue is the data file that the connection
    '''setting names, with the extension .xml: the dataset's own XML form (DataSet.WriteXml).
    '''Fill reads the table of the same TableName from it. The file is read again when it changes.
    '''</summary>
    Public MustInherit Class cDetanTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private Shared _Catalogue As detan410DataSet
        Private Shared _CatalogueTime As Date
        
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Dim connection As New Global.System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = Global.rennerix.My.MySettings.Default.detan410ConnectionString}
            Dim dataDirectory As String = If(CType(Global.System.AppDomain.CurrentDomain.GetData("DataDirectory"), String), Global.System.AppDomain.CurrentDomain.BaseDirectory)
            Dim fileName As String = Global.System.IO.Path.ChangeExtension(CStr(connection("Data Source")).Replace("|DataDirectory|", dataDirectory), ".xml")
            If (_Catalogue Is Nothing) OrElse (_CatalogueTime <> Global.System.IO.File.GetLastWriteTimeUtc(fileName)) Then
                _Catalogue = New detan410DataSet()
                _Catalogue.ReadXml(fileName, Global.System.Data.XmlReadMode.InferSchema)
                _CatalogueTime = Global.System.IO.File.GetLastWriteTimeUtc(fileName)
            End If
            dataTable.Clear
            dataTable.Merge(_Catalogue.Tables(dataTable.TableName))
            Return dataTable.Rows.Count
        End Function
    End Class
    
    Partial Public Class ArtNum_DruckstabTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class Detan_MatAusfuehrungenTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class Detan_MaterialsTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_AnschlussSet_LinksgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_AnschlussSet_RechtsgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_BolzenTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_Gabelstueck_LinksgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_Gabelstueck_RechtsgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_Kontermutter_LinksgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_Kontermutter_RechtsgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_Muffe_MitSegelTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_Muffe_OhneSegelTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_MuffenSet_MitSegelTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_MuffenSet_OhneSegelTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_SicherungsringTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class EinzelabzugsmasseTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_A4_druckpolTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_A4_handpolTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_S460TableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_AnschlussSet_LinksgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_AnschlussSet_RechtsgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_BolzenTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Dichtung_FlachdichtungTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Dichtung_RunddichtungTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Gabelstueck_LinksgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Gabelstueck_RechtsgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_HakenschluesselTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Kontermutter_LinksgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Kontermutter_RechtsgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_KreuzmuffeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_KreuzmuffenSetTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Muffe_MitSegelTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Muffe_OhneSegelTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_MuffenSet_MitSegelTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_MuffenSet_OhneSegelTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_SicherungsringTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Gab_Gab__o_Muff__A4_dpoTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Gab_Gab__o_Muff__S460TableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Gab_KrzMuff_S460TableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Gab_Muff_A4_druckpolTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Gab_Muff_A4_handpolTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Gab_Muff_S460TableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Muff_KrzMuff_S460TableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Muff_Muff_A4_druckpolTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Muff_Muff_A4_handpolTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Muff_Muff_S460TableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class KrzMuffStab_SysLTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class Gewinde_SysLTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class GewindeLang_SysLTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Kontermutter_Linksgewinde_LangTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Kontermutter_Rechtsgewinde_LangTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Muffe_VorspannmuffeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_MuffenSet_VorspannmuffeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_KreuzmuffeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class E_KreuzmuffenSetTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Spaten_RechtsgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_Spaten_LinksgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_SpatenSet_LinksgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class S_SpatenSet_RechtsgewindeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_BolzenTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Gabelstueck_Linksgewinde_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Gabelstueck_Linksgewinde_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Gabelstueck_Linksgewinde_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Gabelstueck_Rechtsgewinde_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Gabelstueck_Rechtsgewinde_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Gabelstueck_Rechtsgewinde_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kontermutter_Linksgewinde_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kontermutter_Linksgewinde_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kontermutter_Linksgewinde_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kontermutter_Rechtsgewinde_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kontermutter_Rechtsgewinde_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kontermutter_Rechtsgewinde_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kreuzmuffe_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kreuzmuffe_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kreuzmuffe_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Muffe_MitSegel_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Muffe_MitSegel_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Muffe_MitSegel_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Muffe_OhneSegel_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Muffe_OhneSegel_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Muffe_OhneSegel_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_DuplexTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Gab_Gab__o_Muff__DuplexTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Gab_KrzMuff_DuplexTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Gab_Muff_DuplexTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Muff_KrzMuff_DuplexTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class SysStab_Muff_Muff_DuplexTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class Gewinde_SysL_DuplexTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kreisscheibe_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kreisscheibe_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_Kreisscheibe_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_AnschlussSet_Linksgewinde_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_AnschlussSet_Linksgewinde_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_AnschlussSet_Linksgewinde_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_AnschlussSet_Rechtsgewinde_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_AnschlussSet_Rechtsgewinde_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_AnschlussSet_Rechtsgewinde_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_KreuzmuffenSet_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_KreuzmuffenSet_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_KreuzmuffenSet_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_MuffenSet_MitSegel_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_MuffenSet_MitSegel_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_MuffenSet_MitSegel_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_MuffenSet_OhneSegel_EPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_MuffenSet_OhneSegel_HPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_MuffenSet_OhneSegel_SPTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class KrzMuffStab_SysL_DuplexTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
    Partial Public Class D_IsolierscheibeTableAdapter
        Inherits cDetanTableAdapter
    End Class
    
End Namespace
