' Keeps a list of goal records and three detail tables for the current record, and moves them
' between bound controls and stored procedures through the shared JS_SVR command object. ListLoad
' fills ListData and rebinds ListBind. ListPosition resolves the current row, and the edit, save,
' delete, detail-load and existence-check calls all read that row. Index4Load fetches Index4Data
' and then EmpData and ObjData for that row, and each detail save sends its whole table tagged
' only with SessionID. Callers set MenuID, SessionID and ISave before the server calls that pass
' them.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

Public Class HK_clsGoal
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property ISave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    ''' <summary>
    ''' The three detail tables are replaced by new DataTable objects on each load or import, so
    ''' anything holding the old instance stops seeing updates.
    ''' </summary>
    Public Property Index4Data As DataTable
    Public Property EmpData As DataTable
    Public Property ObjData As DataTable
    ''' <summary>
    ''' Creating empty tables up front keeps the properties from being Nothing before the first
    ''' load, so ListCount, ListPosition and the New row calls can run early.
    ''' </summary>
    Public Sub New()
        ListBind = New BindingSource
        ListData = New DataTable
        Index4Data = New DataTable
        EmpData = New DataTable
        ObjData = New DataTable
    End Sub
#Region "ListData: Trường, Cột"
    ''' <summary>
    ''' With isTemp False the result replaces ListData. With isTemp True, ListData and the binding
    ''' stay as they are, and only the first returned row goes to JS_UpdateRow together with the
    ''' current row and the key column name "MRowID".
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoal_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            ' An empty or Nothing result in the refresh path leaves the current row unchanged.
            If isTemp Then
                Dim tblData As DataTable = .ReturnDataTable
                If tblData IsNot Nothing Then
                    If tblData.Rows.Count > 0 Then
                        JS_UpdateRow(tblData.Rows(0), ListPosition, "MRowID")
                    End If
                End If
            Else
                ' The binding source has to be pointed at the new table, or bound controls would
                ' keep showing the replaced one.
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        Call ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim rowData As DataRow = ListPosition()
        ' Single quotes are doubled so a key like ab'c becomes 'ab''c' inside the literal, and the
        ' condition selects only the current row for the refresh.
        Dim where As String = " WHERE (H.MRowID='" & Replace(rowData.Item("MRowID").ToString(), "'", "''") & "')"
        Call ListQuery(where, True)
    End Sub
    ''' <summary>
    ''' Fills default period, branch, approval and creator values, appends the row, then moves to
    ''' the last position so ListPosition returns it and ListRead pushes it to the controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim rowData As DataRow = ListData.NewRow
        JS_FixNull(rowData)
        With rowData
            .Item("Periodic") = "M"
            .Item("PeriodID") = JS_PeriodID
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = 3
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(rowData)
        ListBind.MoveLast()
        Call ListRead()
        Return rowData
    End Function
    ''' <summary>
    ''' Copies every column of the current row, then blanks MRowID so the copy carries no key of its
    ''' source, and resets iApp, iClosed and CreatorID.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim rowFrom As DataRow = ListPosition()
        Dim rowData As DataRow = ListData.NewRow
        JS_FixNull(rowData)
        JS_CopyRow(rowFrom, rowData)
        With rowData
            .Item("MRowID") = ""
            .Item("iApp") = 3
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(rowData)
        ListBind.MoveLast()
        Call ListRead()
        Return rowData
    End Function
    ''' <summary>
    ''' Deletes only on the server by the current MRowID and returns the ExecNonTrans result;
    ''' ListData itself is not touched here.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim rowData As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoal_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowData.Item("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Sends the current row's fields to the save procedure. When it returns a row, that row's
    ''' MRowID is written back, so a newly added row receives its key, and IsReturn becomes the
    ''' result. An empty result returns False without touching the row.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim rowData As DataRow = ListPosition()
        Dim tblData As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoal_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowData.Item("MRowID"))
            .SqlParaAdd("@Memo1", rowData.Item("Memo1"))
            .SqlParaAdd("@Memo2", rowData.Item("Memo2"))
            .SqlParaAdd("@Periodic", rowData.Item("Periodic"))
            .SqlParaAdd("@PeriodID", rowData.Item("PeriodID"))
            .SqlParaAdd("@BranchID", rowData.Item("BranchID"))
            .SqlParaAdd("@ClassID", rowData.Item("ClassID"))
            .SqlParaAdd("@iApp", rowData.Item("iApp"))
            ' CreatorID is taken from the current login, not from the value stored in the row.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", ISave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            tblData = .ReturnDataTable
        End With
        If tblData.Rows.Count > 0 Then
            rowData.Item("MRowID") = tblData.Rows(0).Item("MRowID")
            Call ListRead()
            Return CBool(tblData.Rows(0).Item("IsReturn"))
        End If
        Return False
    End Function
    ''' <summary>
    ''' With no current item (Position below zero, for example an empty list), a detached row with
    ''' JS_FixNull applied is returned, so callers can read columns without a row existing in the
    ''' table.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim rv As DataRow
        If ListBind.Position < 0 Then
            rv = ListData.NewRow
            JS_FixNull(rv)
        Else
            rv = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row cannot be read usefully. AcceptChanges drops
            ' deleted rows, then the recursive call picks the new current item.
            If rv.RowState = DataRowState.Deleted OrElse rv.RowState = DataRowState.Detached Then
                ' AcceptChanges also sets every other added or modified row in ListData to
                ' Unchanged.
                ListData.AcceptChanges()
                rv = ListPosition()
            End If
        End If
        Return rv
    End Function
    ' Ánh xạ dữ liệu từ bindings xuống control
    Public Sub ListRead()
        Dim binding As Binding
        ' EndEdit commits any pending edit on the current item before each binding reads the data
        ' source into its control.
        ListBind.EndEdit()
        For Each binding In ListBind.CurrencyManager.Bindings
            binding.ReadValue()
        Next
    End Sub
    ' Ánh xạ dữ liệu từ control về bindings
    Public Sub ListWrite()
        Dim binding As Binding
        ListBind.EndEdit()
        ' Each binding pushes its control's value into the bound column of the current item.
        For Each binding In ListBind.CurrencyManager.Bindings
            binding.WriteValue()
        Next
    End Sub
    ' Số phần tử trong ListData
    Public Function ListCount() As Integer
        ' Reports 0 when ListBind has been set to Nothing; otherwise it gives the count of items
        ' the binding source exposes.
        Return If(ListBind Is Nothing, 0, ListBind.Count)
    End Function
    ''' <summary>
    ''' The report is shown only if the print procedure for this session succeeds, and MenuID
    ''' selects the report.
    ''' </summary>
    Public Sub ListPrint()
        If Not RunSP() Then Exit Sub
        Dim para As New JS_ParaFR With {.ReportID = MenuID}
        FR_MenuFR.ReportShow(para)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_prtGoal"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
#End Region
#Region "Index4Data: Cột"
    ''' <summary>
    ''' All three detail tables are loaded for the current master MRowID, in the order Index4Data,
    ''' EmpData, ObjData.
    ''' </summary>
    Public Sub Index4Load()
        Dim rowData As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoalIndex4_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowData.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            Index4Data = .ReturnDataTable
        End With
        Call EmpLoad()
        Call ObjLoad()
    End Sub
    Public Function Index4Save() As Boolean
        Dim i As Integer
        For i = 0 To Index4Data.Rows.Count - 1
            If Index4Data.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' SetAdded is valid only on Unchanged rows, which this condition ensures; Modified
            ' rows keep their state.
            If Index4Data.Rows(i).RowState = DataRowState.Unchanged Then Index4Data.Rows(i).SetAdded()
            Index4Data.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoalIndex4_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@Index4ID", SqlDbType.VarChar, 20, "Index4ID")
            .SqlParaAdd("@ValueG4", SqlDbType.Decimal, 18, "ValueG4")
            .SqlParaAdd("@ScoreG4", SqlDbType.Decimal, 18, "ScoreG4")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(Index4Data)
        End With
    End Function
    ''' <summary>
    ''' Appends a blank row with JS_FixNull defaults and returns it for the caller to fill.
    ''' </summary>
    Public Function Index4New() As DataRow
        Dim rowData As DataRow = Index4Data.NewRow
        JS_FixNull(rowData)
        Index4Data.Rows.Add(rowData)
        Return rowData
    End Function
    ''' <summary>
    ''' Replaces Index4Data with the rows the import procedure returns for JS_OutputName; EmpData
    ''' and ObjData are not reloaded.
    ''' </summary>
    Public Sub Index4_Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoalIndex4_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Index4Data = .ReturnDataTable
        End With
    End Sub
#End Region
#Region "EmpData: Cột"
    Private Sub EmpLoad()
        Dim rowData As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoalEmp_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowData.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            EmpData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Follows the Index4Save pattern: deleted rows are skipped, unchanged rows are marked Added,
    ''' and EmpRowID and Ratio are mapped from columns.
    ''' </summary>
    Public Function EmpSave() As Boolean
        Dim i As Integer
        For i = 0 To EmpData.Rows.Count - 1
            If EmpData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If EmpData.Rows(i).RowState = DataRowState.Unchanged Then EmpData.Rows(i).SetAdded()
            EmpData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoalEmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@Ratio", SqlDbType.Decimal, 18, "Ratio")
            Return .TableSave(EmpData)
        End With
    End Function
    Public Function EmpNew() As DataRow
        Dim rowData As DataRow = EmpData.NewRow
        JS_FixNull(rowData)
        ' A new employee row starts with Ratio 1.
        rowData.Item("Ratio") = 1
        EmpData.Rows.Add(rowData)
        Return rowData
    End Function
    ''' <summary>
    ''' Asks the server which rows clash for the current master's MRowID, ClassID and period. If any
    ''' come back, they are shown in a modal grid and the result is True; otherwise it is False.
    ''' </summary>
    Public Function EmpErrors() As Boolean
        Dim rowMaster As DataRow = ListPosition()
        Dim tblData As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoalEmp_Exs"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", rowMaster.Item("MRowID"))
            .SqlParaAdd("@ClassID", rowMaster.Item("ClassID"))
            .SqlParaAdd("@Periodic", rowMaster.Item("Periodic"))
            .SqlParaAdd("@PeriodID", rowMaster.Item("PeriodID"))
            tblData = .ReturnDataTable
        End With
        If tblData.Rows.Count > 0 Then
            Dim frm As New AP_frmShowData
            With frm
                .GridID = "HGEERR"
                .Msg = "Những nhân viên này đã có đăng ký nhận KQ mục tiêu trong kỳ."
                .Data = tblData
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
#End Region
#Region "ObjData: Cột"
    ''' <summary>
    ''' Unlike the other detail loads, this one also passes the master ClassID.
    ''' </summary>
    Private Sub ObjLoad()
        Dim rowData As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoalObj_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowData.Item("MRowID"))
            .SqlParaAdd("@ClassID", rowData.Item("ClassID"))
            .SqlParaAdd("@IsTemp", 0)
            ObjData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Follows the Index4Save pattern, mapping only ObjectID from each row.
    ''' </summary>
    Public Function ObjSave() As Boolean
        Dim i As Integer
        For i = 0 To ObjData.Rows.Count - 1
            If ObjData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ObjData.Rows(i).RowState = DataRowState.Unchanged Then ObjData.Rows(i).SetAdded()
            ObjData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoalObj_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ObjectID", SqlDbType.VarChar, 20, "ObjectID")
            Return .TableSave(ObjData)
        End With
    End Function
    Public Function ObjNew() As DataRow
        Dim rowData As DataRow = ObjData.NewRow
        JS_FixNull(rowData)
        ObjData.Rows.Add(rowData)
        Return rowData
    End Function
    ''' <summary>
    ''' Mirrors EmpErrors with the object check procedure and grid.
    ''' </summary>
    Public Function ObjErrors() As Boolean
        Dim rowMaster As DataRow = ListPosition()
        Dim tblData As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spGoalObj_Exs"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", rowMaster.Item("MRowID"))
            .SqlParaAdd("@ClassID", rowMaster.Item("ClassID"))
            .SqlParaAdd("@Periodic", rowMaster.Item("Periodic"))
            .SqlParaAdd("@PeriodID", rowMaster.Item("PeriodID"))
            tblData = .ReturnDataTable
        End With
        If tblData.Rows.Count > 0 Then
            Dim frm As New AP_frmShowData
            With frm
                .GridID = "HGOERR"
                .Msg = "Những đối tượng này đã có đăng ký mục tiêu trong kỳ."
                .Data = tblData
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
#End Region
End Class
