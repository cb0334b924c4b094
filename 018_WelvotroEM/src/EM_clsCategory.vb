' Keeps the category list behind a maintenance screen. Rows come from stored procedures into
' ListData and reach bound controls through ListBind. ListPosition picks the current row, which
' the edit, delete, save, reference-count and existence calls all work on. ListLoad and ListImp
' replace the whole table and rebind it, while ListEdit refreshes only the current row in place.
' ListAdd and ListCopy move to the last row and push its values into the controls, and ListWrite
' copies control edits back into the row that ListSave sends.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.FR

Public Class EM_clsCategory
    Property MenuID As String
    Property iSave As Byte
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    ''' <summary>
    ''' With isTemp True, the table and binding stay as they are and only the first returned row is
    ''' merged into the current row, matched on MacCateID; otherwise the result replaces ListData
    ''' and is rebound.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spCategory_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim DT = .ReturnDataTable
                ' A missing or empty result leaves the current row untouched.
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then JS_Data.JS_UpdateRow(DT.Rows(0), ListPosition, "MacCateID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Sub ListEdit()
        Dim MyRow As DataRow = ListPosition()
        ' Single quotes in the key are doubled so it stays one SQL literal, e.g. A'B becomes
        ' 'A''B' inside the @Where text.
        Dim ss = " WHERE (MacCateID='" & MyRow.Item("MacCateID").ToString.Replace("'", "''") & "')"
        ListQuery(ss, True)
    End Sub
    Function ListAdd() As DataRow
        ' -- 新增一筆到 DataTable
        Dim MyRow = ListData.NewRow
        JS_Data.JS_FixNull(MyRow)
        ListData.Rows.Add(MyRow)
        ' -- 編輯模式 
        ListBind.MoveLast()
        ' Pushes the newly selected row's values into the bound controls so the form shows the
        ' blank row.
        ListRead()
        Return MyRow
    End Function
    Function ListCopy() As DataRow
        ' JS_CopyRow is given the table and the current binding position; the returned row then
        ' has IsLocked cleared so the copy starts unlocked.
        Dim Org_Row As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        ' -- 改寫資料欄位
        Org_Row.Item("IsLocked") = 0
        ' -- 編輯模式 
        ListBind.MoveLast()
        ListRead()
        Return Org_Row
    End Function
    ''' <summary>
    ''' Deletes on the server only; ListData keeps the row until the list is reloaded. Returns the
    ''' ExecNonTrans result.
    ''' </summary>
    Function ListDel() As Boolean
        Dim MyRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spCategory_Del"
            .SqlParaClear()
            .SqlParaAdd("@MacCateID", MyRow.Item("MacCateID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Sends the current row's editable columns with the login ID, iSave and MenuID, so control
    ''' edits must already be in the row.
    ''' </summary>
    Function ListSave() As Boolean
        Dim MyRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spCategory_Save"
            .SqlParaClear()
            .SqlParaAdd("@MacCateID", MyRow.Item("MacCateID"))
            .SqlParaAdd("@MacCateName1", MyRow.Item("MacCateName1"))
            .SqlParaAdd("@MacCateName2", MyRow.Item("MacCateName2"))
            .SqlParaAdd("@IsMaint", MyRow.Item("IsMaint"))
            .SqlParaAdd("@IsTest", MyRow.Item("IsTest"))
            .SqlParaAdd("@IsCap", MyRow.Item("IsCap"))
            .SqlParaAdd("@IsLocked", MyRow.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spCategory_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The import result replaces the whole table, and the binding is pointed at the new
            ' table.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Function ListRef() As Boolean
        Dim MyRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spCategory_Ref"
            .SqlParaClear()
            .SqlParaAdd("@MacCateID", MyRow.Item("MacCateID"))
            Dim DT = .ReturnDataTable
            ' True when the first returned row's RefCounted is above zero, e.g. 3 gives True and 0
            ' gives False.
            If DT.Rows(0).Item("RefCounted") > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
    Function ListExists() As Boolean
        ' For any mode other than 2, no query is run and the key is treated as absent.
        If iSave <> 2 Then Return False
        ' -- 檢查資料是否已存在
        Dim MyRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT MacCateID FROM EM_tblCategory WHERE (MacCateID=@MacCateID)"
            .SqlParaClear()
            .SqlParaAdd("@MacCateID", MyRow.Item("MacCateID"))
            Dim DT = .ReturnDataTable
            If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' Returns the row under the binding; position -1 means nothing is bound, so a blank row is
    ''' built that is never added to ListData.
    ''' </summary>
    Function ListPosition() As DataRow
        Dim MyRow As DataRow
        If ListBind.Position < 0 Then
            ' -- 位置是 -1 表示沒有資料，顯示空白列
            MyRow = ListData.NewRow
            JS_Data.JS_FixNull(MyRow)
        Else
            ' -- 最少會有一筆資料可以顯示
            MyRow = CType(ListBind.Current, DataRowView).Row
            ' -- 在異動完成後 Detach 或是 Delete 時
            If MyRow.RowState = DataRowState.Deleted OrElse MyRow.RowState = DataRowState.Detached Then
                ' Commits pending deletions so the binding refreshes; the recursive call then
                ' re-reads Current, or drops to the blank-row branch if the list is now empty.
                ListData.AcceptChanges()
                ' -- 重新定位
                MyRow = ListPosition()
            End If
        End If
        Return MyRow
    End Function
    Sub ListRead()
        ' -- 讀取資料到 Control
        Dim Binding As Binding
        ' Commits any pending edit before every binding reloads its control from the data source.
        ListBind.EndEdit()
        For Each Binding In ListBind.CurrencyManager.Bindings
            Binding.ReadValue()
        Next
    End Sub
    Sub ListWrite()
        ' -- 寫入資料到 DataRow
        Dim Binding As Binding
        ' Commits any pending edit, then each WriteValue pushes its control's value into the bound
        ' row.
        ListBind.EndEdit()
        For Each Binding In ListBind.CurrencyManager.Bindings

            Binding.WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        ' -- 取得筆數
        If ListBind Is Nothing Then Return 0
        ' Counts the rows seen through the binding, which can be fewer than ListData.Rows.Count
        ' when a filter is set.
        Return ListBind.Count
    End Function
    Sub ListPrint()
        ' The report shown is chosen by MenuID, so it must be set before printing.
        Dim para As New JS_ParaFR With {
            .ReportID = MenuID
        }
        FR_MenuFR.ReportShow(para)
    End Sub
End Class
