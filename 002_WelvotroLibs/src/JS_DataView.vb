Imports System.Runtime.CompilerServices

Namespace Global.Welvotro
    ''' <summary>
    ''' AsDataView of a LINQ query over a DataTable, which Mono's System.Data.DataSetExtensions
    ''' doesn't support: the rows the query selects, in a view of a table with the source's columns.
    ''' Declared in namespace Welvotro so that every part finds it before the imported one.
    ''' </summary>
    Public Module JS_DataView
        <Extension>
        Public Function AsDataView(Of T As DataRow)(source As EnumerableRowCollection(Of T)) As DataView
            Dim rows = source.ToList()
            Dim field = source.GetType().GetField("_table", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim table = If(TryCast(field?.GetValue(source), DataTable), If(rows.Count > 0, rows(0).Table, New DataTable))
            Dim copy = table.Clone()
            For Each row In rows
                copy.ImportRow(row)
            Next
            Return copy.DefaultView
        End Function
    End Module
End Namespace
