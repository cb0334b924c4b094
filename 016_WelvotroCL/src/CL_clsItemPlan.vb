' Manages item plan records (ItemPlanID, two names, MacCateID, UMID and a lock flag) in a
' DataTable bound through a BindingSource. Stored procedures on the shared JS_SVR object handle
' find, delete, save, import and map. ListLoad replaces the whole table, while ListEdit re-queries
' one ID and writes the result into the current row without rebinding. Rows made by ListAdd exist
' only locally until ListSave sends the current row's fields with the login ID and iSave.
' ListPosition decides which row ListEdit, ListDel, ListSave and ListExists act on.
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class CL_clsItemPlan
    Public Property iSave As Byte                           '0编辑,1新增
    Public Property ListData As New DataTable               '分类序时簿
    Public Property ListBind As New BindingSource           '分类绑定源
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListQuery
    ' 作用:队列查询
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPlan_Find"
            .SqlParaClear()
            ' _Where is passed as one string parameter; callers supply a whole clause, such as the
            ' one ListEdit builds.
            .SqlParaAdd("@Where", _Where)
            If IsTemp = True Then
                Dim tTempTable As New DataTable
                tTempTable = .ReturnDataTable
                ' A refresh that returns no table, or an empty one, leaves the current row
                ' untouched.
                If tTempTable IsNot Nothing AndAlso tTempTable.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(tTempTable.Rows(0), ListPosition(), "ItemPlanID")
                End If
            Else
                ListData = .ReturnDataTable
                ' The binding source must follow the new table object, or bound controls would
                ' keep showing the old rows.
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListLoad
    ' 作用:序时簿查询
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListEdit
    ' 作用:刷新数据
    ' 日期:2016-08-22
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Sub ListEdit()
        Dim drList As DataRow = ListPosition()
        ' The ID goes inside a quoted SQL literal, so each single quote is doubled; for an ID A'1
        ' the clause becomes WHERE (ItemPlanID='A''1').
        Dim tTempWhere As String = " WHERE (ItemPlanID='" & Convert.ToString(drList.Item("ItemPlanID")).Replace("'", "''") & "')"
        ListQuery(tTempWhere, True)
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListAdd
    ' 作用:序时簿新增
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Function ListAdd() As DataRow
        ' The new row starts with empty text fields and IsLocked 0, then is appended to the table.
        Dim drTemp As DataRow = ListData.NewRow
        With drTemp
            .Item("ItemPlanID") = ""                    '分类编号
            .Item("ItemPlanName1") = ""                 '分类名称1
            .Item("ItemPlanName2") = ""                 '分类名称2
            .Item("MacCateID") = ""                     '设备类别编号
            .Item("UMID") = ""                          '单位编号
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(drTemp)
        ' MoveLast makes the appended row current, and ListRead shows its values in the bound
        ' controls.
        ListBind.MoveLast()
        ListRead()
        Return drTemp
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListCopy
    ' 作用:序时簿复制
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Function ListCopy() As DataRow
        Dim drTemp As DataRow
        ' The copy is made from the row at the binding's current position; the returned row is
        ' then set to IsLocked 0, whatever the source row held.
        drTemp = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With drTemp
            .Item("IsLocked") = 0
        End With
        ' The binding moves to the last row and the bound controls re-read their values from it.
        ListBind.MoveLast()
        ListRead()
        Return drTemp
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListDel
    ' 作用:序时簿删除
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Function ListDel() As Boolean
        ' With no current row, the detached blank row from ListPosition is used, so the delete is
        ' sent with that row's ItemPlanID value.
        Dim drList As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPlan_Del"
            .SqlParaClear()
            ' Deletion is keyed by ItemPlanID only, and the ExecNonQuery result becomes the
            ' returned Boolean.
            .SqlParaAdd("@ItemPlanID", drList.Item("ItemPlanID"))
            Return .ExecNonQuery
        End With
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListSave
    ' 作用:序时簿保存
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Function ListSave() As Boolean
        ' Values come from the current row as it stands, so edits still held in bound controls are
        ' sent only after ListWrite has pushed them into the row.
        Dim drList As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPlan_Save"
            .SqlParaClear()
            .SqlParaAdd("@ItemPlanID", drList.Item("ItemPlanID"))
            .SqlParaAdd("@ItemPlanName1", drList.Item("ItemPlanName1"))
            .SqlParaAdd("@ItemPlanName2", drList.Item("ItemPlanName2"))
            .SqlParaAdd("@MacCateID", drList.Item("MacCateID"))
            .SqlParaAdd("@UMID", drList.Item("UMID"))
            .SqlParaAdd("@IsLocked", drList.Item("IsLocked"))
            ' Alongside the row's fields, the login ID from JS_Common is sent as creator, and
            ' iSave tells the procedure which save mode applies.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery
        End With
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListImp
    ' 作用:序时簿导入
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Sub ListImp()
        ' The import procedure receives the login ID and JS_Common.JS_OutputName, and the table it
        ' returns becomes the list's contents.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPlan_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Dim tTempTable As DataTable = .ReturnDataTable
            If tTempTable IsNot Nothing Then
                ' Clearing rows and merging keeps the same DataTable object, so ListBind stays
                ' attached to it, and Merge's default schema action adds any result columns that
                ' ListData lacks. If no table comes back, the list keeps its old rows.
                ListData.Rows.Clear()
                ListData.Merge(tTempTable, True)
            End If
        End With
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListMap
    ' 作用:序时簿映射
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Function ListMap() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' The map procedure receives the same JS_OutputName that ListImp uses, and the
            ' ExecNonQuery result is returned as the Boolean.
            .SqlText = "CL_spItemPlan_Map"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListExists
    ' 作用:判断数据是否存在
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Function ListExists() As Boolean
        ' Any iSave other than 2 skips the lookup and reports False.
        If iSave <> 2 Then Return False
        Dim tTempTable As New DataTable
        Dim drlist As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' This is a parameterised text query rather than a stored procedure; any returned row
            ' means the current ItemPlanID is already stored.
            .SqlText = "SELECT ItemPlanID FROM CL_tblItemPlan WHERE (ItemPlanID=@ItemPlanID)"
            .SqlParaClear()
            .SqlParaAdd("@ItemPlanID", drlist.Item("ItemPlanID"))
            tTempTable = .ReturnDataTable
        End With
        If tTempTable.Rows.Count > 0 Then Return True
        Return False
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListRead
    ' 作用:数据读取
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Sub ListRead()
        ' EndEdit commits the current row's pending edit, then each binding reloads its control
        ' from the data source.
        ListBind.EndEdit()
        For Each tTempBind As Binding In ListBind.CurrencyManager.Bindings
            tTempBind.ReadValue()
        Next
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListWrite
    ' 作用:数据写入
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Sub ListWrite()
        ' After pending edits are committed, each binding writes its control value into the
        ' current row's field.
        ListBind.EndEdit()
        For Each tTempBind As Binding In ListBind.CurrencyManager.Bindings
            tTempBind.WriteValue()
        Next
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListPosition
    ' 作用:序时簿当前行
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Function ListPosition() As DataRow
        ' A negative position means no current row, so a detached blank row is returned instead of
        ' the table being touched.
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        End If
        Dim drTemp As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges removes deleted rows and marks every added or modified row unchanged, and
        ' the recursive call then takes the row that is current afterwards.
        If drTemp.RowState = DataRowState.Deleted OrElse drTemp.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            drTemp = ListPosition()
        End If
        Return drTemp
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListCount
    ' 作用:序时簿序号
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Function ListCount() As Integer
        ' A missing table gives 0; otherwise the binding source's count, after any filter, is
        ' returned.
        If ListData Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListPrint
    ' 作用:设备打印
    ' 日期:2016-07-25
    ' 修改:
    '---------------------------------------------------------------------------------------------------------------
    Public Sub ListPrint()
        ' Report ID "CLIP" is the only value set on the parameter object before it goes to
        ' FR.MenuFR.ReportShow.
        Dim tTempPara As New JS_ParaFR
        '-----------------------------------------------------------------------------------
        tTempPara.ReportID = "CLIP"
        FR.MenuFR.ReportShow(tTempPara)
    End Sub
End Class
