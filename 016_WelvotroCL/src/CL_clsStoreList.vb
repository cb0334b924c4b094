' Keeps an in-memory list of stores in ListData, shows it on forms through ListBind, and sends
' each change to the database as stored procedures on the shared JS_SVR command object. Loading
' replaces ListData and rebinds it. Edit, delete, save and the existence check all act on the row
' ListPosition returns, so the binding's current position decides which store is used. ListSave
' passes iSave, and ListExists also reads it, so callers set iSave before either call. LessData
' holds the item-group rows of one store and is loaded and saved as a batch by store ID.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

Public Class CL_clsStoreList
#Region "DataBase"
    Public Property iSave As Byte
    Public Property LessData As New DataTable
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
#End Region


#Region "MainTable"
    ''' <summary>
    ''' With IsTemp False the result replaces ListData and becomes the binding's source, so bound
    ''' controls see a new table. With IsTemp True only the first returned row is used: it goes to
    ''' JS_UpdateRow with the current row and the key column name, and ListData stays the same
    ''' table. An empty or null result in that mode does nothing.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spStoreList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim TempData As New DataTable
                TempData = .ReturnDataTable
                If TempData IsNot Nothing AndAlso TempData.Rows.Count > 0 Then
                    JS_UpdateRow(TempData.Rows(0), ListPosition, "StoreID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    Public Sub ListEdit()
        Dim _pos As DataRow = ListPosition()
        ' Single quotes in the ID are doubled so the value stays one SQL string literal inside the
        ' WHERE text; for example O'Neil becomes O''Neil.
        Dim _where As String = " WHERE (StoreID='" & Replace(_pos!StoreID.ToString(), "'", "''") & "')"
        ListQuery(_where, True)
    End Sub
    Public Function ListAdd() As DataRow
        ' Every column gets a value so the new row holds no DBNull, and BranchID comes from the
        ' session branch. After the row is added, the binding moves to the last item and ListRead
        ' shows the new row's values in the bound controls.
        Dim _Row As DataRow = ListData.NewRow
        With _Row
            !StoreID = ""
            !StoreName1 = ""
            !StoreName2 = ""
            !BranchID = JS_Common.JS_BranchID
            !iStore = 0
            !IsLocal = 0
            !IsAlerts = 0
            !IsConfirm = 0
            !IsNoneAvg = 0
            !IsLocked = 0
        End With
        ListData.Rows.Add(_Row)
        ListBind.MoveLast()
        ListRead()
        Return _Row
    End Function
    Public Function ListCopy() As DataRow
        ' The row at the current binding position is copied and its lock flag cleared, so the copy
        ' starts unlocked. The binding then moves to the last item.
        Dim _Row As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With _Row
            !IsLocked = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return _Row
    End Function
    Public Function ListDel() As Boolean
        ' Deletes by the current row's ID on the server only; the local row stays in ListData.
        Dim _Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spStoreList_Del"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", _Row!StoreID)
            Return .ExecNonQuery()
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim _row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spStoreList_Save"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", _row!StoreID)
            .SqlParaAdd("@StoreName1", _row!StoreName1)
            .SqlParaAdd("@StoreName2", _row!StoreName2)
            .SqlParaAdd("@BranchID", _row!BranchID)
            .SqlParaAdd("@iStore", _row!iStore)
            .SqlParaAdd("@IsLocal", _row!IsLocal)
            .SqlParaAdd("@IsAlerts", _row!IsAlerts)
            .SqlParaAdd("@IsConfirm", _row!IsConfirm)
            .SqlParaAdd("@IsNoneAvg", _row!IsNoneAvg)
            .SqlParaAdd("@IsLocked", _row!IsLocked)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery()
        End With
    End Function
    ''' <summary>
    ''' The database is queried only when iSave is 2; any other value returns False without a query.
    ''' The ID goes in as a parameter, so it needs no quoting here.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave = 2 Then
            Dim _tmp As DataRow = ListPosition()
            Dim TempData As New DataTable
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT StoreID FROM CL_tblStoreList WHERE (StoreID=@StoreID)"
                .SqlParaClear()
                .SqlParaAdd("@StoreID", _tmp!StoreID)
                TempData = .ReturnDataTable
            End With
            If TempData.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spStoreList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim TempData = .ReturnDataTable
            ' When the import returns a table, the existing rows are removed and the result is
            ' merged in with changes preserved. A null result leaves ListData as it was.
            If TempData IsNot Nothing Then
                ListData.Rows.Clear()
                ListData.Merge(TempData, True)
            End If
        End With
    End Sub
#End Region

#Region "Credit"
    Public Sub ListRead()
        ' EndEdit first commits any pending edit on the current item. Then each binding's
        ' ReadValue pushes the data-source value into its control.
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' Same order as ListRead, but WriteValue copies each control's value back into the data
        ' source.
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' With no current item, a new detached row is returned instead of Nothing, so callers can read
    ''' its columns without a null check. If the current row is deleted or detached, AcceptChanges
    ''' commits the pending changes and the method retries with the new current item.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        End If
        Dim row = CType(ListBind.Current, DataRowView).Row
        If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()

            Return ListPosition()
        Else
            Return row
        End If
    End Function
    Public Function ListCount() As Integer
        ' Counts items in the binding, which follows any filter on it, not the raw table; the
        ' result is 0 when ListData is Nothing.
        If ListData Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        Dim _ReportTool As New JS_ParaFR
        With _ReportTool
            .ReportID = "CLS"
        End With
        FR.MenuFR.ReportShow(_ReportTool)
    End Sub
#End Region

#Region "Less"
    Public Sub LessLoad(_StoreID As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spStoreLess_Get"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", _StoreID)
            LessData = .ReturnDataTable()
        End With
    End Sub
    Public Function LessSave(_StoreID As String) As Boolean
        ' Each row still in edit is ended so its values are included in the save. Deleted rows are
        ' skipped because their values can no longer be read.
        For i As Integer = 0 To LessData.Rows.Count - 1
            If LessData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            LessData.Rows(i).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spStoreLess_Save"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", _StoreID)
            ' These two parameters name the source columns ItemGrpID and IsLess, so TableSave can
            ' fill them from each LessData row instead of from a fixed value.
            .SqlParaAdd("@ItemGrpID", SqlDbType.VarChar, 10, "ItemGrpID")
            .SqlParaAdd("@IsLess", SqlDbType.Bit, 2, "IsLess")
            Return .TableSave(LessData)
        End With
    End Function
    Public Function SetLocal() As Boolean
        ' When nothing is selected, ListPosition gives a new row, and that row's ID is what gets
        ' sent.
        Dim _tmp As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spStoreLocal_Set"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", _tmp!StoreID)
            Return .ExecNonQuery
        End With
    End Function
#End Region

End Class
