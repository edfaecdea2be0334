Option Strict Off
Option Explicit On

Partial Public Class detan410DataSet
    
    '''<summary>
    '''Common part of the catalogue tables. A table is known by its TableName, the name the lookups
    '''and the data file use. The tables without typed columns take theirs from the data file.
    '''</summary>
    Public MustInherit Class cDetanDataTable
        Inherits Global.System.Data.DataTable
        
        Protected Sub New(ByVal tableName As String)
            MyBase.New(tableName)
        End Sub
        
        Protected Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        '''<summary>
        '''The rows read their columns by name, so there are no column fields to bind again.
        '''</summary>
        Friend Sub InitVars()
        End Sub
    End Class
    
    Partial Public Class ArtNum_DruckstabDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("ArtNum_Druckstab")
            MyBase.Columns.Add("D", GetType(Single))
            MyBase.Columns.Add("t", GetType(Single))
            MyBase.Columns.Add("ArtNum_S355_std_walzblank", GetType(String))
            MyBase.Columns.Add("ArtNum_S355_std_feuerverzinkt", GetType(String))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As ArtNum_DruckstabRow
            Get
                Return CType(Me.Rows(index),ArtNum_DruckstabRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ArtNum_DruckstabRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ArtNum_DruckstabRow)
        End Function
    End Class
    
    Partial Public Class ArtNum_DruckstabRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property D() As Single
            Get
                Return CType(Me("D"),Single)
            End Get
        End Property
        
        Public ReadOnly Property t() As Single
            Get
                Return CType(Me("t"),Single)
            End Get
        End Property
        
        Public ReadOnly Property ArtNum_S355_std_walzblank() As String
            Get
                Return CType(Me("ArtNum_S355_std_walzblank"),String)
            End Get
        End Property
        
        Public ReadOnly Property ArtNum_S355_std_feuerverzinkt() As String
            Get
                Return CType(Me("ArtNum_S355_std_feuerverzinkt"),String)
            End Get
        End Property
    End Class
    
    Partial Public Class Detan_MatAusfuehrungenDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("Detan_MatAusfuehrungen")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class Detan_MaterialsDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("Detan_Materials")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_AnschlussSet_LinksgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#AnschlussSet_Linksgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_AnschlussSet_RechtsgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#AnschlussSet_Rechtsgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_BolzenDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#Bolzen")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_Gabelstueck_LinksgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#Gabelstueck_Linksgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_Gabelstueck_RechtsgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#Gabelstueck_Rechtsgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_Kontermutter_LinksgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#Kontermutter_Linksgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_Kontermutter_RechtsgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#Kontermutter_Rechtsgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_Muffe_MitSegelDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#Muffe_MitSegel")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_Muffe_OhneSegelDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#Muffe_OhneSegel")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_MuffenSet_MitSegelDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#MuffenSet_MitSegel")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_MuffenSet_OhneSegelDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#MuffenSet_OhneSegel")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_SicherungsringDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#Sicherungsring")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class EinzelabzugsmasseDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("Einzelabzugsmasse")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_A4_druckpolDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("EinzStab o Muff Gab A4 druckpol")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("MIN", GetType(Double))
            MyBase.Columns.Add("MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As EinzStab_o_Muff_Gab_A4_druckpolRow
            Get
                Return CType(Me.Rows(index),EinzStab_o_Muff_Gab_A4_druckpolRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EinzStab_o_Muff_Gab_A4_druckpolRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EinzStab_o_Muff_Gab_A4_druckpolRow)
        End Function
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_A4_druckpolRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property MIN() As Double
            Get
                Return CType(Me("MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property MAX() As Double
            Get
                Return CType(Me("MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_A4_handpolDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("EinzStab o Muff Gab A4 handpol")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("MIN", GetType(Double))
            MyBase.Columns.Add("MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As EinzStab_o_Muff_Gab_A4_handpolRow
            Get
                Return CType(Me.Rows(index),EinzStab_o_Muff_Gab_A4_handpolRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EinzStab_o_Muff_Gab_A4_handpolRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EinzStab_o_Muff_Gab_A4_handpolRow)
        End Function
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_A4_handpolRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property MIN() As Double
            Get
                Return CType(Me("MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property MAX() As Double
            Get
                Return CType(Me("MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_S460DataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("EinzStab o Muff Gab S460")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("MIN", GetType(Double))
            MyBase.Columns.Add("MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As EinzStab_o_Muff_Gab_S460Row
            Get
                Return CType(Me.Rows(index),EinzStab_o_Muff_Gab_S460Row)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EinzStab_o_Muff_Gab_S460Row(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EinzStab_o_Muff_Gab_S460Row)
        End Function
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_S460Row
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property MIN() As Double
            Get
                Return CType(Me("MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property MAX() As Double
            Get
                Return CType(Me("MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _S_AnschlussSet_LinksgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#AnschlussSet_Linksgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_AnschlussSet_RechtsgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#AnschlussSet_Rechtsgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_BolzenDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Bolzen")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Dichtung_FlachdichtungDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Dichtung_Flachdichtung")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Dichtung_RunddichtungDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Dichtung_Runddichtung")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Gabelstueck_LinksgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Gabelstueck_Linksgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Gabelstueck_RechtsgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Gabelstueck_Rechtsgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_HakenschluesselDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Hakenschluessel")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Kontermutter_LinksgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Kontermutter_Linksgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Kontermutter_RechtsgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Kontermutter_Rechtsgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_KreuzmuffeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Kreuzmuffe")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_KreuzmuffenSetDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#KreuzmuffenSet")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Muffe_MitSegelDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Muffe_MitSegel")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Muffe_OhneSegelDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Muffe_OhneSegel")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_MuffenSet_MitSegelDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#MuffenSet_MitSegel")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_MuffenSet_OhneSegelDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#MuffenSet_OhneSegel")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_SicherungsringDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Sicherungsring")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _SysStab_Gab_Gab__o_Muff__A4_dpoDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Gab-Gab (o Muff) A4 dpo")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("EinzStab_SysL_MIN", GetType(Double))
            MyBase.Columns.Add("EinzStab_SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Gab_Gab__o_Muff__A4_dpoRow
            Get
                Return CType(Me.Rows(index),_SysStab_Gab_Gab__o_Muff__A4_dpoRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Gab_Gab__o_Muff__A4_dpoRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Gab_Gab__o_Muff__A4_dpoRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Gab_Gab__o_Muff__A4_dpoRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property EinzStab_SysL_MIN() As Double
            Get
                Return CType(Me("EinzStab_SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property EinzStab_SysL_MAX() As Double
            Get
                Return CType(Me("EinzStab_SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Gab_Gab__o_Muff__S460DataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Gab-Gab (o Muff) S460")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("EinzStab_SysL_MIN", GetType(Double))
            MyBase.Columns.Add("EinzStab_SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Gab_Gab__o_Muff__S460Row
            Get
                Return CType(Me.Rows(index),_SysStab_Gab_Gab__o_Muff__S460Row)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Gab_Gab__o_Muff__S460Row(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Gab_Gab__o_Muff__S460Row)
        End Function
    End Class
    
    Partial Public Class _SysStab_Gab_Gab__o_Muff__S460Row
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property EinzStab_SysL_MIN() As Double
            Get
                Return CType(Me("EinzStab_SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property EinzStab_SysL_MAX() As Double
            Get
                Return CType(Me("EinzStab_SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Gab_KrzMuff_S460DataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Gab-KrzMuff S460")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_1_4_St_Krz_MIN", GetType(Double))
            MyBase.Columns.Add("_1_4_St_Krz_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Gab_KrzMuff_S460Row
            Get
                Return CType(Me.Rows(index),_SysStab_Gab_KrzMuff_S460Row)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Gab_KrzMuff_S460Row(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Gab_KrzMuff_S460Row)
        End Function
    End Class
    
    Partial Public Class _SysStab_Gab_KrzMuff_S460Row
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_4_St_Krz_MIN() As Double
            Get
                Return CType(Me("_1_4_St_Krz_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_4_St_Krz_MAX() As Double
            Get
                Return CType(Me("_1_4_St_Krz_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Gab_Muff_A4_druckpolDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Gab-Muff A4 druckpol")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_1_6_Stab_SysL_MIN", GetType(Double))
            MyBase.Columns.Add("_1_6_Stab_SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Gab_Muff_A4_druckpolRow
            Get
                Return CType(Me.Rows(index),_SysStab_Gab_Muff_A4_druckpolRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Gab_Muff_A4_druckpolRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Gab_Muff_A4_druckpolRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Gab_Muff_A4_druckpolRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_6_Stab_SysL_MIN() As Double
            Get
                Return CType(Me("_1_6_Stab_SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_6_Stab_SysL_MAX() As Double
            Get
                Return CType(Me("_1_6_Stab_SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Gab_Muff_A4_handpolDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Gab-Muff A4 handpol")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_1_6_Stab_SysL_MIN", GetType(Double))
            MyBase.Columns.Add("_1_6_Stab_SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Gab_Muff_A4_handpolRow
            Get
                Return CType(Me.Rows(index),_SysStab_Gab_Muff_A4_handpolRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Gab_Muff_A4_handpolRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Gab_Muff_A4_handpolRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Gab_Muff_A4_handpolRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_6_Stab_SysL_MIN() As Double
            Get
                Return CType(Me("_1_6_Stab_SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_6_Stab_SysL_MAX() As Double
            Get
                Return CType(Me("_1_6_Stab_SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Gab_Muff_S460DataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Gab-Muff S460")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_1_6_Stab_SysL___MIN", GetType(Double))
            MyBase.Columns.Add("_1_6_Stab_SysL___MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Gab_Muff_S460Row
            Get
                Return CType(Me.Rows(index),_SysStab_Gab_Muff_S460Row)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Gab_Muff_S460Row(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Gab_Muff_S460Row)
        End Function
    End Class
    
    Partial Public Class _SysStab_Gab_Muff_S460Row
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_6_Stab_SysL___MIN() As Double
            Get
                Return CType(Me("_1_6_Stab_SysL___MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_6_Stab_SysL___MAX() As Double
            Get
                Return CType(Me("_1_6_Stab_SysL___MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Muff_KrzMuff_S460DataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Muff-KrzMuff S460")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_2_3_St_Krz_MIN", GetType(Double))
            MyBase.Columns.Add("_2_3_St_Krz_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Muff_KrzMuff_S460Row
            Get
                Return CType(Me.Rows(index),_SysStab_Muff_KrzMuff_S460Row)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Muff_KrzMuff_S460Row(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Muff_KrzMuff_S460Row)
        End Function
    End Class
    
    Partial Public Class _SysStab_Muff_KrzMuff_S460Row
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_St_Krz_MIN() As Double
            Get
                Return CType(Me("_2_3_St_Krz_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_St_Krz_MAX() As Double
            Get
                Return CType(Me("_2_3_St_Krz_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Muff_Muff_A4_druckpolDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Muff-Muff A4 druckpol")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_2_3_4_5_Stab_SysL_MIN", GetType(Double))
            MyBase.Columns.Add("_2_3_4_5_Stab_SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Muff_Muff_A4_druckpolRow
            Get
                Return CType(Me.Rows(index),_SysStab_Muff_Muff_A4_druckpolRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Muff_Muff_A4_druckpolRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Muff_Muff_A4_druckpolRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Muff_Muff_A4_druckpolRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_4_5_Stab_SysL_MIN() As Double
            Get
                Return CType(Me("_2_3_4_5_Stab_SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_4_5_Stab_SysL_MAX() As Double
            Get
                Return CType(Me("_2_3_4_5_Stab_SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Muff_Muff_A4_handpolDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Muff-Muff A4 handpol")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_2_3_4_5_Stab_SysL_MIN", GetType(Double))
            MyBase.Columns.Add("_2_3_4_5_Stab_SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Muff_Muff_A4_handpolRow
            Get
                Return CType(Me.Rows(index),_SysStab_Muff_Muff_A4_handpolRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Muff_Muff_A4_handpolRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Muff_Muff_A4_handpolRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Muff_Muff_A4_handpolRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_4_5_Stab_SysL_MIN() As Double
            Get
                Return CType(Me("_2_3_4_5_Stab_SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_4_5_Stab_SysL_MAX() As Double
            Get
                Return CType(Me("_2_3_4_5_Stab_SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Muff_Muff_S460DataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Muff-Muff S460")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_2_3_4_5_Stab_SysL___MIN", GetType(Double))
            MyBase.Columns.Add("_2_3_4_5_Stab_SysL___MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Muff_Muff_S460Row
            Get
                Return CType(Me.Rows(index),_SysStab_Muff_Muff_S460Row)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Muff_Muff_S460Row(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Muff_Muff_S460Row)
        End Function
    End Class
    
    Partial Public Class _SysStab_Muff_Muff_S460Row
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_4_5_Stab_SysL___MIN() As Double
            Get
                Return CType(Me("_2_3_4_5_Stab_SysL___MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_4_5_Stab_SysL___MAX() As Double
            Get
                Return CType(Me("_2_3_4_5_Stab_SysL___MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class KrzMuffStab_SysLDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("KrzMuffStab_SysL")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("MIN_SysL", GetType(Double))
            MyBase.Columns.Add("MAX_SysL", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As KrzMuffStab_SysLRow
            Get
                Return CType(Me.Rows(index),KrzMuffStab_SysLRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New KrzMuffStab_SysLRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(KrzMuffStab_SysLRow)
        End Function
    End Class
    
    Partial Public Class KrzMuffStab_SysLRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property MIN_SysL() As Double
            Get
                Return CType(Me("MIN_SysL"),Double)
            End Get
        End Property
        
        Public ReadOnly Property MAX_SysL() As Double
            Get
                Return CType(Me("MAX_SysL"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class Gewinde_SysLDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("Gewinde_SysL")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("SysL_MIN", GetType(Double))
            MyBase.Columns.Add("SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As Gewinde_SysLRow
            Get
                Return CType(Me.Rows(index),Gewinde_SysLRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Gewinde_SysLRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Gewinde_SysLRow)
        End Function
    End Class
    
    Partial Public Class Gewinde_SysLRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property SysL_MIN() As Double
            Get
                Return CType(Me("SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property SysL_MAX() As Double
            Get
                Return CType(Me("SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class GewindeLang_SysLDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("GewindeLang_SysL")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("SysL_MIN", GetType(Double))
            MyBase.Columns.Add("SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As GewindeLang_SysLRow
            Get
                Return CType(Me.Rows(index),GewindeLang_SysLRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GewindeLang_SysLRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GewindeLang_SysLRow)
        End Function
    End Class
    
    Partial Public Class GewindeLang_SysLRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property SysL_MIN() As Double
            Get
                Return CType(Me("SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property SysL_MAX() As Double
            Get
                Return CType(Me("SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _S_Kontermutter_Linksgewinde_LangDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Kontermutter_Linksgewinde_Lang")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Kontermutter_Rechtsgewinde_LangDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Kontermutter_Rechtsgewinde_Lang")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Muffe_VorspannmuffeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Muffe_Vorspannmuffe")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_MuffenSet_VorspannmuffeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#MuffenSet_Vorspannmuffe")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_KreuzmuffeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#Kreuzmuffe")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _E_KreuzmuffenSetDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("E#KreuzmuffenSet")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Spaten_RechtsgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Spaten_Rechtsgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_Spaten_LinksgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#Spaten_Linksgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_SpatenSet_LinksgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#SpatenSet_Linksgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _S_SpatenSet_RechtsgewindeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("S#SpatenSet_Rechtsgewinde")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_BolzenDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Bolzen")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Gabelstueck_Linksgewinde_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Gabelstueck_Linksgewinde EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Gabelstueck_Linksgewinde_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Gabelstueck_Linksgewinde HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Gabelstueck_Linksgewinde_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Gabelstueck_Linksgewinde SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Gabelstueck_Rechtsgewinde_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Gabelstueck_Rechtsgewinde EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Gabelstueck_Rechtsgewinde_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Gabelstueck_Rechtsgewinde HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Gabelstueck_Rechtsgewinde_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Gabelstueck_Rechtsgewinde SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kontermutter_Linksgewinde_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kontermutter_Linksgewinde EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kontermutter_Linksgewinde_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kontermutter_Linksgewinde HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kontermutter_Linksgewinde_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kontermutter_Linksgewinde SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kontermutter_Rechtsgewinde_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kontermutter_Rechtsgewinde EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kontermutter_Rechtsgewinde_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kontermutter_Rechtsgewinde HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kontermutter_Rechtsgewinde_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kontermutter_Rechtsgewinde SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kreuzmuffe_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kreuzmuffe EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kreuzmuffe_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kreuzmuffe HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kreuzmuffe_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kreuzmuffe SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Muffe_MitSegel_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Muffe_MitSegel EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Muffe_MitSegel_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Muffe_MitSegel HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Muffe_MitSegel_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Muffe_MitSegel SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Muffe_OhneSegel_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Muffe_OhneSegel EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Muffe_OhneSegel_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Muffe_OhneSegel HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Muffe_OhneSegel_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Muffe_OhneSegel SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_DuplexDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("EinzStab o Muff Gab Duplex")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("MIN", GetType(Double))
            MyBase.Columns.Add("MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As EinzStab_o_Muff_Gab_DuplexRow
            Get
                Return CType(Me.Rows(index),EinzStab_o_Muff_Gab_DuplexRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EinzStab_o_Muff_Gab_DuplexRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EinzStab_o_Muff_Gab_DuplexRow)
        End Function
    End Class
    
    Partial Public Class EinzStab_o_Muff_Gab_DuplexRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property MIN() As Double
            Get
                Return CType(Me("MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property MAX() As Double
            Get
                Return CType(Me("MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Gab_Gab__o_Muff__DuplexDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Gab-Gab (o Muff) Duplex")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("EinzStab_SysL_MIN", GetType(Double))
            MyBase.Columns.Add("EinzStab_SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Gab_Gab__o_Muff__DuplexRow
            Get
                Return CType(Me.Rows(index),_SysStab_Gab_Gab__o_Muff__DuplexRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Gab_Gab__o_Muff__DuplexRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Gab_Gab__o_Muff__DuplexRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Gab_Gab__o_Muff__DuplexRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property EinzStab_SysL_MIN() As Double
            Get
                Return CType(Me("EinzStab_SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property EinzStab_SysL_MAX() As Double
            Get
                Return CType(Me("EinzStab_SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Gab_KrzMuff_DuplexDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Gab-KrzMuff Duplex")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_1_4_St_Krz_MIN", GetType(Double))
            MyBase.Columns.Add("_1_4_St_Krz_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Gab_KrzMuff_DuplexRow
            Get
                Return CType(Me.Rows(index),_SysStab_Gab_KrzMuff_DuplexRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Gab_KrzMuff_DuplexRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Gab_KrzMuff_DuplexRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Gab_KrzMuff_DuplexRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_4_St_Krz_MIN() As Double
            Get
                Return CType(Me("_1_4_St_Krz_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_4_St_Krz_MAX() As Double
            Get
                Return CType(Me("_1_4_St_Krz_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Gab_Muff_DuplexDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Gab-Muff Duplex")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_1_6_Stab_SysL_MIN", GetType(Double))
            MyBase.Columns.Add("_1_6_Stab_SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Gab_Muff_DuplexRow
            Get
                Return CType(Me.Rows(index),_SysStab_Gab_Muff_DuplexRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Gab_Muff_DuplexRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Gab_Muff_DuplexRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Gab_Muff_DuplexRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_6_Stab_SysL_MIN() As Double
            Get
                Return CType(Me("_1_6_Stab_SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _1_6_Stab_SysL_MAX() As Double
            Get
                Return CType(Me("_1_6_Stab_SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Muff_KrzMuff_DuplexDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Muff-KrzMuff Duplex")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_2_3_St_Krz_MIN", GetType(Double))
            MyBase.Columns.Add("_2_3_St_Krz_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Muff_KrzMuff_DuplexRow
            Get
                Return CType(Me.Rows(index),_SysStab_Muff_KrzMuff_DuplexRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Muff_KrzMuff_DuplexRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Muff_KrzMuff_DuplexRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Muff_KrzMuff_DuplexRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_St_Krz_MIN() As Double
            Get
                Return CType(Me("_2_3_St_Krz_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_St_Krz_MAX() As Double
            Get
                Return CType(Me("_2_3_St_Krz_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _SysStab_Muff_Muff_DuplexDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("SysStab Muff-Muff Duplex")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("Abzugsmass", GetType(Double))
            MyBase.Columns.Add("_2_3_4_5_Stab_SysL_MIN", GetType(Double))
            MyBase.Columns.Add("_2_3_4_5_Stab_SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As _SysStab_Muff_Muff_DuplexRow
            Get
                Return CType(Me.Rows(index),_SysStab_Muff_Muff_DuplexRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _SysStab_Muff_Muff_DuplexRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_SysStab_Muff_Muff_DuplexRow)
        End Function
    End Class
    
    Partial Public Class _SysStab_Muff_Muff_DuplexRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property Abzugsmass() As Double
            Get
                Return CType(Me("Abzugsmass"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_4_5_Stab_SysL_MIN() As Double
            Get
                Return CType(Me("_2_3_4_5_Stab_SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property _2_3_4_5_Stab_SysL_MAX() As Double
            Get
                Return CType(Me("_2_3_4_5_Stab_SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class Gewinde_SysL_DuplexDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("Gewinde_SysL Duplex")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("SysL_MIN", GetType(Double))
            MyBase.Columns.Add("SysL_MAX", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As Gewinde_SysL_DuplexRow
            Get
                Return CType(Me.Rows(index),Gewinde_SysL_DuplexRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Gewinde_SysL_DuplexRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Gewinde_SysL_DuplexRow)
        End Function
    End Class
    
    Partial Public Class Gewinde_SysL_DuplexRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property SysL_MIN() As Double
            Get
                Return CType(Me("SysL_MIN"),Double)
            End Get
        End Property
        
        Public ReadOnly Property SysL_MAX() As Double
            Get
                Return CType(Me("SysL_MAX"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _D_Kreisscheibe_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kreisscheibe EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kreisscheibe_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kreisscheibe HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_Kreisscheibe_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Kreisscheibe SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_AnschlussSet_Linksgewinde_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#AnschlussSet_Linksgewinde EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_AnschlussSet_Linksgewinde_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#AnschlussSet_Linksgewinde HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_AnschlussSet_Linksgewinde_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#AnschlussSet_Linksgewinde SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_AnschlussSet_Rechtsgewinde_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#AnschlussSet_Rechtsgewinde EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_AnschlussSet_Rechtsgewinde_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#AnschlussSet_Rechtsgewinde HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_AnschlussSet_Rechtsgewinde_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#AnschlussSet_Rechtsgewinde SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_KreuzmuffenSet_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#KreuzmuffenSet EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_KreuzmuffenSet_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#KreuzmuffenSet HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_KreuzmuffenSet_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#KreuzmuffenSet SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_MuffenSet_MitSegel_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#MuffenSet_MitSegel EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_MuffenSet_MitSegel_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#MuffenSet_MitSegel HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_MuffenSet_MitSegel_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#MuffenSet_MitSegel SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_MuffenSet_OhneSegel_EPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#MuffenSet_OhneSegel EP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_MuffenSet_OhneSegel_HPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#MuffenSet_OhneSegel HP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class _D_MuffenSet_OhneSegel_SPDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#MuffenSet_OhneSegel SP")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
    Partial Public Class KrzMuffStab_SysL_DuplexDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("KrzMuffStab_SysL_Duplex")
            MyBase.Columns.Add("DMS", GetType(String))
            MyBase.Columns.Add("MIN_SysL", GetType(Double))
            MyBase.Columns.Add("MAX_SysL", GetType(Double))
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As KrzMuffStab_SysL_DuplexRow
            Get
                Return CType(Me.Rows(index),KrzMuffStab_SysL_DuplexRow)
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New KrzMuffStab_SysL_DuplexRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(KrzMuffStab_SysL_DuplexRow)
        End Function
    End Class
    
    Partial Public Class KrzMuffStab_SysL_DuplexRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public ReadOnly Property DMS() As String
            Get
                Return CType(Me("DMS"),String)
            End Get
        End Property
        
        Public ReadOnly Property MIN_SysL() As Double
            Get
                Return CType(Me("MIN_SysL"),Double)
            End Get
        End Property
        
        Public ReadOnly Property MAX_SysL() As Double
            Get
                Return CType(Me("MAX_SysL"),Double)
            End Get
        End Property
    End Class
    
    Partial Public Class _D_IsolierscheibeDataTable
        Inherits cDetanDataTable
        
        Public Sub New()
            MyBase.New("D#Isolierscheibe")
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table)
        End Sub
    End Class
    
End Class
