' Loads, edits and saves bonus records through stored procedures on the shared `JS_SVR` object,
' and keeps each employee's bonus detail lines for the selected record. The list side holds the
' records in `ListData` behind `ListBind`, and `ListPosition` is the way every method reaches the
' current record. The detail side reads that record's `MRowID` or `DepartID` to load, generate or
' import rows into `DetailData`. `DetailSave` then posts those rows under `SessionID`. Printing
' first runs a preparation procedure with the same `SessionID` before showing the report for
' `MenuID`.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Windows.Forms
Imports Welvotro.FR

Public Class HK_clsBonus
    Property SessionID As String
    Property MenuID As String
    Property iSave As Byte
    '#Region "List对象"
    Property ListData As New DataTable          '绑定集合
    Property ListBind As New BindingSource      '绑定集合
    ''' <summary>
    ''' With `isTemp` set, only the first returned row is used and it is merged into the current row
    ''' by `MRowID`, then the method exits. This keeps `ListData` and the binding position;
    ''' otherwise the whole table is replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spBonus_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            '临时一笔;
            If isTemp Then
                Dim table As DataTable = .ReturnDataTable
                '更新数据
                If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                    JS_UpdateRow(table.Rows(0), Me.ListPosition, "MRowID")
                End If
                Exit Sub
            End If
            '列表查询
            Me.ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    '查询
    Public Sub ListLoad(where As String)
        Me.ListQuery(where, False)
    End Sub
    '重新查询当前笔
    Public Sub ListEdit()
        Dim row As DataRow = Me.ListPosition
        ' Single quotes are doubled so the key stays inside the SQL literal; for example ab'c
        ' becomes 'ab''c'.
        Dim where As String = " WHERE (K.MRowID='" & Convert.ToString(row("MRowID")).Replace("'", "''") & "')"
        '重查数据
        ListQuery(where, True)
    End Sub
    '新增
    Public Function ListAdd() As DataRow
        ' New records default to Periodic "M", to the current period for both `PeriodID1` and
        ' `PeriodID2`, and to `IsPIT` = 1. The row is then made current and the bound controls are
        ' refreshed from it.
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)
        With row
            .Item("Periodic") = "M"
            .Item("PeriodID1") = JS_PeriodID
            .Item("PeriodID2") = JS_PeriodID
            .Item("IsPIT") = 1  'DEFAULT
            .Item("MenuID") = MenuID
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(row)
        Me.ListBind.MoveLast()
        Me.ListRead()
        Return row
    End Function
    '复制
    Public Function ListCopy() As DataRow
        Dim rowSour As DataRow = Me.ListPosition
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)
        JS_CopyRow(rowSour, row)
        With row
            ' The key is blanked so the copy does not carry its source record's `MRowID`; every
            ' other column comes from the source.
            .Item("MRowID") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(row)
        Me.ListBind.MoveLast()
        Me.ListRead()
        Return row
    End Function
    '删除
    Public Function ListDel() As Boolean
        Dim row As DataRow = Me.ListPosition
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spBonus_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    '执行保存
    Public Function ListSave() As Boolean
        Dim row As DataRow = Me.ListPosition
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spBonus_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@BranchID", row("BranchID"))
            .SqlParaAdd("@DepartID", row("DepartID"))
            .SqlParaAdd("@Memo1", row("Memo1"))
            .SqlParaAdd("@Memo2", row("Memo2"))
            .SqlParaAdd("@Periodic", row("Periodic"))
            .SqlParaAdd("@PeriodID1", row("PeriodID1"))
            .SqlParaAdd("@PeriodID2", row("PeriodID2"))
            .SqlParaAdd("@IsAdv", row("IsAdv"))
            .SqlParaAdd("@IsPIT", row("IsPIT"))
            .SqlParaAdd("@IsOut", row("IsOut"))

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            ' The procedure's first result row carries the record's `MRowID`, which is written
            ' back to the current row, and `IsReturn`, which becomes the result. An empty result
            ' gives False and leaves the row untouched.
            Dim table As DataTable = .ReturnDataTable()
            '保存成功
            If table.Rows.Count > 0 Then
                row("MRowID") = table.Rows(0)("MRowID")
                ' This refreshes the bound controls so they show the key just written back.
                Me.ListRead()
                Return table.Rows(0)("IsReturn")
            Else
                Return False
            End If
        End With
    End Function
    '获取当前行
    Public Function ListPosition() As DataRow
        ' With no current position, a fresh row is returned that is never added to `ListData`, so
        ' changes to it are not kept. If the current row is deleted or detached, pending changes
        ' are accepted, which drops it, and the lookup runs again on the new current row.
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
    '读所有控件内容更新至表
    Public Sub ListRead()
        ' `EndEdit` commits the pending edit first. `ReadValue` then loads each bound control from
        ' the data source.
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    '写入所有控件
    Public Sub ListWrite()
        ' `WriteValue` pushes each bound control's value back into the data source, after
        ' `EndEdit` has committed the pending edit.
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    '总笔数
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    '报表
    Public Sub ListPrint()
        ' The report is shown only when the preparation procedure succeeds for this `SessionID`
        ' and output name.
        If Not RunSP() Then Exit Sub
        Dim para As New JS_ParaFR With {.ReportID = MenuID}
        FR_MenuFR.ReportShow(para)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_prtBonus"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
    '#End Region

    '#Region "明细对象"
    Property DetailData As New DataTable            '明细集合
    '明细查询
    Public Sub DetailLoad()
        Dim row As DataRow = Me.ListPosition
        '查询
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spBonusDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub
    Public Function DetailSave() As Boolean
        ' Unchanged rows are marked Added so they carry a pending change alongside new and edited
        ' rows. Deleted rows are skipped because `SetAdded` throws on any state other than
        ' Unchanged.
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spBonusDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' These parameters name source columns of `DetailData` rather than values, so each
            ' detail row supplies its own values.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@SalaryBonus", SqlDbType.Decimal, 18, "SalaryBonus")
            .SqlParaAdd("@BonusScr", SqlDbType.Decimal, 18, "BonusScr")
            .SqlParaAdd("@BonusInc", SqlDbType.Decimal, 18, "BonusInc")
            .SqlParaAdd("@BonusAmt", SqlDbType.Decimal, 18, "BonusAmt")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")

            Return .TableSave(DetailData)
        End With
    End Function
    Public Function DetailNew() As DataRow
        Dim row As DataRow = DetailData.NewRow
        JS_FixNull(row)
        DetailData.Rows.Add(row)
        Return row
    End Function
    '自动生成明细
    Public Sub Detail_Get(_Date1 As Date, _Date2 As Date)
        ' Replaces `DetailData` with rows computed for the current record's `DepartID` over the
        ' `_Date1` to `_Date2` range; any unsaved detail rows are discarded.
        Dim row As DataRow = Me.ListPosition
        '计算
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spBonusDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@DepartID", row("DepartID"))
            .SqlParaAdd("@Date1", _Date1)
            .SqlParaAdd("@Date2", _Date2)
            DetailData = .ReturnDataTable
        End With
    End Sub
    Public Sub Detail_Excel()
        Dim row As DataRow = Me.ListPosition
        '计算
        With JS_SVR
            ' Replaces `DetailData` with the rows the import procedure returns for
            ' `JS_OutputName`.
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spBonusDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable
        End With
    End Sub
    '#End Region


End Class
