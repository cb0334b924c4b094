' Maintains a table of ranks (class, rank ID, name, score and bonus rate) shown through a
' `BindingSource`. It uses the same current-row, control-sync and stored-procedure pattern on
' `JS_SVR` as the bonus list. `ListLoad` fills and binds `ListData`, and `ListPosition` picks the
' row that delete, save and existence checks act on. `iSave` is passed to the save procedure and
' also decides whether `ListExists` queries at all.
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class HK_clsRanList
#Region "List对象"
    Property iSave As Byte
    Property MenuID As String
    Property ListData As New DataTable          '绑定集合
    Property ListBind As New BindingSource      '绑定集合
    '查询
    Public Sub ListLoad(where As String)
        ' The filter text goes to the procedure as a parameter; the result replaces `ListData` and
        ' rebinds it.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRankList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    '新增
    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        Return row
    End Function
    '复制
    Public Function ListCopy() As DataRow
        ' The copy is made by `JS_CopyRow` from the current row into `ListData`. The key is not
        ' cleared and controls are not refreshed here.
        Dim row As DataRow = JS_CopyRow(Me.ListData, ListPosition)
        ListBind.MoveLast()
        Return row
    End Function
    '删除
    Public Function ListDel() As Boolean
        Dim row As DataRow = Me.ListPosition
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRankList_Del"
            .SqlParaClear()
            .SqlParaAdd("@RankID", row("RankID"))
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
    '执行保存
    Public Function ListSave() As Boolean
        Dim row As DataRow = Me.ListPosition
        ' Unlike the bonus save, this returns only the procedure's success flag and writes nothing
        ' back to the row.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRankList_Save"
            .SqlParaClear()

            .SqlParaAdd("@ClassID", row("ClassID"))
            .SqlParaAdd("@RankID", row("RankID"))
            .SqlParaAdd("@RankName", row("RankName"))
            .SqlParaAdd("@Score1", row("Score1"))
            .SqlParaAdd("@BonusRate", row("BonusRate"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", Me.MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    '是否存在数据
    Public Function ListExists() As Boolean
        ' Existence is checked only when `iSave` is 2; any other value returns False without
        ' querying.
        If iSave <> 2 Then Return False
        With JS_SVR
            Dim row As DataRow = Me.ListPosition
            ' A parameterised text query on `RankID`; one matching row is enough to return True.
            Dim sql As String = "SELECT RankID FROM HK_tblRankList WHERE (RankID=@RankID)"
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .SqlParaAdd("@RankID", row("RankID"))
            Dim table As DataTable = .ReturnDataTable()
            If table.Rows.Count > 0 Then Return True Else Return False
        End With
    End Function
    '读所有控件内容更新至表
    Public Sub ListRead()
        ' Commits the pending edit, then reloads each bound control from the data source.
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    '写入所有控件
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    '获取当前行
    Public Function ListPosition() As DataRow
        ' With no current position, a fresh row outside `ListData` is returned. A deleted or
        ' detached current row is removed by accepting changes, and the lookup is repeated.
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow
            JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If
        Return row
    End Function
    '总笔数
    Public Function ListCount() As Integer
        Return ListBind.Count
    End Function
    '报表
    Public Sub ListPrint()
        ' The report for `MenuID` is shown directly, with no preparation procedure first.
        Dim para As New JS_ParaFR With {.ReportID = MenuID}
        FR_MenuFR.ReportShow(para)
    End Sub
#End Region
End Class
