' Keeps the production-line list behind a maintenance screen. Stored procedures fill ListData,
' which ListBind exposes to bound controls, and ListPosition supplies the current row for the
' edit, delete, save, reference-count and existence calls. ListLoad and ListImp swap in a whole
' new table, while ListEdit merges one fresh row into the current one. ListAdd and ListCopy append
' a row, select it and load it into the controls. ListWrite moves control edits back into the row
' that ListSave sends with MenuID and iSave.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.FR

Public Class EM_clsProdLine
    Property MenuID As String
    Property iSave As Byte
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    ''' <summary>
    ''' IsTemp True merges the first returned row into the current row, matched on ProdLineID,
    ''' leaving the table in place; False replaces ListData and rebinds it.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spProdLine_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If IsTemp Then
                Dim DT = .ReturnDataTable
                ' No rows returned means the current row keeps its old values.
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then JS_Data.JS_UpdateRow(DT.Rows(0), ListPosition, "ProdLineID")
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
        ' Doubling single quotes keeps the key one SQL literal, e.g. X'Y becomes 'X''Y' in the
        ' @Where text.
        Dim ss = " WHERE (ProdLineID='" & MyRow.Item("ProdLineID").ToString.Replace("'", "''") & "')"
        ListQuery(ss, True)
    End Sub
    Function ListAdd() As DataRow
        ' -- 新增一筆到 DataTable
        Dim MyRow = ListData.NewRow
        JS_Data.JS_FixNull(MyRow)
        ListData.Rows.Add(MyRow)
        ' -- 編輯模式 
        ListBind.MoveLast()
        ' Loads the newly selected row into the bound controls.
        ListRead()
        Return MyRow
    End Function
    Function ListCopy() As DataRow
        ' Reads the current row before any row is added, since the add and MoveLast below change
        ' what ListPosition would return.
        Dim Org_Row As DataRow = ListPosition()
        ' -- 新增一筆到 DataTable
        Dim MyRow = ListData.NewRow
        JS_Data.JS_FixNull(MyRow)
        JS_Data.JS_CopyRow(Org_Row, MyRow)
        With MyRow
            ' The copy gets an empty ProdLineID and IsLocked 0, so the user must supply a new key
            ' and the copy starts unlocked.
            .Item("ProdLineID") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(MyRow)
        ' -- 編輯模式 
        ListBind.MoveLast()
        ListRead()
        Return MyRow
    End Function
    ''' <summary>
    ''' Deletes on the server only; the row stays in ListData until the list is reloaded. Returns
    ''' the ExecNonTrans result.
    ''' </summary>
    Function ListDel() As Boolean
        Dim MyRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spProdLine_Del"
            .SqlParaClear()
            .SqlParaAdd("@ProdLineID", MyRow.Item("ProdLineID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Sends the current row's columns with the login ID, iSave and MenuID, so control edits must
    ''' already be in the row.
    ''' </summary>
    Function ListSave() As Boolean
        Dim MyRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spProdLine_Save"
            .SqlParaClear()
            .SqlParaAdd("@ProdLineID", MyRow.Item("ProdLineID"))
            .SqlParaAdd("@ProdLineName1", MyRow.Item("ProdLineName1"))
            .SqlParaAdd("@ProdLineName2", MyRow.Item("ProdLineName2"))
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
            .SqlText = "EM_spProdLine_Imp"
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
            .SqlText = "EM_spProdLine_Ref"
            .SqlParaClear()
            .SqlParaAdd("@ProdLineID", MyRow.Item("ProdLineID"))
            Dim DT = .ReturnDataTable
            ' True when RefCounted in the first returned row is above zero, e.g. 2 gives True and
            ' 0 gives False.
            If DT.Rows(0).Item("RefCounted") > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
    Function ListExists() As Boolean
        ' For any mode other than 2, no query is run and False is returned.
        If iSave <> 2 Then Return False
        ' -- 檢查資料是否已存在
        Dim MyRow As DataRow = ListPosition()
        Dim DT As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ProdLineID FROM EM_tblProdLine WHERE (ProdLineID=@ProdLineID)"
            .SqlParaClear()
            .SqlParaAdd("@ProdLineID", MyRow.Item("ProdLineID"))
            DT = .ReturnDataTable
        End With
        ' -- 檢查資料是否存在
        If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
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
                ' re-reads Current, or takes the blank-row branch when no rows remain.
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
        ' Commits any pending edit, then each WriteValue copies its control's value into the bound
        ' row.
        ListBind.EndEdit()
        For Each Binding In ListBind.CurrencyManager.Bindings

            Binding.WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        ' -- 取得筆數
        If ListBind Is Nothing Then Return 0
        ' Counts rows seen through the binding, which can be fewer than ListData.Rows.Count when a
        ' filter is set.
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
