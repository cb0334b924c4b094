' Manages SexList records (SexID, two names and a lock flag) in a DataTable bound through a
' BindingSource, using stored procedures on the shared JS_SVR object to find, delete and save
' rows. ListLoad replaces the table, while ListAdd and ListCopy add rows locally and move the
' binding to the end. ListSave sends the current row with the login ID. ListPosition picks the row
' that ListDel, ListSave and ListExists act on, and ListRead and ListWrite move values between the
' bound controls and that row.
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class CL_clsSexList
    ''' <summary>
    ''' ListSave does not send iSave; only ListExists reads it, and it queries only when the value
    ''' equals 2.
    ''' </summary>
    Public Property iSave As Byte                                       '0编辑,1新增
    Public Property ListData As New DataTable                           '序时薄
    Public Property ListBind As New BindingSource                       '序时簿绑定源
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListLoad
    ' 作用:序时薄查询
    ' 日期:2014-12-11
    ' 修改:
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub ListLoad(ByVal _Where As String)
        ' The shared JS_SVR's parameters are cleared before @Where is added, so parameters from an
        ' earlier call are not carried into this search.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spSexList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
        End With
        ' ListData is a new table after each load, so the binding source is pointed at it for the
        ' bound controls to follow.
        ListBind.DataSource = ListData
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListAdd
    ' 作用:序时簿新增
    ' 日期:2014-12-11
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Function ListAdd() As DataRow
        ' The new row starts with empty ID and names and IsLocked 0, then is appended to the
        ' table.
        Dim drTemp As DataRow = ListData.NewRow
        With drTemp
            .Item("SexID") = ""                                 '分类编号
            .Item("SexName1") = ""                              '分类名称1
            .Item("SexName2") = ""                              '分类名称2
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(drTemp)
        ' MoveLast makes the appended row current, and ListRead loads its values into the bound
        ' controls.
        ListBind.MoveLast()
        ListRead()
        Return drTemp
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListCopy
    ' 作用:序时簿复制
    ' 日期:2014-05-18
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Function ListCopy() As DataRow
        Dim drTemp As DataRow
        ' The copy is taken from the row at the binding's current position, and the returned row
        ' is set to IsLocked 0 whatever the source held.
        drTemp = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With drTemp
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return drTemp
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListDel
    ' 作用:序时簿删除
    ' 日期:2014-12-11
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Function ListDel() As Boolean
        ' With no current row, ListPosition gives a detached blank row, so the delete is sent with
        ' that row's SexID value.
        Dim drList As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spSexList_Del"
            .SqlParaClear()
            ' Deletion is keyed by SexID only, and the ExecNonQuery result is returned as the
            ' Boolean.
            .SqlParaAdd("@SexID", drList.Item("SexID"))
            Return .ExecNonQuery
        End With
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListSave
    ' 作用:序时簿保存
    ' 日期:2014-12-11
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Function ListSave() As Boolean
        ' The current row's values are sent as they stand, so edits still held in bound controls
        ' reach the database only after ListWrite has pushed them into the row.
        Dim drList As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spSexList_Save"
            .SqlParaClear()
            .SqlParaAdd("@SexID", drList.Item("SexID"))
            .SqlParaAdd("@SexName1", drList.Item("SexName1"))
            .SqlParaAdd("@SexName2", drList.Item("SexName2"))
            .SqlParaAdd("@IsLocked", drList.Item("IsLocked"))
            ' The login ID from JS_Common is sent as creator; no save-mode value is passed here.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListExists
    ' 作用:判断数据是否存在
    ' 日期:2014-05-19
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Function ListExists() As Boolean
        ' Any iSave other than 2 skips the lookup and reports False.
        If iSave <> 2 Then
            Return False
        End If
        Dim drList As DataRow = ListPosition()
        Dim dtTemp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' This is a parameterised text query; any returned row means the current SexID is
            ' already stored.
            .SqlText = "SELECT SexID FROM CL_tblSexList WHERE (SexID=@SexID)"
            .SqlParaClear()
            .SqlParaAdd("@SexID", drList.Item("SexID"))
            dtTemp = .ReturnDataTable
        End With
        If dtTemp.Rows.Count > 0 Then Return True
        Return False
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListRead
    ' 作用:数据读取
    ' 日期:2014-12-11
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub ListRead()
        ' EndEdit commits the pending edit on the current row, then each binding's ReadValue
        ' copies the data source value into its control.
        ListBind.EndEdit()
        For Each tTempBind As Binding In ListBind.CurrencyManager.Bindings
            tTempBind.ReadValue()
        Next
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListWrite
    ' 作用:数据写入
    ' 日期:2014-12-11
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub ListWrite()
        ' After pending edits are committed, WriteValue pushes each control's value into the
        ' current row's field, the reverse of ListRead.
        ListBind.EndEdit()
        For Each tTempBind As Binding In ListBind.CurrencyManager.Bindings
            tTempBind.WriteValue()
        Next
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListPosition
    ' 作用:序时簿当前行
    ' 日期:2014-12-11
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Function ListPosition() As DataRow
        ' An empty table, or a binding with no current row, returns the detached placeholder.
        If ListData.Rows.Count <= 0 OrElse ListBind.Current Is Nothing Then
            Return ListData.NewRow
        End If
        ' The current item of the binding source is a DataRowView, and its underlying row is the
        ' one returned.
        Dim drTemp As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges removes deleted rows and marks added or modified rows unchanged, and the
        ' method calls itself to take the row that is current afterwards.
        If drTemp.RowState = DataRowState.Deleted OrElse drTemp.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            drTemp = ListPosition()
        End If
        Return drTemp
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListCount
    ' 作用:序时簿序号
    ' 日期:2014-12-11
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Function ListCount() As Integer
        ' The count is what the binding source exposes, which respects any filter set on it.
        Return ListBind.Count
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListPrint
    ' 作用:设备打印
    ' 日期:2014-05-18
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub ListPrint()
        ' Report ID "CLHS" is the only value set on the parameter object before it goes to
        ' FR.MenuFR.ReportShow.
        Dim tTempPara As New JS_ParaFR
        '-----------------------------------------------------------------------------------
        tTempPara.ReportID = "CLHS"
        FR.MenuFR.ReportShow(tTempPara)
    End Sub
End Class
