' Two parallel list models back the editing screens for two index tables, Index1 and Index2, where
' Index2 also carries an Index1ID. Each keeps a DataTable in ListData, exposed to controls through
' ListBind. ListLoad and ListImp replace that table from a stored procedure and rebind it, and the
' other members act on the row ListPosition reports as current. Saving and deleting go straight to
' the server through JS_SVR, passing the login ID, MenuID and, for saves, iSave; those calls leave
' the local table unchanged.
Imports System.Data.SqlClient
Imports Welvotro.Libs

Public Class HK_clsIndex2
    ''' <summary>
    ''' Sent to the save procedure as it is; ListExists only queries the server when it is 2.
    ''' </summary>
    Public Property iSave As Byte
    Public Property MenuID As String
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Sub ListLoad(ByVal where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex2_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ' ListData is swapped for a new table, so the binding source must be repointed; code
            ' still holding the old table keeps seeing stale rows.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' MoveLast makes the added row current, so ListPosition, ListSave and the bound controls then
    ''' work on it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim row = ListData.NewRow
        JS_FixNull(row)
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        Return row
    End Function
    ''' <summary>
    ''' Builds a copy of the current row through JS_CopyRow with IsLocked reset to 0. It then moves
    ''' to the last row and refreshes the bound controls from it via ListRead.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim row = JS_CopyRow(ListData, ListPosition)
        row("IsLocked") = 0
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function
    ''' <summary>
    ''' Deletes the current row's record on the server only; the row stays in ListData until the
    ''' list is reloaded.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim curRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex2_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Index2ID", curRow("Index2ID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' When there is no current row, ListPosition yields a blank detached row, so the values saved
    ''' are that row's defaults.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim curRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex2_Save"
            .SqlParaClear()
            .SqlParaAdd("@Index2ID", curRow("Index2ID"))
            .SqlParaAdd("@Index2Name1", curRow("Index2Name1"))
            .SqlParaAdd("@Index2Name2", curRow("Index2Name2"))
            .SqlParaAdd("@Index1ID", curRow("Index1ID"))
            .SqlParaAdd("@IsLocked", curRow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex2_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' A lookup runs only when iSave is 2; for any other value this returns False without a query.
    ''' Example: iSave 2 with an ID already in HK_tblIndex2 returns one row and gives True.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim curRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT Index2ID FROM HK_tblIndex2 WHERE (Index2ID=@Index2ID)"
            .SqlParaClear()
            .SqlParaAdd("@Index2ID", curRow("Index2ID"))
            Dim dt As DataTable = .ReturnDataTable
            If dt.Rows.Count > 0 Then Return True
            Return False
        End With
    End Function
    ''' <summary>
    ''' EndEdit commits the pending row edit first. ReadValue then reloads each bound control from
    ''' the data source, the opposite direction to ListWrite.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each dr As Binding In ListBind.CurrencyManager.Bindings
            dr.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ' WriteValue pushes each bound control's value into the data source.
        ListBind.EndEdit()
        For Each dr As Binding In ListBind.CurrencyManager.Bindings
            dr.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Returns the current row. With no current position (an empty list, Position -1) it returns a
    ''' new row that is never added to ListData. If the current row is Deleted or Detached,
    ''' AcceptChanges drops deleted rows and the call retries, so a live row is returned.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Dim row As DataRow = ListData.NewRow
            JS_FixNull(row)
            Return row
        End If
        Dim row1 = CType(ListBind.Current, DataRowView).Row
        If row1.RowState = DataRowState.Deleted _
        OrElse row1.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Return ListPosition()
        End If
        Return row1
    End Function
    ''' <summary>
    ''' Counts every row in the table, including rows marked Deleted but not yet accepted;
    ''' HK_clsIndex1 counts through ListBind instead.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function
    ''' <summary>
    ''' The report is chosen by MenuID alone, with no filter or current row passed.
    ''' </summary>
    Public Sub ListPrint()
        Dim para = New JS_ParaFR With {.ReportID = MenuID}
        FR.FR_MenuFR.ReportShow(para)
    End Sub
End Class

''' <summary>
''' Same workflow as HK_clsIndex2, over HK_tblIndex1 and without the Index1ID column.
''' </summary>
Public Class HK_clsIndex1
    Public Property iSave As Byte
    Public Property MenuID As String
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Sub ListLoad(ByVal where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex1_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListAdd() As DataRow
        Dim row = ListData.NewRow
        JS_FixNull(row)
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        Return row
    End Function
    Public Function ListCopy() As DataRow
        Dim row = JS_CopyRow(ListData, ListPosition)
        row("IsLocked") = 0
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function
    Public Function ListDel() As Boolean
        Dim curRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex1_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Index1ID", curRow("Index1ID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim curRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex1_Save"
            .SqlParaClear()
            .SqlParaAdd("@Index1ID", curRow("Index1ID"))
            .SqlParaAdd("@Index1Name1", curRow("Index1Name1"))
            .SqlParaAdd("@Index1Name2", curRow("Index1Name2"))
            .SqlParaAdd("@IsLocked", curRow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex1_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListExists() As Boolean
        ' As in HK_clsIndex2, only iSave 2 triggers a lookup, here against HK_tblIndex1.
        If iSave <> 2 Then Return False
        Dim curRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT Index1ID FROM HK_tblIndex1 WHERE (Index1ID=@Index1ID)"
            .SqlParaClear()
            .SqlParaAdd("@Index1ID", curRow("Index1ID"))
            Dim dt As DataTable = .ReturnDataTable
            If dt.Rows.Count > 0 Then Return True
            Return False
        End With
    End Function
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each dr As Binding In ListBind.CurrencyManager.Bindings
            dr.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each dr As Binding In ListBind.CurrencyManager.Bindings
            dr.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Dim row As DataRow = ListData.NewRow
            JS_FixNull(row)
            Return row
        End If
        Dim row1 = CType(ListBind.Current, DataRowView).Row
        If row1.RowState = DataRowState.Deleted _
        OrElse row1.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Return ListPosition()
        End If
        Return row1
    End Function
    ''' <summary>
    ''' Counts the rows ListBind exposes, so a filter on the binding source lowers the count, and
    ''' rows marked Deleted are left out.
    ''' </summary>
    Public Function ListCount() As Integer
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        Dim para = New JS_ParaFR With {.ReportID = MenuID}
        FR.FR_MenuFR.ReportShow(para)
    End Sub
End Class
