' Maintains the item series list through a DataTable bound to a BindingSource, passing its reads,
' saves, deletes, imports and mappings to stored procedures on the shared JS_SVR object. ListLoad
' replaces the whole table, while ListEdit re-queries only the current row and merges it back in
' place, leaving the binding intact. ListPosition is the common way every action finds its row,
' and the caller-set iSave value travels with each save and decides whether ListExists queries at
' all. ListRead and ListWrite copy values between the bound controls and the table.
Imports Welvotro.Libs

Public Class CL_clsItemSeries
    '==========================================================================================
    '【公用变量】
    '==========================================================================================
    Public Property iSave As Byte                                           '新增修改状态
    Public Property ListData As DataTable = New DataTable                   '主表数据
    Public Property ListBind As BindingSource = New BindingSource           '主表绑定源
    '==========================================================================================
    '【List】列表(List) Add Del Save Map Excel Copy
    '==========================================================================================
    '查询事务
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSeries_Find"           '存储过程名
            .SqlParaClear()                             '存储过程参数列表清空
            .SqlParaAdd("@Where", _Where)               '存储过程参数
            '判断查询方式
            If IsTemp = True Then
                Dim TempData As DataTable = New DataTable
                TempData = .ReturnDataTable             '执行查询，获取表
                If TempData IsNot Nothing Then
                    ' The first returned row, the current list row and the key column SeriesID are
                    ' given to JS_UpdateRow; an empty result leaves the current row as it was.
                    If TempData.Rows.Count > 0 Then JS_UpdateRow(TempData.Rows(0), ListPosition, "SeriesID")
                End If
            Else
                ' A full query swaps in a new table, so the binding source must be pointed at it
                ' again.
                ListData = .ReturnDataTable             '执行查询，获取表
                ListBind.DataSource = ListData          '表加载到数据绑定源
            End If
        End With
    End Sub
    '加载主表
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    '编辑主表，获取单行
    Public Sub ListEdit()
        Dim iRow = ListPosition()
        ' Single quotes are doubled so the id stays a string literal; for example, A'1 becomes
        ' WHERE (SeriesID='A''1').
        Dim _Where As String = " WHERE (SeriesID='" & iRow("SeriesID").ToString().Replace("'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    '新增主表，添加单行
    Public Function ListAdd() As DataRow
        Dim iRow As DataRow = ListData.NewRow       '数据表添加新行
        With iRow
            .Item("SeriesID") = ""
            .Item("SeriesName1") = ""
            .Item("SeriesName2") = ""
            .Item("ItemGrpID") = ""
            .Item("UMID") = ""
            ' New and copied rows both start with IsLocked set to 0.
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(iRow)
        ListBind.MoveLast()                         '绑定源移动到最后行
        ' Each bound control then re-reads the new row's values, so the screen shows the defaults
        ' just set.
        ListRead()                                  '绑定源仅获取值到主表，保证新增行更新
        Return iRow
    End Function
    '复制主表，添加单行
    Public Function ListCopy() As DataRow
        ' The copy is built from the row at the current binding position, and MoveLast below then
        ' makes the last row current.
        Dim iRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With iRow
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()                         '绑定源移动到最后行
        ListRead()                                  '绑定源仅获取值到主表，保证新增行更新
        Return iRow
    End Function
    '删除主表
    Public Function ListDel() As Boolean
        Dim iRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSeries_Del"
            .SqlParaClear()
            .SqlParaAdd("@SeriesID", iRow("SeriesID"))
            Return .ExecNonQuery         '返回影响行数
        End With
    End Function
    '保存主表
    Public Function ListSave() As Boolean
        Dim iRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSeries_Save"
            .SqlParaClear()
            .SqlParaAdd("@SeriesID", iRow("SeriesID"))
            .SqlParaAdd("@SeriesName1", iRow("SeriesName1"))
            .SqlParaAdd("@SeriesName2", iRow("SeriesName2"))
            .SqlParaAdd("@ItemGrpID", iRow("ItemGrpID"))
            .SqlParaAdd("@UMID", iRow("UMID"))
            .SqlParaAdd("@IsLocked", iRow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' iSave goes to the procedure along with the row values, so the same call covers the
            ' states the caller signals through it.
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery         '返回影响行数
        End With
    End Function
    '导入Excel到主表
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSeries_Imp"   '存储过程名
            .SqlParaClear()                             '存储过程参数列表清空
            .SqlParaAdd("@CreatorID", JS_LoginID)       '存储过程参数
            .SqlParaAdd("@OutputName", JS_OutputName)   '存储过程参数
            Dim TempData As DataTable = .ReturnDataTable  '调用过程
            If TempData IsNot Nothing Then
                ' Clearing and then merging keeps the same ListData object, so ListBind stays
                ' attached without rebinding.
                ListData.Rows.Clear()
                ListData.Merge(TempData, True)
            End If
        End With
    End Sub
    '映射Excel到主表
    Public Function ListMap() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSeries_Map"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    '==========================================================================================
    '【Find】功能查询
    '==========================================================================================
    '检查主表是否存在
    Public Function ListExists() As Boolean
        ' Only when iSave is 2 is the database checked; any other value gives False without a
        ' query.
        If iSave <> 2 Then Return False
        Dim Temp As DataTable = New DataTable
        Dim iRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' SeriesID is passed as a parameter here rather than joined into the text, so quotes
            ' need no doubling.
            .SqlText = "SELECT SeriesID FROM CL_tblItemSeries WHERE (SeriesID=@SeriesID)"
            .SqlParaClear()
            .SqlParaAdd("@SeriesID", iRow("SeriesID"))
            Temp = .ReturnDataTable
        End With
        If Temp.Rows.Count > 0 Then Return True Else Return False
    End Function
    '==========================================================================================
    '【Read】数据绑定源读取到数据表
    '==========================================================================================
    '绑定源保存到主表
    Public Sub ListRead()
        ListBind.EndEdit()
        ' Each binding re-reads its value from the data source, bringing the controls in line with
        ' the table.
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub
    '==========================================================================================
    '【Write】数据表写入到数据绑定源
    '==========================================================================================
    '主表写入到绑定源 
    Public Sub ListWrite()
        ListBind.EndEdit()
        ' Each binding writes its control's value into the current row of the table.
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub
    '==========================================================================================
    '【Position】数据表定位和获取记录数
    '==========================================================================================
    '定位数据表行数
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        Else
            Dim iRow As DataRow = CType(ListBind.Current, DataRowView).Row
            '删除行时退出一次，防止绑定源定位索引更新会出错
            If iRow.RowState = DataRowState.Deleted OrElse iRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                iRow = ListPosition()
            End If
            Return iRow
        End If
    End Function
    '获取主表记录总数
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        ' Counts the rows the binding source exposes rather than ListData.Rows.
        Return ListBind.Count
    End Function
    '==========================================================================================
    '【Print】打印和预览
    '==========================================================================================
    '报表打印
    Public Sub ListPrint()
        Dim iPara As JS_ParaFR = New JS_ParaFR
        With iPara
            ' Printing asks only for report id CLID, with no row or filter from this list.
            .ReportID = "CLID"
        End With
        FR.MenuFR.ReportShow(iPara)
    End Sub
End Class
