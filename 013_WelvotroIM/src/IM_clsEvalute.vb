' Keeps a list of price-evaluation documents and the item lines of the current document, binding
' both to form controls through BindingSources. ListLoad fills the header table through the find
' procedure. ListPosition resolves the current header row, and every other header method and
' ItemLoad act on that row. ListSave sends that row to the save procedure and writes the returned
' MRowID back into it. ItemLoad or ItemExcel replace the item table, ItemCalc derives CostUM2 for
' each line, and ItemSave pushes the lines with SessionID rather than MRowID. All database calls
' reuse the shared JS_SVR object, so each one clears its parameters before adding its own.
Imports Welvotro.Libs

''' <summary>
''' 核价单 - 业务处理类
''' </summary>
''' <remarks></remarks>
Public Class IM_clsEvalute
    ' ====================================================================================
    '                               核价单 - 类属性声明
    ' ====================================================================================

#Region "属性"
    ''' <summary>
    ''' 页面标识
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' 单据缩写
    ''' </summary>
    Private Property TransID As String = "IEV"
    ''' <summary>
    ''' 0 - 不保存 1 - 保存
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property iSave As Byte

    ''' <summary>
    ''' ListLoad replaces this table with a new instance and rebinds it, so earlier references to it
    ''' go stale.
    ''' </summary>
    Public Property ListData As New DataTable                       ' 主表数据源
    Public Property ItemData As New DataTable                       ' 单据项数据

    Public Property ListBind As New BindingSource                   ' 主表与窗体的绑定
    Public Property ItemBind As New BindingSource                   ' 单据项与窗体的绑定
#End Region

    ' ====================================================================================
    '                                  以下为主表操作函数
    ' ====================================================================================
    ''' <summary>
    ''' 按条件查询单据集
    ''' </summary>
    ''' <param name="where"></param>
    ''' <param name="isTemp"></param>
    ''' <remarks></remarks>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spEvalute_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@Where", where)

            ' With isTemp the fetched row goes, with the current row and the key column name, to
            ' JS_UpdateRow, and the bound table is not replaced. Without isTemp the whole table is
            ' swapped and the binding position starts over.
            If isTemp = True Then
                Dim returnValue As DataTable = .ReturnDataTable
                If (Not returnValue Is Nothing AndAlso returnValue.Rows.Count > 0) Then
                    JS_UpdateRow(returnValue.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    ''' <summary>
    ''' 按条件查询单据列表
    ''' </summary>
    ''' <param name="where"></param>
    ''' <remarks></remarks>
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    ''' <summary>
    ''' 根据MRowID重新读取单条单据
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ListEdit()
        Dim drvList As DataRow

        drvList = ListPosition()
        ' Single quotes are doubled so the key can sit inside a SQL literal; for example the key
        ' O'B becomes O''B.
        Dim sWhere As String = " WHERE (G.MRowID='" & Replace(drvList("MRowID").ToString(), "'", "''") & "')"
        ListQuery(sWhere, True)
    End Sub
    ''' <summary>
    ''' 新单据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ListAdd() As DataRow
        Dim drvList As DataRow

        drvList = ListData.NewRow
        JS_FixNull(drvList)
        With drvList
            .Item("PeriodID") = JS_PeriodID
            .Item("BranchID") = JS_BranchID
            ' New documents start with iData 1 and iApp 3; ListCopy sets the same iApp but keeps
            ' the source's iData.
            .Item("iData") = 1
            .Item("iApp") = 3
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drvList)

        ' The new row was appended at the end, so MoveLast makes it current before ListRead
        ' refreshes the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return drvList
    End Function
    ''' <summary>
    ''' 复制单据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ListCopy() As DataRow
        Dim drvList As DataRow
        Dim newList As DataRow

        drvList = ListPosition()
        newList = ListData.NewRow
        JS_FixNull(drvList)
        JS_CopyRow(drvList, newList)
        With newList
            ' Clearing MRowID keeps the copy from carrying the source document's key; ListSave
            ' later stores whatever key the procedure returns.
            .Item("MRowID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = 3
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(newList)

        ListBind.MoveLast()
        ListRead()
        Return newList
    End Function
    ''' <summary>
    ''' 删除当前单据
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ListDel() As Boolean
        Dim drvList As DataRow

        drvList = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spEvalute_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drvList("MRowID"))
            ' Returns the result of ExecNonTrans; the row in ListData is left as it is.
            Return .ExecNonTrans

        End With
    End Function
    ''' <summary>
    ''' 保存单据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ListSave() As Boolean
        Dim drvList As DataRow
        Dim dt As New DataTable

        drvList = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spEvalute_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drvList("MRowID"))
            .SqlParaAdd("@PeriodID", drvList("PeriodID"))
            .SqlParaAdd("@BranchID", drvList("BranchID"))
            .SqlParaAdd("@Memo1", drvList("Memo1"))
            .SqlParaAdd("@Memo2", drvList("Memo2"))
            .SqlParaAdd("@iData", drvList("iData"))
            .SqlParaAdd("@iApp", drvList("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            ' The procedure is expected to return a row with MRowID and IsReturn columns.
            dt = .ReturnDataTable
        End With

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            ' Storing the returned key lets later calls such as ItemLoad and ListEdit address the
            ' saved document. If nothing comes back, the row is untouched and the result is False.
            drvList("MRowID") = dt.Rows(0).Item("MRowID")
            ListRead()
            Return CBool(dt.Rows(0).Item("IsReturn"))
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' 确保ListBind.Position所对应的DataRow是正确的
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ListPosition() As DataRow
        Dim drvList As DataRow

        ' With no current position, the method returns a detached row with nulls fixed, so edits
        ' to it never reach ListData.
        If ListBind.Position < 0 Then
            drvList = ListData.NewRow
            JS_FixNull(drvList)
        Else
            drvList = CType(ListBind.Current, DataRowView).Row
            If drvList.RowState = DataRowState.Deleted OrElse drvList.RowState = DataRowState.Detached Then
                ' AcceptChanges drops deleted rows from the table, which moves the binding's
                ' current item. The recursive call then re-reads the position until it lands on a
                ' live row or on none.
                ListData.AcceptChanges()
                drvList = ListPosition()
            End If
        End If

        Return drvList
    End Function
    ''' <summary>
    ''' 将窗体控件的内容读到单据集表头中
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ListRead()
        Dim bd As Binding

        ' EndEdit commits any pending edit on the current item first. ReadValue then sets each
        ' bound control from the data source.
        ListBind.EndEdit()
        For Each bd In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' 将单据集表头的内容写到窗体控件中
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ListWrite()
        Dim bd As Binding

        ' After committing pending edits, WriteValue pushes each control's value into the bound
        ' data row, the reverse of ListRead.
        ListBind.EndEdit()
        For Each bd In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next

    End Sub
    ''' <summary>
    ''' 单据集总数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ListCount() As Integer
        ' Returns 0 only when the BindingSource itself is missing; an empty list yields
        ' ListBind.Count, which is also 0.
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

    ''' <summary>
    ''' 打印单据
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ListPrint()


    End Sub
    ' ====================================================================================
    '                                  以下为单据项操作函数
    ' ====================================================================================

    ''' <summary>
    ''' 按条件读取单据项
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ItemLoad()
        Dim drvList As DataRow

        drvList = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spEvaluteItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drvList("MRowID"))
            ' IsTmp 0 is sent as a fixed value; the lines are fetched for the current header's
            ' MRowID.
            .SqlParaAdd("@IsTmp", 0)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With

    End Sub
    ''' <summary>
    ''' 保存单据项
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ItemSave() As Boolean
        Dim drvItem As DataRow

        ' Every non-deleted row is moved to Added or Modified, so TableSave receives all live
        ' lines, not just the edited ones. Deleted rows are left in their Deleted state.
        For Each drvItem In ItemData.Rows
            If drvItem.RowState = DataRowState.Deleted Then
            Else
                If drvItem.RowState = DataRowState.Unchanged Then
                    drvItem.SetAdded()
                End If
                drvItem.EndEdit()
            End If
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spEvaluteItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is tied by name to a source column of ItemData, with a type and size
            ' for each: text fields of 25 or 250 characters and decimals of size 18.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(ItemData)
        End With

    End Function
    ''' <summary>
    ''' 新增加单据项
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ItemNew() As DataRow
        Dim drvItem As DataRow

        drvItem = ItemData.NewRow
        JS_FixNull(drvItem)
        With drvItem
            ' Both factors start at 1, so after ItemCalc a new line's CostUM2 equals its CostUM1
            ' until Factor2 changes.
            .Item("Factor1") = 1
            .Item("Factor2") = 1
        End With
        ItemData.Rows.Add(drvItem)
        Return drvItem

    End Function
    ''' <summary>
    ''' 重新计算单据项
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ItemCalc()
        Dim drvItem As DataRow

        For Each drvItem In ItemData.Rows
            With drvItem
                ' Only Factor2 enters the result. For example, CostUM1 12.5 with Factor2 2 gives
                ' CostUM2 25.
                .Item("CostUM2") = .Item("CostUM1") * .Item("Factor2")
            End With
        Next
    End Sub
    ''' <summary>
    ''' 从EXCEL里面读取数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spEvaluteItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' Like ItemLoad, this replaces ItemData with the procedure's result for JS_OutputName
            ' and rebinds the form, discarding any lines not yet saved.
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With

    End Sub

End Class
