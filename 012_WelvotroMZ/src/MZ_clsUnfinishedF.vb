' Backs an edit screen for unfinished-work header records and their item lines, with every read
' and write going through stored procedures on the shared JS_SVR command object. The List members
' keep one header table bound through ListBind, and they work on the current row that ListPosition
' returns. The Item members load, calculate and save the line table. SessionID is generated once
' per instance and is sent with the header save, the item save, calculation and the Set call, and
' ItemLoad(True) uses it as the load key. That keeps one working set of items tied to this
' instance between calls.
Imports Welvotro.Libs

Public Class MZ_clsUnfinishedF
#Region "列表的定義"
    ''' <summary>
    ''' Each new instance gets its own ID from JS_NewID, so two open screens do not share
    ''' session-keyed item data.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' With IsTemp True only the first returned row is merged into the current row through
    ''' JS_UpdateRow, keyed on MRowID. With False the whole table is replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinished_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "MZ11")
            .SqlParaAdd("@Where", where)
            If IsTemp Then
                '單筆刷新的查詢
                Dim Temp As New DataTable
                Temp = .ReturnDataTable
                ' An empty or Nothing result leaves the current row untouched instead of failing.
                If Temp IsNot Nothing AndAlso Temp.Rows.Count > 0 Then JS_UpdateRow(Temp.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes in the key are doubled before it goes into the WHERE text; for example a
        ' key of A'1 becomes 'A''1'.
        Dim where As String = " WHERE (M.MRowID='" & Replace(dr("MRowID").ToString, "'", "''") & "')"
        ListQuery(where, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        With dr
            ' MRowID starts empty; ListSave replaces it with the key the save procedure returns.
            .Item("MRowID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("BranchID") = JS_BranchID
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("iData") = 1
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ' MoveLast makes the row just added current, so ListRead and later ListPosition calls work
        ' on it.
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    Public Function ListCopy() As DataRow
        Dim drOld As DataRow = ListPosition()
        Dim dr As DataRow = ListData.NewRow
        With dr
            .Item("MRowID") = ""
            ' Period and branch come from the current session globals, not from the copied row;
            ' only the memos and iData are carried over.
            .Item("PeriodID") = JS_PeriodID
            .Item("BranchID") = JS_BranchID
            .Item("Memo1") = drOld("Memo1")
            .Item("Memo2") = drOld("Memo2")
            .Item("iData") = drOld("iData")
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    ''' <summary>
    ''' Only the server record is deleted; the local row stays in ListData until the caller reloads
    ''' or removes it.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinished_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim Temp As New DataTable
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinished_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@PeriodID", dr("PeriodID"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@iData", dr("iData"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            Temp = .ReturnDataTable
        End With
        ' The procedure's first result row carries the stored key and an IsReturn flag; with no
        ' rows the save counts as failed and the local key is left as it was.
        If Temp.Rows.Count > 0 Then
            dr("MRowID") = Temp.Rows(0).Item("MRowID")
            ListRead()
            Return Temp.Rows(0).Item("IsReturn")
        End If
        Return False
    End Function
    Public Sub ListRead()
        With ListBind ' 當 BindingSource 的當筆資料有 Invalid 的資料時,可 EndEdit()
            .EndEdit()
            Dim itm As Binding
            For Each itm In .CurrencyManager.Bindings
                ' ReadValue pulls the data-source value into each bound control, refreshing the
                ' screen after the row is changed in code.
                itm.ReadValue()
            Next
        End With
    End Sub
    Public Sub ListWrite()
        With ListBind ' 當 BindingSource 的當筆資料有 Invalid 的資料時,可 EndEdit()
            .EndEdit()
            Dim itm As Binding
            For Each itm In .CurrencyManager.Bindings
                ' WriteValue pushes each control's value back into the current row; it is the
                ' opposite direction of ListRead.
                itm.WriteValue()
            Next
        End With
    End Sub
    Public Function ListPosition() As DataRow
        ' With nothing bound, a new row passed through JS_FixNull is returned but is never added
        ' to ListData, so callers can read it without a current record existing.
        If ListBind.Count <= 0 Then
            Dim dr As DataRow = ListData.NewRow
            JS_FixNull(dr)
            Return dr
        End If
        Dim drTemp As DataRow = CType(ListBind.Current, DataRowView).Row
        If drTemp.RowState = DataRowState.Deleted OrElse drTemp.RowState = DataRowState.Detached Then
            ' AcceptChanges drops deleted rows from the table; the recursive call then reads
            ' whatever row the binding now points at.
            ListData.AcceptChanges()
            drTemp = ListPosition()
        End If
        Return drTemp
    End Function
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_prtUnfinished"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The report is shown only when the procedure that prepares its output succeeds.
            If .ExecNonTrans() Then
                Dim para As New JS_ParaFR
                With para
                    .ReportID = "MZ11"
                    .CanPrt = True
                    .IsFooterPrt = True
                End With
                FR.FR_MenuFR.ReportShow(para)
            End If
        End With
    End Sub
#End Region

#Region "單身的定義"
    Public Property ItemData As New DataTable

    Public Sub ItemLoad(ByVal IsTemp As Boolean)
        Dim MRowID As String = SessionID
        ' IsTemp True loads the session's working lines keyed by SessionID; False loads the stored
        ' lines of the current header row.
        If IsTemp = False Then MRowID = ListPosition()("MRowID")

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinishedF_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", IsTemp)
            ItemData = .ReturnDataTable
        End With
    End Sub
    Public Function ItemSave() As Boolean
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' Marking unchanged rows as Added gives every row that is not deleted the Added state,
            ' so they all go to TableSave; deleted rows keep their Deleted state.
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()

            ItemData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinishedF_Save"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)

            ' Each parameter is bound by source column name, so TableSave reads the value from
            ' every row; the sizes given are 25 and 250 characters for text and 18 for decimals.
            .SqlParaAdd("@FItemID", SqlDbType.VarChar, 25, "FItemID")
            .SqlParaAdd("@FColorID", SqlDbType.VarChar, 25, "FColorID")
            .SqlParaAdd("@FSizeID", SqlDbType.VarChar, 25, "FSizeID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 25, "JobID")
            .SqlParaAdd("@QtyUM1U", SqlDbType.Decimal, 18, "QtyUM1U")
            .SqlParaAdd("@CostPer1", SqlDbType.Decimal, 18, "CostPer1")
            .SqlParaAdd("@CostPer2", SqlDbType.Decimal, 18, "CostPer2")
            .SqlParaAdd("@CostPer7", SqlDbType.Decimal, 18, "CostPer7")
            .SqlParaAdd("@CostAmt1", SqlDbType.Decimal, 18, "CostAmt1")
            .SqlParaAdd("@CostAmt2", SqlDbType.Decimal, 18, "CostAmt2")
            .SqlParaAdd("@CostAmt7", SqlDbType.Decimal, 18, "CostAmt7")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(ItemData)
        End With
    End Function
    Public Function ItemNew() As DataRow
        Dim Row As DataRow = ItemData.NewRow
        JS_FixNull(Row)
        Call ItemData.Rows.Add(Row)
        Return Row
    End Function
    Public Function ItemExcel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinishedF_Imp"
            .SqlParaClear()
            ' The import works only on the server side; ItemData is not refreshed here, so the
            ' lines must be loaded again to see the result.
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ItemCalc() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinishedF_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Branch and period come from the current header row; with no rows bound these come
            ' from the placeholder row that ListPosition builds.
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@PeriodID", dr("PeriodID"))
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ItemSet() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spUnfinishedF_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Return .ExecNonTrans()
        End With
    End Function
#End Region
End Class
