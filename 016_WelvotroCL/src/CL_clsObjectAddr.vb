' Holds the address rows of the one object named by ObjectID, loaded by a stored procedure and
' bound through ListBind. Callers set ObjectID first, since ListLoad filters by it, ListAdd stamps
' it on new rows and ListSave sends it. Each row is keyed by an MRowID made by JS_NewID when the
' row is added, and ListSave and ListDel send that key for the row ListPosition returns. ExcelAddr
' runs an import procedure apart from the in-memory table.
Option Strict Off
Option Explicit On

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class CL_clsObjectAddr
    '-- Property --------------------------------------------------------------------------------------------------------------------
    Property ObjectID As String
    Property ObjectText As String
    Property iSave As Byte		            '-- 0:無異動; 1:已異動; 2:新增; 3:已異動未儲存
    Property ListData As New DataTable			'-- 資料
    Property ListBind As New BindingSource		'-- BindingSource
    '-- ListLoad --------------------------------------------------------------------------------------------------------------------
    Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectAddr_Get"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", ObjectID)
            ' Replaces the table on every load and rebinds, so rows not yet saved are lost.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    '-- ListAdd ---------------------------------------------------------------------------------------------------------------------
    Function ListAdd() As DataRow
        Dim NewRow As DataRow = ListData.NewRow
        With NewRow
            ' The key is made here, so the row has its MRowID before ListSave or ListDel send it.
            .Item("MRowID") = JS_NewID()
            .Item("ObjectID") = ObjectID
            .Item("Name") = ""
            .Item("Addr") = ""
            .Item("Tel") = ""
            .Item("Fax") = ""
            .Item("Contact") = ""
        End With
        ListData.Rows.Add(NewRow)
        ' Makes the new row current, so ListPosition returns it to ListSave or ListDel.
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    '-- ListDel ---------------------------------------------------------------------------------------------------------------------
    Function ListDel() As Boolean
        ' Deletes by MRowID alone, and the local row stays in ListData.
        Dim DrTmp As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectAddr_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", DrTmp.Item("MRowID"))
            Return .ExecNonQuery() '[執行資料庫--DeleteObjectAddr]
        End With
    End Function
    '-- ListSave --------------------------------------------------------------------------------------------------------------------
    Function ListSave() As Boolean
        Dim DrTmp As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectAddr_Save"
            .SqlParaClear()
            ' ObjectID is taken from the property, not the row, so a row is saved under whatever
            ' object is set at save time.
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@MRowID", DrTmp.Item("MRowID"))
            .SqlParaAdd("@Name", DrTmp.Item("Name"))
            .SqlParaAdd("@Addr", DrTmp.Item("Addr"))
            .SqlParaAdd("@Tel", DrTmp.Item("Tel"))
            .SqlParaAdd("@Fax", DrTmp.Item("Fax"))
            .SqlParaAdd("@Contact", DrTmp.Item("Contact"))
            Return .ExecNonQuery() '[執行資料庫--SaveObjectAddr]
        End With
    End Function
    '-- ExcelAddr ----------------------------------------------------------------------------------------------------------------------
    Function ExcelAddr() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectAddr_Imp"
            .SqlParaClear()
            ' ListData is not reloaded here, so imported rows appear only after the next ListLoad.
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    '-- ListRead --------------------------------------------------------------------------------------------------------------------
    Sub ListRead()
        ListBind.EndEdit()
        'ListBind讀取到畫面上
        For Each TmpBind As Binding In ListBind.CurrencyManager.Bindings
            ' ReadValue refreshes each bound control from the current row after EndEdit has
            ' committed pending edits.
            TmpBind.ReadValue()
        Next
    End Sub
    '-- ListWrite --------------------------------------------------------------------------------------------------------------------
    Sub ListWrite()
        ListBind.EndEdit()
        '畫面寫入到ListBind
        For Each TmpBind As Binding In ListBind.CurrencyManager.Bindings
            ' WriteValue copies control values into the current row, and ListSave reads from that
            ' row, so this runs before a save.
            TmpBind.WriteValue()
        Next
    End Sub
    '-- ListPosition ---------------------------------------------------------------------------------------------------------------------
    Function ListPosition() As DataRow
        If ListData.Rows.Count <= 0 Then '-- 無資料，則新增一空白列
            ' The returned row is detached and never added to ListData, so ListSave or ListDel on
            ' an empty table send its default field values.
            Return ListData.NewRow
        Else
            Dim DrTmp As DataRow = CType(ListBind.Current, DataRowView).Row
            If DrTmp.RowState = DataRowState.Deleted OrElse DrTmp.RowState = DataRowState.Detached Then
                ' AcceptChanges removes deleted rows and sets all other rows Unchanged before the
                ' recursive call reads the new current row.
                ListData.AcceptChanges()    '-- 已刪除的資料，則做AcceptChanges()動作後，重新取得正確的資料列
                DrTmp = ListPosition()
            End If
            Return DrTmp
        End If
    End Function
    '-- ListCount ---------------------------------------------------------------------------------------------------------------------
    Function ListCount() As Integer
        ' Counts the rows visible through the binding, which leave out deleted rows.
        Return ListBind.Count
    End Function

End Class
