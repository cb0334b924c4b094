' Holds the picture rows of one item in a DataTable bound through a BindingSource. It loads them,
' adds blank rows locally, and deletes or saves the current row through stored procedures on the
' shared JS_SVR object. ItemID must be set before ListLoad or ListAdd, since both read it.
' ListPosition supplies the row that ListDel and ListSave send, so the binding's position decides
' which picture is affected. ListRead and ListWrite move values between the bound controls and
' that row.
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class CL_clsItemPic
    Public Property ItemID As String                            '物品编号
    Public Property ListData As New DataTable                   '序时簿
    Public Property ListBind As New BindingSource               '序时簿绑定源
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListLoad
    ' 作用:物品图号查询
    ' 日期:2016-08-19
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------
    Public Sub ListLoad()
        ' Each call on the shared JS_SVR sets the command type and text, then clears the parameter
        ' list so parameters left from an earlier call are not sent with this one.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPic_Get"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", ItemID)
            ListData = .ReturnDataTable
        End With
        ' ListData now refers to a new table, so the binding source is pointed at it; otherwise
        ' bound controls would keep showing the previous table's rows.
        ListBind.DataSource = ListData
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListAdd
    ' 作用:物品图号新增
    ' 日期:2016-08-19
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------
    Public Function ListAdd() As DataRow
        ' The new row gets iRowID 0 and the current ItemID, with an empty ColorID and no picture,
        ' before it is appended to the table.
        Dim drTemp As DataRow = ListData.NewRow
        With drTemp
            .Item("iRowID") = 0
            .Item("ItemID") = ItemID
            .Item("ColorID") = ""
            .Item("Picture") = Nothing
        End With
        ListData.Rows.Add(drTemp)
        ' Moving to the last row makes the new row current, and ListRead then loads its defaults
        ' into the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return drTemp
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListDel
    ' 作用:物品图号删除
    ' 日期:2016-08-19
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------
    Public Function ListDel() As Boolean
        ' With no current row, ListPosition returns a detached blank row, so the delete is sent
        ' with whatever iRowID a new row holds.
        Dim drList As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPic_Del"
            .SqlParaClear()
            ' Rows are deleted by iRowID alone, and the result of ExecNonQuery is returned as this
            ' method's Boolean.
            .SqlParaAdd("@iRowID", drList.Item("iRowID"))
            Return .ExecNonQuery
        End With
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListSave
    ' 作用:物品图号保存
    ' 日期:2016-08-19
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------
    Public Function ListSave(ByVal _Image As Image) As Boolean
        Dim drList As DataRow = ListPosition()
        ' The image is turned into a byte array; when that yields Nothing, SqlBinary.Null is sent
        ' so the parameter carries a database NULL.
        Dim bytes() As Byte = JS_Funs.JS_File2Byte(_Image)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPic_Save"
            .SqlParaClear()
            ' The save is keyed by the current row's ItemID and ColorID, not by its iRowID.
            .SqlParaAdd("@ItemID", drList.Item("ItemID"))
            .SqlParaAdd("@ColorID", drList.Item("ColorID"))
            .SqlParaAdd("@Picture", IIf(bytes Is Nothing, SqlTypes.SqlBinary.Null, bytes))
            Return .ExecNonQuery
        End With
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListRead
    ' 作用:数据读取
    ' 日期:2016-07-25
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------
    Public Sub ListRead()
        ' EndEdit commits any pending edit on the current row first; each binding's ReadValue then
        ' copies the data source value into its control property.
        ListBind.EndEdit()
        For Each tTempBind As Binding In ListBind.CurrencyManager.Bindings
            tTempBind.ReadValue()
        Next
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListWrite
    ' 作用:数据写入
    ' 日期:2016-07-25
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------
    Public Sub ListWrite()
        ' After pending edits are committed, WriteValue pushes each control's value back into its
        ' bound field, the reverse of ListRead.
        ListBind.EndEdit()
        For Each tTempBind As Binding In ListBind.CurrencyManager.Bindings
            tTempBind.WriteValue()
        Next
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListPosition
    ' 作用:当前行对象
    ' 日期:2016-07-25
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------
    Public Function ListPosition() As DataRow
        ' A negative position means there is no current row; the row made by NewRow is returned
        ' detached and is never added to ListData.
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        End If
        Dim drTemp As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted or detached current row cannot be used. AcceptChanges removes deleted rows and
        ' marks added or modified rows unchanged, and the method then calls itself to take
        ' whatever row is current afterwards.
        If drTemp.RowState = DataRowState.Deleted OrElse drTemp.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            drTemp = ListPosition()
        End If
        Return drTemp
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 函数名:ListCount
    ' 作用:记录总行数
    ' 日期:2016-07-25
    ' 修改:
    '--------------------------------------------------------------------------------------------------------------
    Public Function ListCount() As Integer
        ' A missing table counts as zero rows; otherwise the count is what the binding source
        ' exposes, which respects any filter set on it.
        If ListData Is Nothing Then
            Return 0
        End If
        Return ListBind.Count
    End Function
End Class
