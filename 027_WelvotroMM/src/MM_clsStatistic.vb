' Keeps a header record list and its two detail tables (item lines and employee lines) in sync
' with SQL Server stored procedures, all through the shared JS_Common.JS_SVR command object.
' ListLoad fills ListData behind ListBind, and ListPosition then resolves the header row that
' every other method reads or keys its calls on, mostly through MRowID. The detail tables are
' loaded by that MRowID but saved under SessionID. Each method resets the command type, text and
' parameters before running, so calls must not interleave. Trans must be set before ListLoad,
' ListEdit or ListPrint.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class MM_clsStatistic
    Property SessionID As String
    Property iSave As Byte '0 Tương tự Update, 1 Tìm chứng từ đã có/nếu chứng từ đã có (chọn mới nhất), 2 Tìm chứng từ đã có nếu chứng tồn tại thì báo
    Property Trans As JS_clsTrans
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    Property EmpData As New DataTable
    Property ItemData As New DataTable
    Property ItemBind As New BindingSource
    ''' <summary>
    ''' Runs the find procedure with a caller-built WHERE fragment. In full mode it replaces
    ''' ListData and rebinds it. In temp mode it merges only the first returned row into the current
    ''' header row, keyed on MRowID, and leaves the rest of the list untouched.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatistic_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim tbl As New DataTable
                tbl = .ReturnDataTable
                ' An empty or missing result leaves the current row as it was.
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then JS_Data.JS_UpdateRow(tbl.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    Sub ListEdit()
        Dim drE As DataRow = ListPosition()
        ' Single quotes are doubled so the key stays inside the literal; a key of AB'1 becomes
        ' 'AB''1'.
        Dim _Where As String = " WHERE (W.MRowID='" & drE("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ''' <summary>
    ''' Fills every column the save procedure reads, so a new row can be saved without null checks.
    ''' It appends the row, moves the binding onto it and refreshes the bound controls.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim drE As DataRow = ListData.NewRow()
        With drE
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("MachineID") = ""
            .Item("ShiftID") = ""
            .Item("RunHour") = 0
            .Item("StopHour") = 0
            .Item("IsGroup") = 1
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("CreatorID") = JS_Common.JS_LoginID
            .Item("iApp") = 3 'Vào số liệu máy live
            .Item("iSource") = 0 'Nhập liệu
        End With
        ListData.Rows.Add(drE)
        ' Selects the new row so that ListPosition returns it; this relies on the binding's view
        ' not sorting it away from the end.
        ListBind.MoveLast()
        BindRead()
        Return drE
    End Function
    ''' <summary>
    ''' Deletes on the server only; the local row stays in ListData until the caller removes it or
    ''' reloads.
    ''' </summary>
    Function ListDel() As Boolean
        Dim drE As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatistic_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drE("MRowID"))
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends the current header row with the iSave mode and SessionID. It expects one result row
    ''' carrying the stored MRowID and an IsReturn flag.
    ''' </summary>
    Function ListSave() As Boolean
        Dim tbl As New DataTable
        Dim drE As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatistic_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drE("MRowID"))
            .SqlParaAdd("@DocumentID", drE("DocumentID"))
            .SqlParaAdd("@DocumentDate", drE("DocumentDate"))
            .SqlParaAdd("@Memo1", drE("Memo1"))
            .SqlParaAdd("@Memo2", drE("Memo2"))
            .SqlParaAdd("@ObjectID", drE("ObjectID"))
            .SqlParaAdd("@MachineID", drE("MachineID"))
            .SqlParaAdd("@ShiftID", drE("ShiftID"))
            .SqlParaAdd("@RunHour", drE("RunHour"))
            .SqlParaAdd("@StopHour", drE("StopHour"))
            .SqlParaAdd("@BranchID", drE("BranchID"))
            .SqlParaAdd("@IsGroup", drE("IsGroup"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iApp", drE("iApp"))
            .SqlParaAdd("@iSource", drE("iSource"))
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            tbl = .ReturnDataTable
        End With
        If tbl.Rows.Count > 0 Then
            ' Writes the server's key back, so a row added with an empty MRowID is keyed from here
            ' on and ItemLoad/EmpLoad can find its details.
            drE("MRowID") = tbl.Rows(0)("MRowID")
            BindRead()
            Return CBool(tbl.Rows(0)("IsReturn"))
        Else
            ' An empty result counts as a failed save, and MRowID is left unchanged.
            Return False
        End If
    End Function
    ''' <summary>
    ''' Only the iSave = 2 mode checks for a duplicate DocumentID; every other mode reports no
    ''' duplicate without querying.
    ''' </summary>
    Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim drE As DataRow = ListPosition()
        Dim tbl As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM MM_tblStatistic WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", drE("DocumentID"))
            tbl = .ReturnDataTable
        End With
        If tbl.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Resolves the header row that the other methods act on. With an empty list it returns a new
    ''' detached row, so writes to it never reach ListData.
    ''' </summary>
    Function ListPosition() As DataRow
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted or detached current row is unusable. AcceptChanges commits pending deletions
        ' so those rows leave the table, and the lookup then repeats against the binding's new
        ' current row.
        If (dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached) Then
            ListData.AcceptChanges()
            dr = ListPosition()
        End If
        Return dr
    End Function
    ''' <summary>
    ''' Commits any pending edit, then pushes data-source values into the bound controls. It is used
    ''' after code changes a row directly.
    ''' </summary>
    Sub BindRead()
        ListBind.EndEdit()
        For Each bindCol As Binding In ListBind.CurrencyManager.Bindings
            bindCol.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The reverse of BindRead: it copies control values into the current row before it is read for
    ''' saving.
    ''' </summary>
    Sub BindWrite()
        ListBind.EndEdit()
        For Each bindCol As Binding In ListBind.CurrencyManager.Bindings
            bindCol.WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    ''' <summary>
    ''' The print procedure prepares report data under SessionID. The report viewer opens only if
    ''' that step succeeds, and it uses the transaction ID as both menu and report ID.
    ''' </summary>
    Sub ListPrint()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_prtStatistic"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            If Not .ExecNonQuery Then Return
        End With
        FR.MenuFR.ReportShow(New JS_ParaFR With {.MenuID = Trans.TransID, .ReportID = Trans.TransID, .SessionID = SessionID})
    End Sub
    ''' <summary>
    ''' Copies branch and object from the given production order into the current header. It does
    ''' nothing when the order is not found.
    ''' </summary>
    Sub InfoMO_Get(_MOID As String) 'Lấy thông tin lệnh sản xuất
        Dim mOrder As New MM_clsOrder
        Dim drMO As DataRow = mOrder.ListGet(_MOID)
        If drMO Is Nothing Then Return
        Dim drE As DataRow = ListPosition()
        With drE
            .Item("BranchID") = drMO("BranchID")
            .Item("ObjectID") = drMO("ObjectID")
        End With
        BindRead()
    End Sub
    'ITEM
    Sub ItemLoad()
        Dim drE As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatisticItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drE("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Rows that were loaded and not edited are switched to Added so they carry a pending change
    ''' like edited ones. Deleted rows are left as they are.
    ''' </summary>
    Function ItemSave() As Boolean
        For iRow As Integer = 0 To ItemData.Rows.Count - 1
            With ItemData.Rows(iRow)
                If .RowState = DataRowState.Deleted Then Continue For
                If .RowState = DataRowState.Unchanged Then .SetAdded()
                .EndEdit()
            End With
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatisticItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter here is bound by column name, so TableSave fills it per row from that
            ' column of ItemData.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 10, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 15, "LotID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 20, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@IsScrap", SqlDbType.Bit, 2, "IsScrap")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")

            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 15, "ViewF3ID")
            .SqlParaAdd("@ViewI3ID", SqlDbType.VarChar, 15, "ViewI3ID")

            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 15, "MPMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 15, "MOMRowID")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Fetches item lines for the header's date, object and group flag. With IsAppend the rows are
    ''' merged into the existing lines; otherwise they replace them.
    ''' </summary>
    Sub ItemMO_Get(IsAppend As Boolean) 'Lấy thông tin sản phẩm từ sản xuất
        Dim drE As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatisticItem_GMO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@Date", drE("DocumentDate"))
            .SqlParaAdd("@ObjectID", drE("ObjectID"))
            .SqlParaAdd("@IsGroup", drE("IsGroup"))
            .SqlParaAdd("@IsLoad", 1)
            If IsAppend Then
                Dim tbl = New DataTable
                tbl = .ReturnDataTable()
                ' MissingSchemaAction.Ignore drops result columns that ItemData lacks, so
                ' appending never changes the grid's schema.
                ItemData.Merge(tbl, True, MissingSchemaAction.Ignore)
            Else
                ItemData = .ReturnDataTable
            End If
            ItemBind.DataSource = ItemData
        End With
        ' Nulls are normalised after either path, which covers merged rows as well as a replaced
        ' table.
        JS_Data.JS_FixNull(ItemData)
    End Sub
    ''' <summary>
    ''' Replaces all item lines with rows imported under the current output name; nothing is merged
    ''' with the existing lines.
    ''' </summary>
    Sub ItemExcel()
        Dim drE As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatisticItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
        JS_Data.JS_FixNull(ItemData)
    End Sub
    'EMP
    Sub EmpLoad()
        Dim drE As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatisticEmp_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drE("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            EmpData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Follows the same pattern as ItemSave. It marks unchanged rows Added, skips deleted ones, and
    ''' maps each parameter to its EmpData column.
    ''' </summary>
    Function EmpSave() As Boolean
        For iRow As Integer = 0 To EmpData.Rows.Count - 1
            With EmpData.Rows(iRow)
                If .RowState = DataRowState.Deleted Then Continue For
                If .RowState = DataRowState.Unchanged Then .SetAdded()
                .EndEdit()
            End With
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatisticEmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")

            .SqlParaAdd("@WorkHour", SqlDbType.Decimal, 20, "WorkHour")
            .SqlParaAdd("@IsNone", SqlDbType.Bit, 2, "IsNone")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(EmpData)
        End With
    End Function
    ''' <summary>
    ''' Adds a blank employee line with the defaults the save procedure maps. The line is appended
    ''' to EmpData without moving any binding.
    ''' </summary>
    Function EmpNew() As DataRow
        Dim drE As DataRow = EmpData.NewRow()
        With drE
            .Item("EmpRowID") = ""
            .Item("IsNone") = 0
            .Item("WorkHour") = 0

            .Item("Remark") = ""
        End With
        EmpData.Rows.Add(drE)
        Return drE
    End Function
    ''' <summary>
    ''' Replaces all employee lines with rows imported under the current output name.
    ''' </summary>
    Sub EmpExcel()
        Dim drE As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spStatisticEmp_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            EmpData = .ReturnDataTable
        End With
    End Sub
End Class
