' Two classes manage an item's lots and a list of cost entries. Each keeps a DataTable exposed
' through a BindingSource that form controls bind to, and runs find, save, delete and import
' through stored procedures on the shared JS_SVR command object. ListLoad fills the table. ListAdd
' or ListCopy appends a row and pushes it into the controls, and BindWrite or ListWrite copies
' control values back into the row. ListPosition then resolves the current row that ListSave,
' ListDel and ListEdit send or refresh. Each method resets command type, text and parameters on
' JS_SVR before executing, so settings from an earlier call do not carry over.
Imports System.Windows.Forms
Imports DevExpress.Utils.Menu
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.SVR

''' <summary>
''' Lots belong to one item: ItemID is stamped on each row made by ListAdd, and iSave is passed
''' unchanged to the save procedure.
''' </summary>
Public Class CL_clsItemLot
    Property ItemID As String = ""
    Property iSave As Byte
    Property ListData As New DataTable
    Property ListBind As New BindingSource

    '-------------------------------------
    '-----------------查询-----------------
    '-------------------------------------

    Private Sub ListQuery(ByVal _Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemLot_Find"

            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)


            If IsTemp = True Then
                '修改一行数据
                Dim tmpData As New DataTable
                tmpData = .ReturnDataTable

                If tmpData IsNot Nothing AndAlso tmpData.Rows.Count > 0 Then
                    JS_UpdateRow(tmpData.Rows(0), ListPosition, "LotID")
                End If
            Else
                '重新加载列表
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal _Where As String)
        '读取列表
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        '重新加载当前记录
        Dim CurRow As DataRow = ListPosition()
        ' Single quotes in the key are doubled so the literal survives inside the WHERE text, e.g.
        ' A'1 becomes (LotID='A''1').
        Dim _FindWhere As String = " WHERE (LotID='" & Replace(CurRow("LotID").ToString(), "'", "''") & "')"
        ListQuery(_FindWhere, True)
    End Sub

    '------------------------------------------
    '----------------增删查改-------------------
    '------------------------------------------
    Function ListAdd() As DataRow
        ' 添加函数
        Dim _Rows As DataRow = ListData.NewRow()
        ' Every column gets a value so the new row holds no DBNull. An empty LotID marks it as
        ' unsaved, which makes ListSave assign a key; MfdDate starts today and ExpDate at
        ' JS_EndDate.
        With _Rows
            _Rows.Item("LotID") = ""
            _Rows.Item("LotNo") = ""
            _Rows.Item("ItemID") = ItemID
            _Rows.Item("ObjMfdID") = ""
            _Rows.Item("MfdDate") = Today
            _Rows.Item("ExpDate") = JS_EndDate
            _Rows.Item("Width") = 0
            _Rows.Item("Lenght") = 0
            _Rows.Item("QtyKg") = 0
            _Rows.Item("GrM1") = 0
            _Rows.Item("GrM2") = 0
            _Rows.Item("Weave") = ""
            _Rows.Item("KgfL") = 0
            _Rows.Item("KgfW") = 0
            _Rows.Item("ElasticityL") = 0
            _Rows.Item("ElasticityW") = 0
            _Rows.Item("FiberW") = 0
            _Rows.Item("FiberL") = 0
            _Rows.Item("Fiber") = 0
            _Rows.Item("Error1") = 0
            _Rows.Item("Error2") = 0
            _Rows.Item("Staff") = ""
            _Rows.Item("Contents") = ""
            _Rows.Item("Pack") = ""
            _Rows.Item("IsLocked") = 0
        End With
        ' 添加行
        ListData.Rows.Add(_Rows)

        ' 当前行定位
        ListBind.MoveLast()
        ' 读取到界面
        BindRead()
        Return _Rows
    End Function

    Function ListCopy() As DataRow
        ' 复制函数
        Dim _Rows As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With _Rows
            _Rows.Item("LotID") = ""
            _Rows.Item("LotNo") = ""
            _Rows.Item("IsLocked") = 0
        End With
        ' 读取到界面
        BindRead()
        ' 当前行定位
        ListBind.MoveLast()
        Return _Rows
    End Function

    Sub BindRead()
        ' 读取到界面
        Dim ctl As Binding
        ' Pushes the current row's values into every bound control; BindWrite below does the
        ' reverse. ListSave reads only the row, so control edits reach the database only after
        ' BindWrite.
        For Each ctl In ListBind.CurrencyManager.Bindings
            ctl.ReadValue()
        Next
    End Sub

    Sub BindWrite()
        ' 读取到数据表
        Dim ctl As Binding
        For Each ctl In ListBind.CurrencyManager.Bindings
            ctl.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' If nothing is current (Position &lt; 0), a new row that was never added to ListData is
    ''' returned, and callers then send its default values. A deleted or detached current row is
    ''' dropped by AcceptChanges and the lookup is repeated against the changed list.
    ''' </summary>
    Function ListPosition() As DataRow
        ' 获取当前定位行
        If ListBind.Position < 0 Then
            Return ListData.NewRow()
        End If
        Dim _Rows As DataRow = CType(ListBind.Current, DataRowView).Row
        ' 已删除的就刷新
        If _Rows.RowState = DataRowState.Deleted OrElse _Rows.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Return ListPosition()
        End If
        Return _Rows
    End Function

    Function ListDel() As Boolean
        Dim H As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemLot_Del"
            .SqlParaClear()
            .SqlParaAdd("@LotID", H.Item("LotID"))
            ' The result of ExecNonQuery is returned as the Boolean outcome of the delete.
            Return .ExecNonQuery()
        End With
    End Function

    Function ListSave() As Boolean
        ' 保存函数，保存到数据库
        Dim H As DataRow = ListPosition()
        Dim _TempData As New DataTable
        ' A new (or copied) lot, still without a key, gets its own here; the save inserts or updates by it.
        ' The bound boxes read it back, so the next save's BindWrite keeps it.
        If H.Item("LotID").Equals("") Then H.Item("LotID") = JS_NewID() : BindRead()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemLot_Save"
            .SqlParaClear()
            .SqlParaAdd("@LotID", H.Item("LotID"))
            .SqlParaAdd("@LotNo", H.Item("LotNo"))
            .SqlParaAdd("@ItemID", H.Item("ItemID"))
            .SqlParaAdd("@ObjMfdID", H.Item("ObjMfdID"))
            .SqlParaAdd("@MfdDate", H.Item("MfdDate"))
            .SqlParaAdd("@ExpDate", H.Item("ExpDate"))
            .SqlParaAdd("@Width", H.Item("Width"))
            .SqlParaAdd("@Lenght", H.Item("Lenght"))
            .SqlParaAdd("@QtyKg", H.Item("QtyKg"))
            .SqlParaAdd("@GrM1", H.Item("GrM1"))
            .SqlParaAdd("@GrM2", H.Item("GrM2"))
            .SqlParaAdd("@Weave", H.Item("Weave"))
            .SqlParaAdd("@KgfL", H.Item("KgfL"))
            .SqlParaAdd("@KgfW", H.Item("KgfW"))
            .SqlParaAdd("@ElasticityL", H.Item("ElasticityL"))
            .SqlParaAdd("@ElasticityW", H.Item("ElasticityW"))
            .SqlParaAdd("@FiberW", H.Item("FiberW"))
            .SqlParaAdd("@FiberL", H.Item("FiberL"))
            .SqlParaAdd("@Fiber", H.Item("Fiber"))
            .SqlParaAdd("@Error1", H.Item("Error1"))
            .SqlParaAdd("@Error2", H.Item("Error2"))
            .SqlParaAdd("@Staff", H.Item("Staff"))
            .SqlParaAdd("@Contents", H.Item("Contents"))
            .SqlParaAdd("@Pack", H.Item("Pack"))
            .SqlParaAdd("@IsLocked", H.Item("IsLocked"))
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' The procedure answers with a table whose first row's IsReturn column is the save
            ' result; a Nothing table counts as failure.
            _TempData = .ReturnDataTable()
        End With
        If _TempData Is Nothing Then
            Return False
        End If
        Return _TempData.Rows(0).Item("IsReturn")
    End Function

    Sub ListImp()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemLot_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' Like ListLoad, the import result replaces ListData and is rebound.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With

    End Sub

    Function ListExists() As Boolean
        ' 检查记录名是否已存在
        Dim H As DataRow = ListPosition()
        Dim dtExists As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Looks for the same LotNo under the same item but a different LotID, so re-saving a
            ' lot never matches itself. E.g. lot X has LotNo 7; editing lot Y to LotNo 7 finds X
            ' and returns True.
            .SqlText = "SELECT LotID FROM CL_tblItemLot WHERE ((LotNo=@LotNo) AND (ItemID=@ItemID) AND (LotID<>@LotID))"
            .SqlParaClear()
            .SqlParaAdd("@LotID", H.Item("LotID"))
            .SqlParaAdd("@LotNo", H.Item("LotNo"))
            .SqlParaAdd("@ItemID", H.Item("ItemID"))
            dtExists = .ReturnDataTable()
        End With
        If dtExists.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    Function ListCount() As Integer
        ' 当前行数
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

End Class

''' <summary>
''' Cost entries follow the same pattern keyed by CostID. CostID is not generated on save, the save
''' result comes from ExecNonQuery, and import merges into the existing table instead of replacing
''' it.
''' </summary>
Public Class CL_clsCostList
    Property iSave As Byte
    Property ListData As New DataTable
    Property ListBind As New BindingSource

    Private Sub ListQuery(ByVal _Where As String, IsTemp As Boolean)
        ' 查询函数
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spCostList_Find"

            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            If IsTemp = True Then
                '修改一行数据
                Dim tmpData As New DataTable
                tmpData = .ReturnDataTable

                If tmpData IsNot Nothing AndAlso tmpData.Rows.Count > 0 Then
                    ' Matches the refreshed row by the CostID column.
                    JS_UpdateRow(tmpData.Rows(0), ListPosition, "CostID")
                End If
            Else
                '重新加载列表
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal _Where As String)
        '读取列表
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        '重新加载当前记录
        Dim CurRow As DataRow = ListPosition()
        Dim _FindWhere As String = " WHERE (CostID='" & Replace(CurRow("CostID").ToString(), "'", "''") & "')"
        ListQuery(_FindWhere, True)
    End Sub

    '------------------------------------------
    '----------------增删查改-------------------
    '------------------------------------------
    Function ListAdd() As DataRow
        ' 添加函数
        Dim _Rows As DataRow = ListData.NewRow()
        With _Rows
            _Rows.Item("CostID") = ""
            _Rows.Item("CostName1") = ""
            _Rows.Item("CostName2") = ""
            _Rows.Item("IsLocked") = 0
        End With
        ' 添加行
        ListData.Rows.Add(_Rows)

        ' 当前行定位
        ListBind.MoveLast()
        ' 读取到界面
        ListRead()
        Return _Rows
    End Function

    Function ListCopy() As DataRow
        ' 复制函数
        Dim _Rows As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With _Rows
            ' Only IsLocked is reset; the copy keeps the source's CostID and names.
            _Rows.Item("IsLocked") = 0
        End With
        ' 当前行定位
        ListBind.MoveLast()
        ' 读取到界面
        ListRead()
        Return _Rows
    End Function


    Function ListDel() As Boolean
        Dim H As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spCostList_Del"

            .SqlParaClear()
            .SqlParaAdd("@CostID", H.Item("CostID"))
            Return .ExecNonQuery()
        End With
    End Function

    Function ListSave() As Boolean
        ' 保存函数，保存到数据库
        Dim H As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spCostList_Save"
            .SqlParaClear()
            .SqlParaAdd("@CostID", H.Item("CostID"))
            .SqlParaAdd("@CostName1", H.Item("CostName1"))
            .SqlParaAdd("@CostName2", H.Item("CostName2"))
            .SqlParaAdd("@IsLocked", H.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            ' No result table is read here; the ExecNonQuery outcome is the save result.
            Return .ExecNonQuery()
        End With
    End Function

    Sub ListImp()
        ' 导入函数

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spCostList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim newData As DataTable = .ReturnDataTable()
            ' ListData keeps the same instance: its rows are cleared and the import merged in, so
            ' the BindingSource stays attached without rebinding. A Nothing result leaves the
            ' existing rows as they were.
            If Not newData Is Nothing Then
                ListData.Rows.Clear()
                ListData.Merge(newData, True)
            End If
        End With

    End Sub

    Function ListExists() As Boolean
        ' The check only runs when iSave is 2; other modes return False without querying.
        If iSave <> 2 Then
            Return False
        End If
        ' 检查记录名是否已存在
        Dim H As DataRow = ListPosition()
        Dim dtExists As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Matches the key exactly without excluding the current row, so any stored record with
            ' this CostID counts as existing.
            .SqlText = "SELECT CostID FROM CL_tblCostList WHERE (CostID=@CostID)"
            .SqlParaClear()
            .SqlParaAdd("@CostID", H.Item("CostID"))
            dtExists = .ReturnDataTable()
        End With
        If dtExists.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Sub ListRead()
        ' 读取到界面
        ListBind.EndEdit()

        Dim ctl As Binding
        For Each ctl In ListBind.CurrencyManager.Bindings
            ctl.ReadValue()
        Next
    End Sub

    Sub ListWrite()
        ' 读取到数据表
        ListBind.EndEdit()
        Dim ctl As Binding
        For Each ctl In ListBind.CurrencyManager.Bindings
            ctl.WriteValue()
        Next
    End Sub


    Function ListPosition() As DataRow
        ' 获取当前定位行
        If ListData.Rows.Count <= 0 Then
            Return ListData.NewRow()
        End If
        Dim _Rows As DataRow = CType(ListBind.Current, DataRowView).Row

        ' 已删除的就刷新
        If _Rows.RowState = DataRowState.Deleted OrElse _Rows.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Return ListPosition()
        End If

        Return _Rows
    End Function

    Function ListCount() As Integer
        ' 当前行数
        If ListData Is Nothing Then
            Return 0
        Else
            ' Counts every row in the table, including rows filtered out of the binding view and
            ' deleted rows not yet accepted.
            Return ListData.Rows.Count
        End If
    End Function

    Sub ListPrint()
        ' Builds report parameters with ReportID "CLC" and hands them to FR.MenuFR.ReportShow.
        Dim H As New JS_ParaFR With {.ReportID = "CLC"}
        FR.MenuFR.ReportShow(H)
    End Sub

End Class
