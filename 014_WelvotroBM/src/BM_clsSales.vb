' Maintains sales budget headers in ListData, shown through ListBind, and the detail lines of the
' current header in DetailData. Every database call goes through the shared JS_SVR object: it sets
' the command type and text, clears the parameters, adds new ones and then executes, so each call
' must finish its setup before it runs. Almost every method acts on the row that ListPosition
' returns, so the binding's current position decides which header is saved, refreshed, deleted or
' has its details loaded. The caller sets iSave, SessionID and MenuID before saving or printing.
Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.FR

Public Class BM_clsSales

    Public Property SessionID As String         '
    Public Property iSave As Byte               ' 0 Query, 1 Add, 2 Edit
    Public Property IsLoading As Boolean = False
    Public Property MenuID As String
    Public Property ListBind As BindingSource       '用於ListDataBinding
    Public Property ListData As New DataTable       '用於單頭資料
    ''' <summary>
    ''' Replaced as a whole by DetailLoad and DetailGet, so rows added with DetailNew belong to
    ''' whichever table is current at that time.
    ''' </summary>
    Public Property DetailData As New DataTable     '用於單身資料
    Public Sub New()
        ListBind = New BindingSource
    End Sub

#Region "List Control"
    ''' <summary> 單頭查詢 </summary>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spSales_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)      '取使用者名稱
            .SqlParaAdd("@MenuID", MenuID)          '取目前MenuID
            .SqlParaAdd("@Where", _Where)

            ' Single-row refresh: only the first returned row is used, and it is merged into the
            ' current row by MRowID, so ListData and the binding stay the same. An empty result
            ' leaves the row as it was.
            If IsTemp Then  '修改單一資料
                Dim dt As New DataTable
                dt = .ReturnDataTable
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition(), "MRowID")
                End If
            Else
                ' A full load replaces the table reference, so a row taken earlier from
                ' ListPosition no longer belongs to ListData.
                ListData = .ReturnDataTable     '執行查詢
                ListBind.DataSource = ListData
            End If

        End With
    End Sub

    ''' <summary> 單頭查詢 </summary>
    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub

    ''' <summary> 單頭編修 </summary>
    Public Sub ListEdit()
        Dim li As DataRow = ListPosition()  '單頭資料
        Dim Where As String
        ' The clause goes to the procedure as text in @Where. Doubling single quotes keeps a value
        ' like A'1 inside the literal as 'A''1'.
        Where = " WHERE (B.MRowID='" & Replace(li.Item("MRowID").ToString(), "'", "''") & "')"
        ListQuery(Where, True)
    End Sub


    ''' <summary> 單頭新增 </summary>
    Public Function ListAdd() As DataRow
        Dim Li As DataRow = ListData.NewRow
        '補上需要增加的欄位
        With Li
            ' MRowID stays empty until ListSave copies back the key the procedure returns.
            .Item("MRowID") = ""                        '
            .Item("BranchID") = JS_BranchID             ' 使用者所在的會計主體
            .Item("PeriodID") = JS_PeriodID             '
            ' New headers always start with ApplyID "OS", while ListCopy takes it from the source
            ' row.
            .Item("ApplyID") = "OS"                     ' 請購單別
            .Item("Memo1") = ""                         ' 備註1
            .Item("Memo2") = ""                         ' 備註2
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(Li)
        ListBind.MoveLast()
        ListRead()
        Return Li
    End Function
    ''' <summary> 單頭複製新增 </summary>
    Public Function ListCopy() As DataRow
        ' The source row is read before the new row is added, because after MoveLast ListPosition
        ' would return the copy itself.
        Dim lis As DataRow = ListPosition()                            ' 來源資料
        Dim Li As DataRow = ListData.NewRow
        '補上需要增加的欄位
        With Li
            .Item("MRowID") = ""                        '
            .Item("BranchID") = JS_BranchID             ' 使用者所在的會計主體
            ' PeriodID and ApplyID come from the source row, but BranchID and CreatorID still come
            ' from the current user.
            .Item("PeriodID") = lis.Item("PeriodID")    '
            .Item("ApplyID") = lis.Item("ApplyID")      ' 請購單別
            .Item("Memo1") = lis.Item("Memo1")          ' 備註1
            .Item("Memo2") = lis.Item("Memo2")          ' 備註2
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(Li)
        ListBind.MoveLast()
        '不更新ListData、ListBind，就會處於新增模式，一旦更新後，模式就會取消
        ListRead()
        Return Li
    End Function


    ''' <summary> 單頭刪除 </summary>
    Public Function ListDel() As Boolean
        ' The row is only deleted on the server. It stays in ListData, and ListPosition later
        ' handles a current row that is left Deleted or Detached.
        Dim li As DataRow = ListPosition()  '單頭資料
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spSales_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", li.Item("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery()                    ' 執行儲存
        End With
    End Function

    ''' <summary> 單頭儲存 </summary>
    Public Function ListSave() As Boolean
        ' Values are read straight from the current row, so edits still held in bound controls
        ' must be committed first, for example with ListRead.
        Dim li As DataRow = ListPosition()  '單頭資料
        Dim Table As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spSales_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", li.Item("MRowID"))
            .SqlParaAdd("@BranchID", li.Item("BranchID"))
            .SqlParaAdd("@PeriodID", li.Item("PeriodID"))
            .SqlParaAdd("@ApplyID", li.Item("ApplyID"))
            .SqlParaAdd("@Memo1", li.Item("Memo1"))
            .SqlParaAdd("@Memo2", li.Item("Memo2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)

            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)

            Table = .ReturnDataTable                    ' 執行儲存
        End With
        If Table.Rows.Count > 0 Then
            ' The returned key is written back, so later ListEdit, ListDel and DetailLoad calls
            ' target the saved record. A new header saved with "" receives its key here.
            li.Item("MRowID") = Table.Rows(0).Item("MRowID")    '更新MRowID
            ListRead()                                          '更新ListData
            ' IsReturn is converted implicitly to Boolean; an empty result returns False and
            ' leaves the row untouched.
            Return Table.Rows(0).Item("IsReturn")               ' 是否有回寫資料
        Else
            Return False
        End If
    End Function

    ''' <summary> 單頭 檢查是否已紀錄 </summary>
    Public Function ListExists() As Boolean
        ' In query or add mode the check reports False without querying.
        If Not iSave = 2 Then Return False
        Dim li As DataRow = ListPosition()  '單頭資料
        Dim Table As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Parameterized text query: a header counts as recorded when any stored row has the
            ' same BranchID, PeriodID and ApplyID.
            .SqlText = "SELECT PeriodID FROM BM_tblSales 
                WHERE (PeriodID=@PeriodID) AND (ApplyID=@ApplyID) AND (BranchID=@BranchID)"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", li.Item("BranchID"))
            .SqlParaAdd("@PeriodID", li.Item("PeriodID"))
            .SqlParaAdd("@ApplyID", li.Item("ApplyID"))

            Table = .ReturnDataTable
        End With
        If Table.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary> 取得ListData目前所在行 </summary>
    Public Function ListPosition() As DataRow
        ' With nothing bound, a new detached row holding column defaults is returned, so callers
        ' can still read its items.
        If ListBind.Count <= 0 Then
            Return ListData.NewRow
        Else
            Dim Li As DataRow = CType(ListBind.Current, DataRowView).Row
            If Li.RowState = DataRowState.Deleted OrElse Li.RowState = DataRowState.Detached Then
                '依據DataRowState，取得目前所在行
                '一旦DataRowState設定為ReadOnly/Detached，就無法再使用ListBind.Update、Li.EndEdit
                '直接將Row刪除(無設定為Deleted)，則該Row的DataRowState會設定為Detached
                ListData.AcceptChanges()
                ' AcceptChanges removes Deleted rows from the table, and the lookup then runs
                ' again on whatever row is now current.
                Li = ListPosition()
            End If
            Return Li
        End If
    End Function

    ''' <summary> 資料讀取綁定 (把綁定的資料寫入DataTable) </summary>
    Public Sub ListRead()
        ' EndEdit commits the pending row edit, then ReadValue copies each bound control's value
        ' into the row.
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    ''' <summary> 資料寫入綁定 (把DataTable寫入綁定) </summary>
    Public Sub ListWrite()
        ' WriteValue works the other way, refreshing each control from the row.
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub

    ''' <summary> 目前所在單頭用以計算總筆數 </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    ''' <summary> 列印資料 </summary>
    Public Sub ListPrint()
        ' The report is shown only when BM_prtSales reports success; MenuID doubles as the report
        ' identifier.
        If Not PrintSP() Then Return
        Dim FR As New JS_ParaFR
        FR.ReportID = MenuID                ' 與 FrxFile => FR.frx => ReportID
        MenuFR.ReportShow(FR)
    End Sub

    ''' <summary> 執行資料暫存 </summary>
    Private Function PrintSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_prtSales"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function

#End Region

#Region "Detail Control"

    ''' <summary> 單身查詢 </summary>
    Public Sub DetailLoad()
        ' The details belong to the current header's MRowID and ApplyID; @IsTemp is always 0 here.
        Dim Li As DataRow = ListPosition()                            ' 來源資料
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spSalesDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Li.Item("MRowID"))
            .SqlParaAdd("@ApplyID", Li.Item("ApplyID"))
            .SqlParaAdd("@IsTemp", 0)
            ' Replacing DetailData drops any unsaved rows that were added with DetailNew.
            DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary> 單身儲存 </summary>
    Public Function DetailSave() As Boolean
        '將未變更的資料列設定為Added，以便全部送出儲存
        For i = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For '已刪除的，就不進行這個動作
            '主要是檢查DataRowState，DataRowState為Unchanged時，呼叫Row.SetAdded
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            ' Commits any edit still open on the row, so the save sees its final values.
            DetailData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spSalesDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is bound by source column name, so its value comes from every row in
            ' turn, and these names must match DetailData's columns.
            .SqlParaAdd("@DetailID", SqlDbType.VarChar, 20, "DetailID")
            .SqlParaAdd("@UMID1", SqlDbType.VarChar, 20, "UMID1")
            .SqlParaAdd("@UMID2", SqlDbType.VarChar, 20, "UMID2")
            .SqlParaAdd("@BudgetQty1", SqlDbType.Decimal, 20, "BudgetQty1")
            .SqlParaAdd("@BudgetQty2", SqlDbType.Decimal, 20, "BudgetQty2")
            .SqlParaAdd("@BudgetAmt", SqlDbType.Decimal, 20, "BudgetAmt")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(DetailData)
        End With
    End Function

    ''' <summary> 單身新增記錄 </summary>
    Public Function DetailNew() As DataRow
        ' Defaults of empty text and zero keep DBNull out of the save parameters for a fresh line.
        Dim dr As DataRow = DetailData.NewRow
        With dr
            .Item("DetailID") = ""
            .Item("UMID1") = ""
            .Item("UMID2") = ""
            .Item("BudgetQty1") = 0
            .Item("BudgetQty2") = 0
            .Item("BudgetAmt") = 0
            .Item("Remark") = ""
        End With
        ' Adding the row marks it Added, so DetailSave sends it along with the others.
        DetailData.Rows.Add(dr)
        Return dr
    End Function

    ''' <summary> 取得單身現有的資料 </summary>
    Public Sub DetailGet()
        ' Unlike DetailLoad, only ApplyID is sent, so the result does not depend on MRowID, which
        ' is still empty for a header created by ListAdd.
        Dim Li As DataRow = ListPosition()                            ' 來源資料
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spSalesDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@ApplyID", Li.Item("ApplyID"))
            DetailData = .ReturnDataTable
        End With
    End Sub

#End Region

End Class
