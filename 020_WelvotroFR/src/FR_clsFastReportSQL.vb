' Keeps the list of data-source rows (each a DataID, an SQL query text and a pivot flag) for one
' report, keyed by MRowID. ListLoad fills ListData through a stored procedure on the shared
' JS_Common.JS_Svr and binds it to ListBind, which tracks the current row. ListAdd and
' ListPosition work only on that in-memory table, while ListGet, ListSave and ListDel act on one
' database row chosen by iRowID. ListLoad has to run before ListAdd, because the new row takes its
' columns from the loaded table.
Option Compare Text
Imports System.Windows.Forms
Imports SV
Imports Welvotro.Libs
Public Class FR_clsFastReportSQL
    Public Property MRowID As String
    Public Property iRowID As Integer
    Public Property DataID As String
    Public Property SQLQuery As String
    Public Property IsPivot As Boolean
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' Replaces ListData with the returned table rather than refilling it, then points ListBind at
    ''' the new table. Parameters are cleared before MRowID is added, so only this call's parameter
    ''' is sent.
    ''' </summary>
    Public Sub ListLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSQL_List"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With

    End Sub

    ''' <summary>
    ''' Copies the first returned row into the properties. A Nothing result or zero rows leaves the
    ''' properties unchanged.
    ''' </summary>
    Public Sub ListGet()
        Dim data As New DataTable
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSQL_Get"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRowID)
            data = .ReturnDataTable
        End With
        If data Is Nothing Then Exit Sub
        If data.Rows.Count > 0 Then
            MRowID = data.Rows(0)("MRowID")
            DataID = data.Rows(0)("DataID")
            SQLQuery = data.Rows(0)("SQLQuery")
            IsPivot = data.Rows(0)("IsPivot")
        End If
    End Sub

    ''' <summary>
    ''' Appends an unsaved row (iRowID 0) and makes it current through MoveLast. When a row is
    ''' current, DataID takes the first free number from the row count plus one. The query is copied
    ''' from the current row with the count raised inside bracketed numbers. For example, with 2
    ''' rows n starts at 3, or 4 if DT3 is taken, and every "2]" in the copied query becomes "3]".
    ''' An empty list gets DT1 with an empty query.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr = ListData.NewRow
        If ListBind.Position >= 0 Then
            Dim c = ListData.Rows.Count
            Dim drPrior = ListPosition()
            Dim n = c + 1
            ' Existing rows may already hold DataIDs above the row count, so the number climbs
            ' until no row uses it.
            Do While ListData.Select("DataID = 'DT" & n.ToString & "'").Length > 0
                n += 1
            Loop
            With dr
                .Item("iRowID") = 0
                .Item("MRowID") = MRowID
                .Item("DataID") = "DT" & n.ToString
                .Item("SQLQuery") = Replace(drPrior("SQLQuery"), c.ToString & "]", (c + 1).ToString & "]")
                .Item("IsPivot") = 0
            End With
        Else
            With dr
                .Item("iRowID") = 0
                .Item("MRowID") = MRowID
                .Item("DataID") = "DT1"
                .Item("SQLQuery") = ""
                .Item("IsPivot") = 0
            End With
        End If
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        Return dr
    End Function

    Public Function ListDel() As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSQL_Del"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRowID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSQL_Save"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRowID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@DataID", DataID)
            .SqlParaAdd("@SQLQuery", SQLQuery)
            .SqlParaAdd("@IsPivot", IsPivot)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' When nothing is current, returns a new detached row passed through JS_FixNull. If the
    ''' current row was deleted or detached, AcceptChanges removes deleted rows and commits every
    ''' pending change in ListData. The current row is then looked up again.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_Data.JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function

    ''' <summary>
    ''' Returns 0 when ListData is Nothing.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function

End Class
