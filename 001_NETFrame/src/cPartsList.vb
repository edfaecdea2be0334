' Keeps the values of a cDataList as rows of a single DataTable named InputValues inside a DataSet
' that callers read through Ds. The constructor builds that table's fifteen typed columns once.
' Init then empties every table and copies one row per DataList entry, field by field, so the
' table holds exactly the list passed to the latest Init call. Dispose releases the DataSet.
Option Explicit On

Public Class cPartsList
    Implements IDisposable
    Private _Ds As New DataSet
    Public ReadOnly Property Ds() As DataSet
        Get
            Return _Ds
        End Get
    End Property

    Public Enum eSelectTyp
        ALL = 0
    End Enum

    ''' <summary>
    ''' Defaults to ALL, the only member of eSelectTyp.
    ''' </summary>
    Private _SelectTyp As eSelectTyp = eSelectTyp.ALL
    Public Property SelectTyp() As eSelectTyp
        Get
            Return _SelectTyp
        End Get
        Set(ByVal Value As eSelectTyp)
            _SelectTyp = Value
        End Set
    End Property

    Public Sub New()
        ' Init looks the table up by the name InputValues, so it must exist before Init runs; it
        ' is created and added here.
        _Ds.Tables.Clear()

        ' Typed columns make each cell assigned in Init stored as String, Int32 or Double; a value
        ' that cannot convert to its column type makes the assignment throw.
        Dim strTyp As Type = System.Type.GetType("System.String")
        Dim intTyp As Type = System.Type.GetType("System.Int32")
        Dim doubleTyp As Type = System.Type.GetType("System.Double")

        Dim dt As New DataTable("InputValues")

        dt.Columns.Add("PositionName", strTyp)
        dt.Columns.Add("Nz", doubleTyp)
        dt.Columns.Add("Nd", doubleTyp)
        dt.Columns.Add("Sl", doubleTyp)
        dt.Columns.Add("gamma_f", doubleTyp)
        dt.Columns.Add("gamma_m", doubleTyp)
        dt.Columns.Add("fyk", doubleTyp)
        dt.Columns.Add("fuk", doubleTyp)
        dt.Columns.Add("EMod", doubleTyp)
        dt.Columns.Add("Gabel", intTyp)
        dt.Columns.Add("Stab", intTyp)
        dt.Columns.Add("Rohr", intTyp)
        dt.Columns.Add("Mat", intTyp)
        dt.Columns.Add("D_extra", doubleTyp)
        dt.Columns.Add("t_extra", doubleTyp)

        _Ds.Tables.Add(dt)
    End Sub

    Public Sub Init(ByVal DataList As cDataList)
        Dim row As DataRow
        Dim i As Integer

        'Clear Tables
        For i = 0 To _Ds.Tables.Count - 1
            ' Clear removes rows but keeps the columns, so repeated Init calls replace the data
            ' instead of appending; an empty DataList leaves the table with no rows.
            _Ds.Tables(i).Clear()
        Next

        For i = 0 To DataList.Count - 1
            row = _Ds.Tables("InputValues").NewRow
            row("PositionName") = DataList(i).Position
            row("Nz") = DataList(i).Nz
            row("Nd") = DataList(i).Nd
            row("Sl") = DataList(i).Sl
            row("gamma_f") = DataList(i).gamma_f
            row("gamma_m") = DataList(i).gamma_m
            row("fyk") = DataList(i).fyk
            row("fuk") = DataList(i).fuk
            row("EMod") = DataList(i).EMod
            row("Gabel") = DataList(i).Gabel
            row("Stab") = DataList(i).Stab
            row("Rohr") = DataList(i).Rohr
            row("Mat") = DataList(i).Mat
            row("D_extra") = DataList(i).D_extra
            row("t_extra") = DataList(i).t_extra
            _Ds.Tables("InputValues").Rows.Add(row)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Ds.Dispose()
    End Sub
End Class
