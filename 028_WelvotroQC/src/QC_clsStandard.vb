' Manages QC standard headers in a bound list, plus a detail table for the current header, using
' the shared JS_SVR command object for every database call. ListQuery has two paths: a full load
' that replaces ListData, and a one-row refresh used by ListEdit that merges fresh values into the
' current row by MRowID. Header save, delete and print, and the detail load, work on the row
' ListPosition returns, so the binding must sit on the intended header first. DetailSave sends
' DetailData back with SessionID.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class QC_clsStandard
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte

    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property DetailData As DataTable = New DataTable

    ''' <summary>
    ''' 列表查询
    ''' </summary>
    ''' <param name="_Where">查询条件</param>
    ''' <param name="IsTemp">是=临时单个查询, 否=正常查询</param>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spStandard_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ' In the temporary path only the first returned row is used, copied into the current
            ' row through JS_UpdateRow keyed on MRowID. An empty result leaves the list untouched,
            ' and ListData is not replaced.
            If IsTemp Then
                Dim lData As DataTable = New DataTable
                lData = .ReturnDataTable
                If lData IsNot Nothing AndAlso lData.Rows.Count > 0 Then JS_UpdateRow(lData.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    ''' <summary>
    ''' 加载列表
    ''' </summary>
    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub

    ''' <summary>
    ''' 编辑列表, 刷新最新数据修改
    ''' </summary>
    Public Sub ListEdit()
        Dim lRow As DataRow = ListPosition()
        ' Single quotes in the ID are doubled so the value stays inside the quoted literal, e.g.
        ' A'1 becomes 'A''1'.
        Dim lWhere As String = " WHERE (MRowID='" & lRow.Item("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(lWhere, True)
    End Sub

    ''' <summary>
    ''' 返回列表当前行
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count > 0 Then
            Dim uRow As DataRow = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row triggers AcceptChanges and a recursive call to
            ' pick up the row that is current afterwards.
            If uRow.RowState = DataRowState.Deleted OrElse uRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                uRow = ListPosition()
            End If
            Return uRow
        Else
            ' An empty list yields a new row that is not added to ListData.
            Return ListData.NewRow
        End If
    End Function

    ''' <summary>
    ''' 读取当前行
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each uItem As Binding In ListBind.CurrencyManager.Bindings
            uItem.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' 保存修改到当前行
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each uItem As Binding In ListBind.CurrencyManager.Bindings
            uItem.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' 新增行
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim nRow As DataRow = ListData.NewRow
        With nRow
            ' Defaults avoid DBNull in the key, names and lock flag; MoveLast and ListRead then
            ' show the new row.
            .Item("StandardID") = ""
            .Item("StandardName1") = ""
            .Item("StandardName2") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(nRow)
        ListBind.MoveLast()
        ListRead()
        Return nRow
    End Function

    ''' <summary>
    ''' 复制行
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim cRow As DataRow = ListPosition()
        Dim nRow As DataRow = ListData.NewRow
        With nRow
            ' Only the names come from the current row; the key is left empty and the copy is
            ' unlocked.
            .Item("StandardID") = ""
            .Item("StandardName1") = cRow.Item("StandardName1")
            .Item("StandardName2") = cRow.Item("StandardName2")
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(nRow)
        ListBind.MoveLast()
        ListRead()
        Return nRow
    End Function

    ''' <summary>
    ''' 删除行
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim lRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spStandard_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@StandardID", lRow.Item("StandardID"))
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' 保存行
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim lRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spStandard_Save"
            .SqlParaClear()
            .SqlParaAdd("@StandardID", lRow.Item("StandardID"))
            .SqlParaAdd("@StandardName1", lRow.Item("StandardName1"))
            .SqlParaAdd("@StandardName2", lRow.Item("StandardName2"))
            .SqlParaAdd("@IsLocked", lRow.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            ' Unlike the mode list, the header save also sends SessionID, the same value
            ' DetailSave uses.
            .SqlParaAdd("@SessionID", SessionID)
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' 当前行是否已经存在
    ''' </summary>
    Public Function ListExists() As Boolean
        ' A lookup runs only when iSave = 2; any other value returns False without touching the
        ' database.
        If iSave = 2 Then
            Dim uRow As DataRow = ListPosition()
            Dim uData As DataTable = New DataTable
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT StandardID FROM QC_tblStandard WHERE (StandardID=@StandardID)"
                .SqlParaClear()
                .SqlParaAdd("@StandardID", uRow.Item("StandardID"))
                uData = .ReturnDataTable
            End With
            If uData.Rows.Count > 0 Then Return True Else Return False
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 列表记录数
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            ' Counts the items the binding source exposes, not the raw table rows.
            Return ListBind.Count
        End If
    End Function

    ''' <summary>
    ''' 打印列表
    ''' </summary>
    Public Sub ListPrint()
        Dim lRow As DataRow = ListPosition()
        Dim lPara As JS_ParaFR = New JS_ParaFR
        With lPara
            .ReportID = MenuID
            ' The current StandardID is passed as EntryID along with the menu's report ID.
            .EntryID = CStr(lRow.Item("StandardID"))
        End With
        MenuFR.ReportShow(lPara)
    End Sub

    ''' <summary>
    ''' 明细加载
    ''' </summary>
    Public Sub DetailLoad()
        Dim lRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spStandardDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@StandardID", lRow.Item("StandardID"))
            ' Details are read for the current header's StandardID with IsTemp 0, and the result
            ' replaces DetailData.
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' 保存
    ''' </summary>
    Public Function DetailSave() As Boolean
        For i As Integer = 0 To DetailData.Rows.Count - 1
            ' Deleted rows are skipped, and unchanged rows are marked Added, so rows the user did
            ' not touch still reach TableSave. Example: with three loaded rows and one edited, the
            ' two untouched rows become Added and the edited one stays Modified.
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            Else
                If DetailData.Rows(i).RowState = DataRowState.Unchanged Then DetailData.Rows(i).SetAdded()
                DetailData.Rows(i).EndEdit()
            End If
        Next
        Dim lRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spStandardDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter carries a type, a size and the name of a DetailData column instead of
            ' a value.
            .SqlParaAdd("@Target", SqlDbType.NVarChar, 250, "Target")
            .SqlParaAdd("@Method", SqlDbType.NVarChar, 250, "Method")
            .SqlParaAdd("@Standard", SqlDbType.NVarChar, 250, "Standard")
            .SqlParaAdd("@Margin", SqlDbType.NVarChar, 250, "Margin")
            .SqlParaAdd("@Frequency", SqlDbType.NVarChar, 250, "Frequency")
            .SqlParaAdd("@SamplePer", SqlDbType.Decimal, 18, "SamplePer")
            Return .TableSave(DetailData)
        End With
    End Function

    ''' <summary>
    ''' 添加一行
    ''' </summary>
    Public Function DetailNewRow() As DataRow
        Dim nRow As DataRow = DetailData.NewRow
        With nRow
            .Item("Target") = ""
            .Item("Method") = ""
            .Item("Standard") = ""
            .Item("Margin") = ""
            .Item("Frequency") = ""
            ' Text fields start empty and SamplePer at 0; the row joins DetailData but reaches the
            ' database only through DetailSave.
            .Item("SamplePer") = 0
        End With
        DetailData.Rows.Add(nRow)
        Return nRow
    End Function

    ''' <summary>
    ''' 导入
    ''' </summary>
    Public Sub Excel_Load()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spStandardDetail_Imp"
            .SqlParaClear()
            ' The import result for JS_OutputName replaces DetailData wholesale, so rows added or
            ' edited before the import are dropped.
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable
        End With
    End Sub

End Class
