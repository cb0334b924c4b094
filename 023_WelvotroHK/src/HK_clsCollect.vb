' Runs a set of stored procedures through the shared JS_SVR command object, keyed by the branch,
' periodic, period, Index4ID, class and value-date filters held in the properties. Each method
' sets the command type and text, clears the parameter list and refills it before its call, so the
' properties must be set first. ListLoad and ListImp replace ListData with the returned table.
' ObjSave sends that table's rows back under SessionID, and ListSave runs the collect save with
' the same filters plus SessionID and the login ID.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs

Public Class HK_clsCollect
    '--变量定义--
    '输出列表
    Public Property ListData As DataTable
    '变量定义
    Public Property SessionID As String
    Public Property BranchID As String
    Public Property Periodic As String
    Public Property PeriodID As String '时段及对象
    Public Property Index4ID As String
    Public Property ClassID As String '1-自定义获取;2-计划获取;3-综合获取
    Public Property ValueDate As Date

    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spCollect_Load"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@Periodic", Periodic)
            .SqlParaAdd("@PeriodID", PeriodID)
            .SqlParaAdd("@Index4ID", Index4ID)
            .SqlParaAdd("@ClassID", ClassID)
            .SqlParaAdd("@ValueDate", ValueDate)
            .SqlParaAdd("@SessionID", "")
            ListData = .ReturnDataTable()
        End With
    End Sub
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spCollectObj_Imp"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@Periodic", Periodic)
            .SqlParaAdd("@PeriodID", PeriodID)
            .SqlParaAdd("@Index4ID", Index4ID)
            .SqlParaAdd("@ClassID", ClassID)
            .SqlParaAdd("@ValueDate", ValueDate)
            ' Unlike ListLoad, this call sends the shared output name and no session parameter.
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable()
        End With
    End Sub

    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spCollect_Del"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@Periodic", Periodic)
            .SqlParaAdd("@PeriodID", PeriodID)
            .SqlParaAdd("@Index4ID", Index4ID)
            .SqlParaAdd("@ClassID", ClassID)
            .SqlParaAdd("@ValueDate", ValueDate)
            ' The result is whatever ExecNonTrans reports; no rows are read back.
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spCollect_Save"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@Periodic", Periodic)
            .SqlParaAdd("@PeriodID", PeriodID)
            .SqlParaAdd("@Index4ID", Index4ID)
            .SqlParaAdd("@ClassID", ClassID)
            .SqlParaAdd("@ValueDate", ValueDate)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
        End With
        ' Success is read from the IsReturn column of the first returned row. An empty result
        ' counts as failure, so a procedure that returns no rows makes ListSave return False.
        If dt.Rows.Count > 0 Then
            Return CBool(dt.Rows(0)("IsReturn"))
        Else
            Return False
        End If
    End Function

    Public Function ObjSave() As Boolean
        Dim i As Integer
        ' Prepares row states before the table save. Deleted rows are left as they are, Unchanged
        ' rows become Added, and EndEdit commits any pending edit on each non-deleted row. With
        ' three rows loaded and one of them edited, all three end as Added or Modified and none
        ' stays Unchanged.
        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ListData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spCollectObj_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Here the fourth argument names the ListData column that feeds each parameter,
            ' alongside its type and size. SessionID is the only fixed value shared by every row.
            .SqlParaAdd("@GMRowID", SqlDbType.VarChar, 20, "GMRowID")
            .SqlParaAdd("@ObjectID", SqlDbType.VarChar, 20, "ObjectID")
            .SqlParaAdd("@ValueID", SqlDbType.VarChar, 10, "ValueID")
            .SqlParaAdd("@ValueX", SqlDbType.Decimal, 18, "ValueX")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
            Return .TableSave(ListData)
        End With
    End Function

End Class
