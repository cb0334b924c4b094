' Keeps a list of cost budget master records and the detail lines of one record in step with the
' database, passing every call through the shared JS_SVR command object to stored procedures or
' SQL text. ListData holds the master rows and is bound to controls through ListBind. ListPosition
' finds the current row, which ListEdit, ListCopy, ListDel, ListSave, ListExists and DetailLoad
' all act on, so ListLoad must run first. DetailData holds detail lines that DetailLoad or
' CostLoad fill and DetailSave writes back. Each call clears and resets the shared command's type,
' text and parameters before it runs.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class BM_clsCost
    Public Property SessionID As String

    ''' <summary>
    ''' ListExists runs its duplicate check only when this is 2, and ListSave sends it to the save
    ''' procedure unchanged.
    ''' </summary>
    Public Property iSave As Byte

    Public Property IsLoading As Boolean = False

    Public Property MenuID As String                       '当前菜单(用于判断权限)

    Public Property ListBind As BindingSource                  '主数据绑定
    Public Property ListData As New DataTable
    Public Property DetailData As New DataTable

    Public Sub New()
        ListBind = New BindingSource
    End Sub

    ''' <summary>
    ''' With IsTemp True, the first returned row is merged into the current row, matched on MRowID.
    ''' With IsTemp False, the whole result replaces ListData and is rebound.
    ''' </summary>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCost_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)
            '若只刷新当前行则用临时表(IsTemp=True),否则查询结果赋给主表
            If IsTemp Then
                Dim TempData As DataTable = New DataTable
                TempData = .ReturnDataTable
                ' Only the first returned row is used. An empty or missing result leaves the
                ' current row as it is.
                If TempData IsNot Nothing AndAlso TempData.Rows.Count > 0 Then JS_UpdateRow(TempData.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    '装载主记录列表
    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub
    '编辑当前主记录(刷新记录)
    Public Sub ListEdit()
        Dim Current As DataRow = ListPosition()
        ' Doubling the quotes keeps the ID inside the SQL literal, so A'1 becomes 'A''1'.
        Dim _Where As String = " WHERE (B.MRowID='" & Current!MRowID.ToString().Replace("'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    '获取当前记录位置 
    Public Function ListPosition() As DataRow
        ' With no current position, this returns a new detached row with the table's columns, so
        ' callers can read fields without a null check.
        If ListBind.Position < 0 Then Return ListData.NewRow
        Dim Current As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges commits pending changes on the whole table and drops deleted rows. The
        ' recursive call then reads whatever row is current afterwards.
        If Current.RowState = DataRowState.Deleted OrElse Current.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Current = ListPosition()
        End If
        Return Current
    End Function
    '更新主记录
    Public Sub ListRead()
        Dim B As Binding
        ' ListRead commits pending edits, then pushes the row's values out to the bound controls.
        ' ListWrite does the opposite and pushes control values into the row.
        ListBind.EndEdit()
        For Each B In ListBind.CurrencyManager.Bindings
            B.ReadValue()
        Next
    End Sub
    '保存主记录
    Public Sub ListWrite()
        Dim B As Binding
        ListBind.EndEdit()
        For Each B In ListBind.CurrencyManager.Bindings
            B.WriteValue()
        Next
    End Sub
    '新增主记录
    Public Function ListAdd() As DataRow
        ' An empty MRowID marks a row that has not been saved yet. ListSave writes the ID returned
        ' by the server back into it.
        Dim NewRow As DataRow = ListData.NewRow
        With NewRow
            !MRowID = ""
            !BranchID = JS_BranchID
            !PeriodID = JS_PeriodID
            !Memo1 = ""
            !Memo2 = ""
            !CreatorID = JS_LoginID
        End With
        ListData.Rows.Add(NewRow)
        ' Moving to the last row makes the new row current, so ListPosition and the bound controls
        ' pick it up.
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    '复制新主记录
    Public Function ListCopy() As DataRow
        Dim Current As DataRow = ListPosition()
        ' The copy keeps the current row's period and memos, but takes branch and creator from the
        ' session and starts with no ID.
        Dim NewRow As DataRow = ListData.NewRow
        With NewRow
            !MRowID = ""
            !BranchID = JS_BranchID
            !PeriodID = Current!PeriodID
            !Memo1 = Current!Memo1
            !Memo2 = Current!Memo2
            !CreatorID = JS_LoginID
        End With
        ListData.Rows.Add(NewRow)
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function

    '删除主记录(返回删除结果，并未更新DataTable)
    Public Function ListDel() As Boolean
        ' The row is not removed from ListData, so on success the caller must remove it.
        Dim Current As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCost_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Current!MRowID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function
    '保存主记录
    Public Function ListSave() As Boolean
        Dim Current As DataRow = ListPosition()
        Dim OutTable As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCost_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Current!MRowID)
            .SqlParaAdd("@BranchID", Current!BranchID)
            .SqlParaAdd("@PeriodID", Current!PeriodID)
            .SqlParaAdd("@Memo1", Current!Memo1)
            .SqlParaAdd("@Memo2", Current!Memo2)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            OutTable = .ReturnDataTable
        End With
        ' From the first output row, MRowID is stored in the current row, the controls are
        ' refreshed, and IsReturn gives the result. If no rows come back, the result is False and
        ' the row is left untouched.
        If OutTable.Rows.Count > 0 Then
            Current!MRowID = OutTable.Rows(0)!MRowID
            ListRead()
            Return CBool(OutTable.Rows(0)!IsReturn)
        Else
            Return False
        End If
    End Function

    '判重
    Public Function ListExists() As Boolean
        ' Any existing row with the same BranchID and PeriodID counts as a duplicate, whatever its
        ' MRowID.
        If iSave <> 2 Then Return False
        Dim Current As DataRow = ListPosition()
        Dim OutTable As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT PeriodID FROM BM_tblCost
                WHERE (PeriodID=@PeriodID) AND (BranchID=@BranchID)"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", Current!BranchID)
            .SqlParaAdd("@PeriodID", Current!PeriodID)
            OutTable = .ReturnDataTable
        End With
        If OutTable.Rows.Count > 0 Then Return True
        Return False
    End Function
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function
    Public Sub ListPrint()
        ' The print procedure prepares data under this session first. The report, whose ID is
        ' MenuID, is shown only if that call succeeds.
        If Not PrintSP() Then Exit Sub
        Dim A As New JS_ParaFR
        With A
            .ReportID = MenuID
        End With
        MenuFR.ReportShow(A)
    End Sub
    Private Function PrintSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_prtCost"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    '载入明细
    Public Sub DetailLoad()
        Dim Current As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCostDetail_Load"
            .SqlParaClear()
            ' Detail lines belong to the current master row. With no position, the blank row from
            ' ListPosition supplies an empty MRowID.
            .SqlParaAdd("@MRowID", Current!MRowID)
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub
    '保存明细
    Public Function DetailSave() As Boolean
        ' Unchanged rows are marked Added, so lines that were loaded and never edited still carry
        ' a changed state when DetailData reaches TableSave. Deleted rows keep their Deleted
        ' state. For example, with three loaded lines of which one was edited, the two untouched
        ' lines become Added and the edited one stays Modified.
        For I As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(I).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(I).RowState = DataRowState.Unchanged Then
                DetailData.Rows(I).SetAdded()
            End If
            DetailData.Rows(I).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCostDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The last argument names the DetailData column each parameter is taken from.
            ' SessionID has the same value for every line.
            .SqlParaAdd("@AcctID", SqlDbType.VarChar, 20, "AcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@BudgetAmt", SqlDbType.Decimal, 20, "BudgetAmt")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(DetailData)
        End With
    End Function

    '新增明细
    Public Function DetailNew() As DataRow
        ' The new line gets empty codes and a zero amount, and is added straight into DetailData.
        Dim NewRow As DataRow = DetailData.NewRow
        With NewRow
            !AcctID = ""
            !ProjID = ""
            !JobID = ""
            !CostID = ""
            !BudgetAmt = 0
            !Remark = ""
        End With
        DetailData.Rows.Add(NewRow)
        Return NewRow
    End Function
    ''' <summary>
    ''' Replaces DetailData with a result that takes no parameters, so it does not depend on the
    ''' current master row.
    ''' </summary>
    Public Sub CostLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCostDetail_Get"
            .SqlParaClear()
            DetailData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Fills the given combo box with the procedure's result and sets the combo's ComboID and
    ''' MenuID.
    ''' </summary>
    Public Sub ExpAcct(ByVal cbX As JS_ComboX)
        Dim BM_tblExp As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCostDetail_Exp"
            BM_tblExp = .ReturnDataTable
        End With
        With cbX
            .ComboID = "AccountID"
            .MenuID = "CLA" : .DataSource = BM_tblExp
        End With
    End Sub
End Class
