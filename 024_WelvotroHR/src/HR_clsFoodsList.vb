' Handles the food list and its job-title map through stored procedures and direct SQL. ListData
' holds the rows, and ListBind is the binding source that on-screen controls attach to. ListRead
' and ListWrite move values between those controls and the current row. ListPosition resolves the
' current row for every save, delete, exists and map call. Callers must set iSave and MenuID
' before saving. MapData holds the job-title selections for the current food. MapLoad fills it and
' MapSave writes it back.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class HR_clsFoodsList
    ''' <summary>
    ''' ListLoad and ListExcel replace ListData with a new table and point ListBind at it again, so
    ''' bound controls follow the latest result.
    ''' </summary>
    Property ListData As DataTable = New DataTable()
    Property ListBind As BindingSource = New BindingSource
    Property MapData As DataTable = New DataTable()

    ''' <summary>
    ''' Sent to the save procedure. ListExists only queries the database when this value is 2.
    ''' </summary>
    Property iSave As Byte
    Property MenuID As String

    Public Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsList_Find"
            .SqlParaClear()
            ' The filter text is passed as a procedure parameter, not built into SQL here.
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    '增加行
    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(row)
        ListData.Rows.Add(row)
        ' AcceptChanges marks the new row as Unchanged, so the table no longer counts it as a
        ' pending insert. MoveLast makes the appended row the current one.
        ListData.AcceptChanges()
        ListBind.MoveLast()
        Return row
    End Function

    Public Function ListCopy() As DataRow
        '复制当前行，复制完成后，新的行成为当前行
        Dim row As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        ' The copy's RowID is blanked. ListRead then shows the new current row in the bound
        ' controls.
        row("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function

    ''' <summary>
    ''' Deletes from the database by the current row's FoodsID. ListData itself is left unchanged.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim srow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsList_Del"
            .SqlParaClear()
            .SqlParaAdd("@FoodsID", srow("FoodsID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        ' Values are read from the DataRow, not from the controls. Pending control edits reach the
        ' row only through ListWrite.
        Dim srow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsList_Save"
            .SqlParaClear()
            .SqlParaAdd("@FoodsID", srow("FoodsID"))
            .SqlParaAdd("@FoodsName", srow("FoodsName"))
            .SqlParaAdd("@Price", srow("Price"))
            .SqlParaAdd("@IsGuest", srow("IsGuest"))
            .SqlParaAdd("@IsLocked", srow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With
    End Function

    Public Sub ListExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListExists() As Boolean
        If iSave <> 2 Then  '新增时检测是否存在
            Return False
        End If

        '先写数据
        ListWrite()

        '检测是否存在
        Dim srow As DataRow = ListPosition()
        ' Returns True when the FoodsID just written from the controls already exists in the
        ' table.
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT FoodsID FROM HR_tblFoodsList WHERE (FoodsID=@FoodsID)"
            .SqlParaClear()
            .SqlParaAdd("@FoodsID", srow("FoodsID"))
            Dim dt As DataTable = .ReturnDataTable
            ' A Nothing result or an empty result both count as "not found".
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    '用于从dataTable读取到控件中
    Public Sub ListRead()
        '这一行结束编辑
        ListBind.EndEdit()
        Dim bd As Binding
        For Each bd In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub

    '写数据到dataTable表
    Public Sub ListWrite()
        '这一行结束编辑
        ListBind.EndEdit()
        Dim bd As Binding
        For Each bd In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub

    '返回当前位置
    Public Function ListPosition() As DataRow
        Dim srow As DataRow
        ' With an empty list, Position is -1. A fresh null-fixed row that is not added to ListData
        ' is returned instead, so callers always get a row.
        If ListBind.Position < 0 Then
            srow = ListData.NewRow()
            JS_Data.JS_FixNull(srow)
        Else
            srow = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges removes rows marked Deleted from the table. The recursive call then
            ' reads Current again.
            If srow.RowState = DataRowState.Deleted OrElse srow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                srow = ListPosition()
            End If
        End If
        Return srow
    End Function

    Public Function ListCount() As Integer
        ' A Nothing table counts as 0 rows.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    Public Sub ListPrint()
        Dim _ParaFR As New JS_ParaFR With {.ReportID = "HRFL"}
        Call FR_MenuFR.ReportShow(_ParaFR)
    End Sub

    Public Sub MapLoad()
        Dim srow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsMap_Get"
            .SqlParaClear()
            .SqlParaAdd("@FoodsID", srow("FoodsID"))
            MapData = .ReturnDataTable()
        End With
    End Sub

    Public Function MapSave() As Boolean
        ' Rows marked Deleted are skipped, because SetAdded only works on rows in the Unchanged
        ' state. For example, with three rows that are unchanged, modified and deleted, only the
        ' unchanged row becomes Added. The modified row stays Modified.
        Dim srow As DataRow = ListPosition()
        '在修改之前的状态处理
        For i As Integer = 0 To MapData.Rows.Count - 1
            If MapData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If MapData.Rows(i).RowState = DataRowState.Unchanged Then
                MapData.Rows(i).SetAdded()
            End If
            MapData.Rows(i).EndEdit()
        Next
        '保存修改的记录
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsMap_Save"
            .SqlParaClear()
            ' FoodsID is fixed from the current list row. JobTitleID and Selected are mapped to
            ' source columns, so TableSave supplies their values row by row.
            .SqlParaAdd("@FoodsID", srow("FoodsID"))
            .SqlParaAdd("@JobTitleID", SqlDbType.VarChar, 20, "JobTitleID")
            .SqlParaAdd("@Selected", SqlDbType.Bit, 8, "Selected")
            Return .TableSave(MapData)
        End With
    End Function

    Public Function MapDel() As Boolean
        Dim srow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Removes every map row for the current FoodsID, whatever MapData holds.
            .SqlText = "DELETE FROM HR_tblFoodsMap WHERE (FoodsID=@FoodsID)"
            .SqlParaClear()
            .SqlParaAdd("@FoodsID", srow("FoodsID"))
            Return .ExecNonTrans
        End With
    End Function
End Class
