' Wraps one property list and its value rows for data-bound screens, keeping each in a DataTable
' behind its own BindingSource. ListLoad fills the list first, and DetailLoad then fetches the
' values for whichever list row is current, so the detail always follows the list's position. Each
' database call sets up the shared JS_SVR object (command type, text, cleared then added
' parameters) before it runs, so calls must not interleave. Saving and deleting act only on the
' current detail row, and the Excel import runs on the server without reloading DetailData.
Imports Welvotro.Libs

Public Class CL_clsItemPro
    '==========================================================================================
    '【变量】公用变量
    '==========================================================================================
    Public Property ListData As DataTable = New DataTable                   '主表数据
    Public Property DetailData As DataTable = New DataTable                 '明细数据
    Public Property ListBind As BindingSource = New BindingSource           '主表绑定源
    Public Property DetailBind As BindingSource = New BindingSource         '明细绑定源
    '==========================================================================================
    '【List】列表(List) Add Del Save Map Excel Copy
    '==========================================================================================
    '加载主表
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Only properties whose ProperID begins with L are loaded, so a list row added
            ' elsewhere with another prefix will not show here.
            .SqlText = "SELECT * FROM CL_tblItemPro WHERE (ProperID Like 'L%') ORDER BY ProperID"
            .SqlParaClear()
            ' A new table replaces ListData on every load, so the binding source is pointed at it
            ' again on the next line.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    '获取列表单行
    Public Function ListPosition() As DataRow
        Dim iRow As DataRow
        ' A negative position means nothing is current, so an unattached row is returned instead
        ' of Nothing and callers can still read columns from it.
        If ListBind.Position < 0 Then
            iRow = ListData.NewRow
            JS_FixNull(iRow)
        Else
            iRow = CType(ListBind.Current, DataRowView).Row
            '删除行时退出一次，防止绑定源定位索引更新会出错
            If iRow.RowState = DataRowState.Deleted OrElse iRow.RowState = DataRowState.Detached Then
                ' AcceptChanges drops rows marked Deleted from the table, which moves the binding
                ' source's current item; the call then looks again for the row now current.
                ListData.AcceptChanges()
                iRow = ListPosition()
            End If
        End If
        Return iRow
    End Function
    '==========================================================================================
    '【Detail】明细(Detail)
    '==========================================================================================
    '加载明细
    Public Sub DetailLoad()
        ' With no current list row, the ProperID sent below comes from the unattached row
        ' ListPosition builds.
        Dim iRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemProV_Load"
            .SqlParaClear()
            .SqlParaAdd("@ProperID", iRow("ProperID"))
            DetailData = .ReturnDataTable
            DetailBind.DataSource = DetailData
        End With
    End Sub
    '导入Excel到明细
    Public Sub Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemProV_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' DetailData is left as it was, so DetailLoad must run again to show imported rows.
            .ExecNonQuery()                            '调用存储过程
        End With
    End Sub
    '绑定源保存到明细数据表
    Public Sub DetailRead()
        ' EndEdit commits any pending edit to the table before each bound control re-reads its
        ' value from the data source.
        DetailBind.EndEdit()
        For Each Bind As Binding In DetailBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub
    '明细数据表写入到绑定源
    Public Sub DetailWrite()
        ' After the pending edit is committed, each control's value is pushed into the current row
        ' of DetailData.
        DetailBind.EndEdit()
        For Each Bind As Binding In DetailBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub
    '获取明细单行
    Public Function DetailPosition() As DataRow
        If DetailBind.Position < 0 Then
            Return DetailData.NewRow
        Else
            ' The binding position is used as a direct index into DetailData.Rows.
            Return DetailData.Rows(DetailBind.Position)
        End If
    End Function
    '删除明细数据行
    Public Function DetailDel() As Boolean
        Dim iRow = DetailPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemProV_Del"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRow("iRowID"))
            ' A row-count result becomes False for 0 and True for any other number.
            Return .ExecNonQuery()
        End With
    End Function
    '添加明细记录
    Public Function DetailAdd() As DataRow
        Dim iRow As DataRow = DetailData.NewRow       '新建行对象
        With iRow                                     '添加默认值
            .Item("ValueID") = "" 'ValueID
            .Item("ValueName1") = ""
            .Item("ValueName2") = ""
            .Item("CodeID") = ""
        End With
        DetailData.Rows.Add(iRow)
        ' MoveLast makes the row just added the current one, so DetailPosition and DetailSave pick
        ' it up next.
        DetailBind.MoveLast()
        Return iRow
    End Function
    '保存明细
    Public Function DetailSave() As Boolean
        ' The owning ProperID is taken from the current list row and the values from the current
        ' detail row, so both positions must point at the intended records.
        Dim iList = ListPosition()
        Dim iRow = DetailPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemProV_Save"   '存储过程名
            .SqlParaClear()
            .SqlParaAdd("@ProperID", iList("ProperID"))
            .SqlParaAdd("@ValueID", iRow("ValueID"))
            .SqlParaAdd("@ValueName1", iRow("ValueName1"))
            .SqlParaAdd("@ValueName2", iRow("ValueName2"))
            .SqlParaAdd("@CodeID", iRow("CodeID"))
            Return .ExecNonQuery
        End With
    End Function
End Class
