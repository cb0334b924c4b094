' Two classes back WinForms editing screens for two levels of indicator records, HK_clsIndex4 and
' HK_clsIndex3. Each keeps its rows in ListData and shows them to bound controls through the
' ListBind BindingSource. Finding, saving, deleting, importing, existence checks and printing all
' go through the shared JS_SVR object, with iSave and MenuID passed where the procedure takes
' them. HK_clsIndex4 also loads the HK_tblIndex4Val value rows into DetailData and links them to
' ListData by Index4ID. ListLoad or ListImp must run first to fill ListData and ListBind. ListDel,
' ListSave and ListExists then act on whatever row ListPosition returns, so the binding's current
' position picks the record.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.FR

''' <summary>
''' Keeps the filtered indicator rows together with every value row, joined by the relation built in
''' ListLoad.
''' </summary>
Public Class HK_clsIndex4
    ''' <summary>
    ''' 1.新增,2.修改,3.删除
    ''' </summary>
    Property iSave As Byte

    ''' <summary>
    ''' 模块代码,用于权限判断
    ''' </summary>
    Property MenuID As String

    ''' <summary>
    ''' 数据集
    ''' </summary>
    Private Property ListSet As DataSet

    ''' <summary>
    ''' 主表
    ''' </summary>
    Property ListData As New DataTable

    ''' <summary>
    ''' 细表
    ''' </summary>
    Property DetailData As New DataTable

    ''' <summary>
    ''' 从表
    ''' </summary>
    Property ListBind As New BindingSource

#Region "主表的相关方法"
    ''' <summary>
    ''' 读数据,用于DataGrid控件
    ''' </summary>
    Public Sub ListLoad(ByVal where As String)
        ' udColumn is the parent key in ListData and dColumn is the matching child key in
        ' DetailData.
        Dim udColumn As DataColumn, dColumn As DataColumn

        '读主表
        With JS_SVR
            ' Each call replaces ListData with a fresh result and re-points ListBind at it, so
            ' bound controls follow the new table.
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With

        '读取细表 
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' No filter is applied here, so every value row is read whatever the where text passed
            ' to the indicator query.
            .SqlText = "SELECT * FROM HK_tblIndex4Val ORDER BY Index4ID, ValueID"
            .SqlParaClear()
            DetailData = .ReturnDataTable()
        End With

        '创建主表和细表之间的从属关系
        ListSet = New DataSet
        With ListSet
            .Tables.Clear()
            .Tables.Add(ListData)
            .Tables.Add(DetailData)
            .Relations.Clear()
        End With
        ' Tables(0) is ListData and Tables(1) is DetailData because of the add order above. Both
        ' tables must carry an Index4ID column for the relation to be made.
        udColumn = ListSet.Tables(0).Columns.Item("Index4ID")
        dColumn = ListSet.Tables(1).Columns.Item("Index4ID")
        ' The relation takes no constraints, so value rows of indicators that the filter leaves out
        ' stay without a parent row.
        ListSet.Relations.Add("Detail", udColumn, dColumn, False)
    End Sub

    ''' <summary>
    ''' 增加空记录到主表
    ''' </summary>
    Public Function ListAdd() As DataRow
        ' NewRow gives a detached row with ListData's columns; it joins the table only at Rows.Add
        ' below.
        Dim Row As DataRow = ListData.NewRow

        JS_FixNull(Row)
        With Row
            ' These defaults are assigned after JS_FixNull, so they are the values the new row
            ' carries, whatever JS_FixNull put in those columns.
            .Item("Periodic") = "M"
            .Item("Trend") = "T"
            .Item("MultiRule") = "SUM"
            .Item("ValueRule") = "N"
            .Item("ScoreRule") = "R"
        End With

        ' The bound boxes take the new row, with its defaults, only once it stands in every index of the table (the code's key is also the relation's).
        ListBind.SuspendBinding()
        ListData.Rows.Add(Row)
        ListBind.ResumeBinding()
        ListBind.ResetBindings(False)
        ' MoveLast makes the appended row current, so that ListPosition and ListSave then act on
        ' it while the binding lists rows in table order.
        ListBind.MoveLast()
        Return Row
    End Function

    ''' <summary>
    ''' 复制主表中的当前记录
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim Row As DataRow

        ' JS_CopyRow gets the table and the current row and returns the copy, which is then
        ' unlocked and made current.
        Row = JS_CopyRow(ListData, ListPosition)
        Row.Item("IsLocked") = 0 '确认复制后记录未锁定
        ListBind.MoveLast()
        ' ListRead refreshes the bound controls from the now current copied row.
        ListRead()

        Return Row
    End Function

    ''' <summary>
    ''' 删除主表中的当前记录
    ''' </summary>
    Public Function ListDel() As Boolean
        ' With no current row, ListPosition hands back a fresh row that is not in the table, so
        ' its null-fixed Index4ID is what gets sent.
        Dim Row As DataRow = Me.ListPosition

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", Me.MenuID)
            .SqlParaAdd("@Index4ID", Row.Item("Index4ID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            ' The result is the Boolean from ExecNonTrans. The row stays in ListData here; only
            ' the stored procedure acts on the database.
            Return .ExecNonTrans()
        End With

    End Function

    ''' <summary>
    ''' 保存主表中的当前记录
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim Row As DataRow = Me.ListPosition

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Only the current row is sent. iSave tells the procedure whether to add (1) or modify
            ' (2), and CreatorID is the logged-in user.
            .SqlText = "HK_spIndex4_Save"
            .SqlParaClear()
            .SqlParaAdd("@Index4ID", Row.Item("Index4ID"))
            .SqlParaAdd("@Index4Name1", Row.Item("Index4Name1"))
            .SqlParaAdd("@Index4Name2", Row.Item("Index4Name2"))
            .SqlParaAdd("@Index3ID", Row.Item("Index3ID"))
            .SqlParaAdd("@UMName", Row.Item("UMName"))
            .SqlParaAdd("@Periodic", Row.Item("Periodic"))
            .SqlParaAdd("@Trend", Row.Item("Trend"))
            .SqlParaAdd("@MultiRule", Row.Item("MultiRule"))
            .SqlParaAdd("@ValueRule", Row.Item("ValueRule"))
            .SqlParaAdd("@ScoreRule", Row.Item("ScoreRule"))
            .SqlParaAdd("@Remark", Row.Item("Remark"))
            .SqlParaAdd("@IsLocked", Row.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", Me.iSave)
            .SqlParaAdd("@MenuID", Me.MenuID)
            Return .ExecNonTrans()
        End With

    End Function

    ''' <summary>
    ''' 导入主表的记录
    ''' </summary>
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' ListData is replaced by the import result. DetailData and ListSet stay as the last
            ' ListLoad built them, so the relation still joins the earlier table.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' 判断记录是否存在
    ''' </summary>
    Public Function ListExists() As Boolean
        Dim Row As DataRow, DT As DataTable

        ' The lookup runs only in modify mode. For example, iSave=1 returns False with no query,
        ' and iSave=2 with the Index4ID found in HK_tblIndex4 returns True.
        If iSave <> 2 Then Return False
        Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT Index4ID FROM HK_tblIndex4 WHERE (Index4ID=@Index4ID)"
            .SqlParaClear()
            .SqlParaAdd("@Index4ID", Row.Item("Index4ID"))
            DT = .ReturnDataTable
        End With
        If DT.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 把界面中的数数值读入到内存中
    ''' </summary>
    Public Sub ListRead()
        Dim bin As Binding

        ListBind.EndEdit() '使最后一个控件内容生效
        ' Binding.ReadValue sets each bound control's property from the data source, so the
        ' controls show the current row's values.
        For Each bin In ListBind.CurrencyManager.Bindings
            bin.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' 把内存数据写入到界面上
    ''' </summary>
    Public Sub ListWrite()
        Dim bin As Binding

        ListBind.EndEdit() '使最后一个控件内容生效
        ' Binding.WriteValue takes each bound control's value and writes it to the current row.
        For Each bin In ListBind.CurrencyManager.Bindings
            bin.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' 获取主表中的当前记录,用于删除,保存,修改
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim Row As DataRow

        ' Position is -1 when the binding has no rows. The row returned then is never added to
        ' ListData.
        If ListBind.Position < 0 Then
            Row = ListData.NewRow '新增一行
            JS_FixNull(Row)
        Else
            Row = CType(ListBind.Current, DataRowView).Row
            ' A current row marked Deleted is removed from ListData by AcceptChanges. The
            ' recursive call then reads whichever row the binding makes current, or a fresh row if
            ' the list is now empty.
            If Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Row = Me.ListPosition
            End If
        End If
        Return Row
    End Function

    ''' <summary>
    ''' 获取主表记录数
    ''' </summary>
    Public Function ListCount() As Integer
        ' ListData is a settable property and takes whatever ReturnDataTable returns, so Nothing
        ' is counted as 0 rows.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    ''' <summary>
    ''' 打印主表的记录
    ''' </summary>
    Public Sub ListPrint()
        Dim para As JS_ParaFR

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_prtIndex4"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The report, chosen by MenuID as ReportID, is shown only when the print procedure
            ' returns True.
            If .ExecNonTrans() Then
                para = New JS_ParaFR
                para.ReportID = MenuID
                FR_MenuFR.ReportShow(para)
            End If
        End With
    End Sub
#End Region

    ''' <summary>
    ''' 构造函数
    ''' </summary>
    Public Sub New()
    End Sub

End Class

''' <summary>
''' 数据映像,可以把数据映像到内存表中,实现简单的导入功能
''' </summary>
Public Class HK_clsIndex3
#Region "模块的属性"
    ''' <summary>
    ''' 1.新增,2.修改,3.删除
    ''' </summary>
    Property iSave As Byte

    ''' <summary>
    ''' 模块代码,用于权限判断
    ''' </summary>
    Property MenuID As String
#End Region

#Region "主表的相关方法"
    ''' <summary>
    ''' 主表
    ''' </summary>
    Property ListData As New DataTable

    ''' <summary>
    ''' 从表
    ''' </summary>
    Property ListBind As New BindingSource

    ''' <summary>
    ''' 读数据,用于DataGrid控件
    ''' </summary>
    Public Sub ListLoad(ByVal where As String)
        ' As in HK_clsIndex4, each load replaces ListData and rebinds ListBind. No detail table or
        ' relation is built.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex3_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' 增加空记录到主表
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim Row As DataRow = ListData.NewRow

        JS_FixNull(Row)

        ' Unlike HK_clsIndex4.ListAdd, no defaults are set and binding is not suspended around the
        ' add.
        ListData.Rows.Add(Row)
        ListBind.MoveLast()
        Return Row
    End Function

    ''' <summary>
    ''' 复制主表中的当前记录
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim Row As DataRow

        ' The copy is unlocked, made current with MoveLast and shown through ListRead, the same
        ' steps as HK_clsIndex4.ListCopy.
        Row = JS_CopyRow(ListData, ListPosition)
        Row.Item("IsLocked") = 0 '确认复制后记录未锁定
        ListBind.MoveLast()
        ListRead()

        Return Row
    End Function

    ''' <summary>
    ''' 删除主表中的当前记录
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim Row As DataRow = Me.ListPosition

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex3_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", Me.MenuID)
            ' Index3ID of the current row, or of a fresh unsaved row when the list is empty,
            ' selects the record for HK_spIndex3_Del.
            .SqlParaAdd("@Index3ID", Row.Item("Index3ID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans()
        End With

    End Function

    ''' <summary>
    ''' 保存主表中的当前记录
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim Row As DataRow = Me.ListPosition

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex3_Save"
            .SqlParaClear()
            ' Index2ID links the record to its parent level; iSave and MenuID go to the procedure
            ' just as in HK_clsIndex4.ListSave.
            .SqlParaAdd("@Index3ID", Row.Item("Index3ID"))
            .SqlParaAdd("@Index3Name1", Row.Item("Index3Name1"))
            .SqlParaAdd("@Index3Name2", Row.Item("Index3Name2"))
            .SqlParaAdd("@Index2ID", Row.Item("Index2ID"))
            .SqlParaAdd("@IsLocked", Row.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", Me.iSave)
            .SqlParaAdd("@MenuID", Me.MenuID)
            Return .ExecNonTrans()
        End With

    End Function

    ''' <summary>
    ''' 导入主表的记录
    ''' </summary>
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex3_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The import result replaces ListData, and ListBind is re-pointed at it so bound
            ' controls show the imported rows.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' 判断记录是否存在
    ''' </summary>
    Public Function ListExists() As Boolean
        Dim Row As DataRow, DT As DataTable

        ' As in HK_clsIndex4, the lookup runs only when iSave is 2; other modes return False at
        ' once.
        If iSave <> 2 Then Return False
        Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT Index3ID FROM HK_tblIndex3 WHERE (Index3ID=@Index3ID)"
            .SqlParaClear()
            .SqlParaAdd("@Index3ID", Row.Item("Index3ID"))
            DT = .ReturnDataTable
        End With
        If DT.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 把界面中的数数值读入到内存中
    ''' </summary>
    Public Sub ListRead()
        Dim bin As Binding

        ListBind.EndEdit() '使最后一个控件内容生效
        For Each bin In ListBind.CurrencyManager.Bindings
            bin.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' 把内存数据写入到界面上
    ''' </summary>
    Public Sub ListWrite()
        Dim bin As Binding

        ListBind.EndEdit() '使最后一个控件内容生效
        For Each bin In ListBind.CurrencyManager.Bindings
            bin.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' 获取主表中的当前记录,用于删除,保存,修改
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim Row As DataRow

        ' Same rule as HK_clsIndex4.ListPosition: with no current row, a detached null-fixed row
        ' is returned.
        If ListBind.Position < 0 Then
            Row = ListData.NewRow '新增一行
            JS_FixNull(Row)
        Else
            Row = CType(ListBind.Current, DataRowView).Row
            If Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Row = Me.ListPosition
            End If
        End If
        Return Row
    End Function

    ''' <summary>
    ''' 获取主表记录数
    ''' </summary>
    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    ''' <summary>
    ''' 打印主表的记录
    ''' </summary>
    Public Sub ListPrint()
        Dim para As JS_ParaFR

        ' Unlike HK_clsIndex4.ListPrint, no procedure runs first, so the report named by MenuID is
        ' always shown.
        para = New JS_ParaFR
        para.ReportID = MenuID
        FR_MenuFR.ReportShow(para)
    End Sub
#End Region

    ''' <summary>
    ''' 构造函数
    ''' </summary>
    Public Sub New()
    End Sub

End Class
