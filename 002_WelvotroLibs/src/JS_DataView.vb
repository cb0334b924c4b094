Imports System.Runtime.CompilerServices

Namespace Global.Welvotro
    ''' <summary>
    ''' AsDataView of a LINQ query over a DataTable, which Mono's System.Data.DataSetExtensions
    ''' doesn't support. A query that filters (Where, Select of the row) gets, as on .NET, a view of the
    ''' source table that shows the rows its Where clauses keep: edits land in the table and new rows
    ''' that match appear. A sorted one gets the rows it selects in a view of a table with the source's columns.
    ''' Declared in namespace Welvotro so that every part finds it before the imported one.
    ''' </summary>
    Public Module JS_DataView
        Private Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

        <Extension>
        Public Function AsDataView(Of T As DataRow)(source As EnumerableRowCollection(Of T)) As DataView
            Dim field = source.GetType().GetField("_table", Hidden)
            Dim wheres = TryCast(source.GetType().GetField("_listOfPredicates", Hidden)?.GetValue(source), List(Of Func(Of T, Boolean)))
            Dim sorts = source.GetType().GetField("_sortExpression", Hidden)?.GetValue(source)
            Dim filter = GetType(DataView).GetProperty("RowPredicate", Hidden)
            Dim sourceTable = TryCast(field?.GetValue(source), DataTable)
            If sourceTable IsNot Nothing AndAlso wheres IsNot Nothing AndAlso filter IsNot Nothing AndAlso
               CInt(If(sorts?.GetType().GetProperty("Count")?.GetValue(sorts), 0)) = 0 Then
                Dim view As New DataView(sourceTable)
                filter.SetValue(view, New Predicate(Of DataRow)(Function(r) wheres.All(Function(w) w(CType(r, T)))))
                Return view
            End If
            Dim rows = source.ToList()
            Dim table = If(sourceTable, If(rows.Count > 0, rows(0).Table, New DataTable))
            Dim copy = table.Clone()
            For Each row In rows
                copy.ImportRow(row)
            Next
            Return copy.DefaultView
        End Function
    End Module
End Namespace
