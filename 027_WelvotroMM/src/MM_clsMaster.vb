' Manages one master record and its detail tables for a single transaction type, sending every
' read and write through stored procedures or SQL on the shared JS_SVR object. Header rows live in
' ListData behind ListBind, and most header methods act on whatever row ListPosition returns, so
' the binding position decides which record is saved, copied, checked or printed. MRowID,
' SessionID, PRowID, CRowID, iTree and iSave are plain state that callers set before the detail
' loads and saves, which read them instead of taking arguments. Detail save methods first adjust
' row states, then pass the whole table to TableSave with parameters mapped to column names.
Imports Welvotro.Libs
Imports Welvotro.AP

''' <summary>
''' Holds the header list and the detail tables for one record, plus the key and session values the
''' stored procedures need.
''' </summary>
Public Class MM_clsMaster
    Public Property Trans As JS_clsTrans
    Public Property ListData As DataTable 'Danh sách
    Public Property MasterRData As DataTable
    Public Property MasterPData As DataTable
    ''' <summary>
    ''' MasterPView and the three views below start empty and are replaced whenever ItemPLoad or
    ''' ItemPSplit runs, so anything bound to the old view object keeps showing the old view.
    ''' </summary>
    Public Property MasterPView As New DataView
    Public Property ViewPO As New DataView
    Public Property ViewMO As New DataView
    Public Property ViewOO As New DataView
    Public Property ListBind As BindingSource
    Public Property TreeBind As BindingSource
    Public Property SessionID As String
    Public Property MRowID As String
    Public Property iSave As Byte
    Public Property Remark1 As String
    Public Property Remark2 As String
    ''' <summary>
    ''' The tables start empty and have no columns, so ListLoad must run before ListAdd, ListCopy or
    ''' ListPosition touch named columns.
    ''' </summary>
    Public Sub New()
        ListBind = New BindingSource
        TreeBind = New BindingSource
        ListData = New DataTable
        MasterRData = New DataTable
        MasterPData = New DataTable
    End Sub
    ''' <summary>
    ''' With IsTemp false the whole list is replaced and rebound; with IsTemp true only the first
    ''' returned row is handed to JS_UpdateRow together with the current row, and nothing happens
    ''' when the query returns no rows.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaster_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID) 'Người Tạo
            .SqlParaAdd("@TransID", Trans.TransID) 'Loại Phiếu
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim temp As New DataTable
                temp = .ReturnDataTable
                If temp IsNot Nothing AndAlso temp.Rows.Count > 0 Then
                    JS_UpdateRow(temp.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ' Assigning a new table rather than refilling the old one means that anything
                ' holding a reference to the previous ListData keeps the stale rows.
                ListData = .ReturnDataTable 'Lệnh SQL nhận dữ liệu vào biến
                ListBind.DataSource = ListData 'Truyền biến vào ListBind
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        '----Lấy thông tin Master ----------
        ListQuery(_Where, False)
    End Sub
    Public Sub ListEdit()
        ' Refreshes only the current row by filtering on its MRowID; single quotes are doubled
        ' because the key is pasted into the WHERE text, e.g. a key of A'1 becomes 'A''1'.
        Dim drM As DataRow = ListPosition, _Where As String
        _Where = " WHERE (M.MRowID='" & Replace(drM("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ''' <summary>
    ''' Builds a blank header with an empty MRowID, meaning the server has not assigned a key yet;
    ''' ListSave later writes the returned key back into this row.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim drM As DataRow
        drM = ListData.NewRow
        With drM
            .Item("MRowID") = ""
            .Item("MasterID") = ""
            .Item("MasterDate") = JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            ' iApp is 1 when the transaction type has IsApp set and 3 otherwise.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("ProcPer") = 0
            .Item("iColor") = 0
            .Item("iSource") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drM)
        '-- Kết thúc thêm dòng ---
        ListBind.MoveLast()
        ListRead()

        Return drM
    End Function
    ''' <summary>
    ''' Copies only Memo1, Memo2 and iSource from the current row; the key, number, date, branch,
    ''' creator and status fields are reset just as in ListAdd.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim drM As DataRow = ListPosition, drN As DataRow

        drN = ListData.NewRow
        With drN
            .Item("MRowID") = ""
            .Item("MasterID") = ""
            .Item("MasterDate") = JS_CurrentDate
            .Item("Memo1") = drM("Memo1")
            .Item("Memo2") = drM("Memo2")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("ProcPer") = 0
            .Item("iColor") = 0
            .Item("iSource") = drM("iSource")
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drN)
        '-- Kết thúc thêm dòng ---
        ListBind.MoveLast()
        ListRead()

        Return drN
    End Function
    ''' <summary>
    ''' Deletes by the MRowID property, not by the current row, so the caller must set MRowID first;
    ''' the result is whatever ExecNonQuery reports.
    ''' </summary>
    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaster_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends the current row's header fields plus iSave and SessionID; when the procedure returns a
    ''' row, its MRowID is written into the current row so a new record gets its server key.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dt As New DataTable, drM As DataRow = ListPosition
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaster_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drM("MRowID"))
            .SqlParaAdd("@MasterID", drM("MasterID"))
            .SqlParaAdd("@MasterDate", drM("MasterDate"))
            .SqlParaAdd("@Memo1", drM("Memo1"))
            .SqlParaAdd("@Memo2", drM("Memo2"))
            .SqlParaAdd("@BranchID", drM("BranchID"))
            .SqlParaAdd("@TransID", drM("TransID"))
            .SqlParaAdd("@iApp", drM("iApp"))
            .SqlParaAdd("@iSource", drM("iSource"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
            If dt.Rows.Count > 0 Then
                drM("MRowID") = dt.Rows(0)("MRowID")
                ListRead()
                ' IsReturn comes back as an Object and is converted to Boolean on return; an empty
                ' result counts as a failed save.
                Return dt.Rows(0).Item("IsReturn")
            Else
                Return False
            End If
        End With
    End Function
    Public Function ListExists() As Boolean
        ' The duplicate check on MasterID runs only when iSave is 2; for any other value it
        ' reports no duplicate without querying.
        If iSave <> 2 Then Return False
        Dim drM As DataRow, dt As New DataTable

        drM = ListPosition()

        With JS_SVR
            .SqlCmdType = Data.CommandType.Text
            .SqlText = "SELECT MasterID FROM MM_tblMaster WHERE (MasterID=@MasterID)"
            .SqlParaClear()
            .SqlParaAdd("@MasterID", drM("MasterID"))

            dt = .ReturnDataTable
        End With

        ' Any row with the same MasterID counts as a duplicate, including the record's own row if
        ' it is already stored.
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Skips the query when SetupSM.IsOverSO is off; otherwise any returned rows are shown in a
    ''' modal grid and the method returns True, so a caller can stop the save.
    ''' </summary>
    Public Function IsOverSO() As Boolean
        If SetupSM.IsOverSO = False Then Return False
        Dim drM As DataRow = ListPosition
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaster_Over1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", drM("MRowID"))
            dt = .ReturnDataTable()
        End With

        If dt.Rows.Count > 0 Then
            Dim frm As New AP_frmShowData2
            With frm
                .GridID = "MPOSO"
                .Msg = "Một số mặt hàng lập KHTK quá số lượng Đơn hàng. Anh/Chị vui lòng kiểm tra lại."
                .Data = dt
                .ShowDialog()
            End With
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Works like IsOverSO but calls MM_spMaster_Over2 with a different grid; it is gated by the
    ''' same SetupSM.IsOverSO switch.
    ''' </summary>
    Public Function IsOverSM() As Boolean
        If SetupSM.IsOverSO = False Then Return False
        Dim drM As DataRow = ListPosition
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaster_Over2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", drM("MRowID"))
            dt = .ReturnDataTable()
        End With

        If dt.Rows.Count > 0 Then
            Dim frm As New AP_frmShowData2
            With frm
                .GridID = "MPOSM"
                .Msg = "Một số mặt hàng lập KHTK quá số lượng YC TK SX. Anh/Chị vui lòng kiểm tra lại."
                .Data = dt
                .ShowDialog()
            End With
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' With no current position this returns a fresh row that is not in the table, so values
    ''' written to it are never saved or displayed.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row is dropped by AcceptChanges and the lookup is
            ' retried; AcceptChanges also commits every pending change in ListData, so all row
            ' states become Unchanged.
            If dr.RowState = DataRowState.Deleted OrElse _
               dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges() : dr = ListPosition()
            End If
        End If

        Return dr
    End Function
    ''' <summary>
    ''' EndEdit commits any pending edit to the table first; ReadValue then pushes the table values
    ''' back into every bound control.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit() 'Kết thúc cập nhật dữ liệu vào DataTable
        Dim p As Binding
        For Each p In ListBind.CurrencyManager.Bindings
            p.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Pushes each bound control's value into the data source, the opposite direction of ListRead.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim p As Binding
        For Each p In ListBind.CurrencyManager.Bindings
            p.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' Returns 0 instead of failing when ListBind has not been created.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' The report form receives the transaction type, key, number and session of the current
        ' row.
        Dim dr As DataRow = ListPosition
        Dim frm As New MM_prtVoucherMP
        With frm
            .ParaFR.MenuID = Trans.TransID
            .ParaFR.MRowID = dr("MRowID")
            .ParaFR.EntryID = dr("MasterID")
            .ParaFR.SessionID = SessionID
            .ShowDialog()
        End With

    End Sub

#Region "Info"
    ''' <summary>
    ''' Marks the current header as sourced from an order and copies its memos; a memo that already
    ''' holds text is kept, and a DBNull memo is not replaced because it does not equal an empty
    ''' string.
    ''' </summary>
    Public Sub InfoSO_Get(_SOID As String)
        Dim dt As New DataTable, dr As DataRow

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_Get"
            .SqlParaClear()
            .SqlParaAdd("@SOID", _SOID)
            dt = .ReturnDataTable
        End With

        dr = ListPosition()
        With dr
            .Item("iSource") = 1
            If dt.Rows.Count > 0 Then
                If .Item("Memo1").Equals("") Then .Item("Memo1") = dt.Rows(0).Item("Memo1")
                If .Item("Memo2").Equals("") Then .Item("Memo2") = dt.Rows(0).Item("Memo2")
            End If
        End With

        ' AcceptChanges commits the whole list, so these edits and any earlier pending ones show
        ' as Unchanged afterwards.
        ListData.AcceptChanges()
        ListRead()
    End Sub
    ''' <summary>
    ''' Same as InfoSO_Get but reads the source memos through SM_spMaster_Get by the given ID.
    ''' </summary>
    Public Sub InfoSM_Get(_SMID As String)
        Dim dt As New DataTable, dr As DataRow

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMaster_Get"
            .SqlParaClear()
            .SqlParaAdd("@SMID", _SMID)
            dt = .ReturnDataTable
        End With

        dr = ListPosition()
        With dr
            .Item("iSource") = 1
            If dt.Rows.Count > 0 Then
                If .Item("Memo1").Equals("") Then .Item("Memo1") = dt.Rows(0).Item("Memo1")
                If .Item("Memo2").Equals("") Then .Item("Memo2") = dt.Rows(0).Item("Memo2")
            End If
        End With

        ListData.AcceptChanges()
        ListRead()
    End Sub
#End Region

#Region "Detail1"
    ''' <summary>
    ''' Replaces MasterRData with the rows for the MRowID property; IsTemp is passed through
    ''' unchanged to the procedure.
    ''' </summary>
    Public Sub ItemRLoad(IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterR_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", IsTemp)
            MasterRData = .ReturnDataTable
        End With
    End Sub
    Public Function ItemRSave() As Boolean
        Dim i As Integer

        ' Unchanged rows are marked Added so they are sent along with edited ones; deleted rows
        ' keep their state and are skipped here.
        For i = 0 To MasterRData.Rows.Count - 1
            If MasterRData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If MasterRData.Rows(i).RowState = DataRowState.Unchanged Then MasterRData.Rows(i).SetAdded()
            ' iRow follows the loop index, which also counts deleted rows, so rows A, deleted B, C
            ' get iRow 1 and 3.
            MasterRData.Rows(i)("iRow") = (i + 1)
            MasterRData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterR_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names a source column with type and size, so TableSave fills it from
            ' that column for every row it sends.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@SMMRowID", SqlDbType.VarChar, 15, "SMMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")
            .SqlParaAdd("@VerID", SqlDbType.VarChar, 15, "VerID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@MarginPer", SqlDbType.Decimal, 18, "MarginPer")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@DevDate", SqlDbType.DateTime, 15, "DevDate")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(MasterRData)
        End With
    End Function
    ''' <summary>
    ''' New rows start with empty keys and zero quantities, Factor1 set to 1 and iApp set to 3.
    ''' </summary>
    Public Function ItemRNew() As DataRow
        Dim drN As DataRow = MasterRData.NewRow

        With drN
            .Item("RowID") = ""
            .Item("VerID") = ""
            .Item("ItemID") = ""
            .Item("ColorID") = ""
            .Item("SizeID") = ""
            .Item("MarginPer") = 0
            .Item("QtyUM1") = 0
            .Item("QtyUM2") = 0
            .Item("DevDate") = JS_CurrentDate
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            ' Count is read before the row is added and includes deleted rows, so with three rows
            ' already present the new row gets iRow 4.
            .Item("iRow") = MasterRData.Rows.Count + 1
            .Item("SOMRowID") = ""
            .Item("SMMRowID") = ""
            .Item("SODRowID") = ""
            .Item("iDecUM1") = 0
            .Item("iDecUM2") = 0
            .Item("IsColor") = 0
            .Item("IsSize") = 0
            .Item("Factor1") = 1
            .Item("iApp") = 3
        End With

        MasterRData.Rows.Add(drN)
        Return drN
    End Function

    ''' <summary>
    ''' Rows returned for the session are merged into MasterRData; preserveChanges keeps local edits
    ''' on matching rows and columns the table lacks are ignored.
    ''' </summary>
    Public Sub ItemSO_Get()
        Dim temp As DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterR_GSO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            temp = .ReturnDataTable
            MasterRData.Merge(temp, True, MissingSchemaAction.Ignore)
        End With
        ' JS_FixNull runs over the merged table so that incoming nulls are handled before the grid
        ' or the save reads them.
        JS_FixNull(MasterRData)
    End Sub
    ''' <summary>
    ''' Same as ItemSO_Get but fetched through MM_spMasterR_GSM.
    ''' </summary>
    Public Sub ItemSM_Get()
        Dim temp As DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterR_GSM"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            temp = .ReturnDataTable
            MasterRData.Merge(temp, True, MissingSchemaAction.Ignore)
        End With
        JS_FixNull(MasterRData)
    End Sub
    ''' <summary>
    ''' Merges imported rows, selected by JS_OutputName, into MasterRData with the same merge rules
    ''' as ItemSO_Get.
    ''' </summary>
    Public Sub Excel_Load()
        Dim temp As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterR_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            temp = .ReturnDataTable
            MasterRData.Merge(temp, True, MissingSchemaAction.Ignore)
        End With
        JS_FixNull(MasterPData)
    End Sub
#End Region

#Region "Detail2"
    ''' <summary>
    ''' The detail table and its filtered views are loaded first, then the tree source is rebuilt
    ''' for the same MRowID.
    ''' </summary>
    Public Sub ItemPtree()
        ItemPLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterP_Tree"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            TreeBind.DataSource = .ReturnDataTable
        End With
    End Sub
    Private Sub ItemPLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterP_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            MasterPData = .ReturnDataTable
        End With

        ' Field(Of Decimal) needs a value in these quantity columns; each of the three views keeps
        ' only rows whose quantity is above zero.
        Dim x = From row As DataRow In MasterPData.AsEnumerable()
                Where row.Field(Of Decimal)("QtyPRUM1") > 0
                Select row

        Dim y = From row As DataRow In MasterPData.AsEnumerable()
                Where row.Field(Of Decimal)("QtyMRUM1") > 0
                Select row

        Dim z = From row As DataRow In MasterPData.AsEnumerable()
                Where row.Field(Of Decimal)("QtyORUM1") > 0
                Select row

        ViewPO = x.AsDataView
        ViewMO = y.AsDataView
        ViewOO = z.AsDataView

    End Sub
    ''' <summary>
    ''' Filters MasterPData to the rows with the given PRowID; every row needs a non-null PRowID
    ''' because Equals is called on the field value.
    ''' </summary>
    Public Sub ItemPSplit(_PRowID As String)
        Dim dt As EnumerableRowCollection(Of DataRow)

        dt = From row As DataRow In MasterPData.AsEnumerable()
             Where row.Field(Of String)("PRowID").Equals(_PRowID)
             Select row

        MasterPView = dt.AsDataView
    End Sub
    ''' <summary>
    ''' Deletes one child by the given PRowID; the local MasterPData is not updated here.
    ''' </summary>
    Public Function ItemPDel(_PRowID As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterP_Del"
            .SqlParaClear()
            .SqlParaAdd("@PRowID", _PRowID)
            Return .ExecNonQuery
        End With
    End Function
#End Region

#Region "Detail3"
    ''' <summary>
    ''' ItemRQ and ItemMP are replaced by each load or calc call, and PRowID, CRowID and iTree must
    ''' be set before those calls.
    ''' </summary>
    Public Property ItemRQ As DataTable
    Public Property ItemMP As DataTable
    Public Property PRowID As String
    Public Property CRowID As String
    Public Property iTree As Byte = 0
    ''' <summary>
    ''' Loads rows for the MRowID, PRowID and iTree properties into ItemRQ.
    ''' </summary>
    Public Sub ItemRQLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterP_RQ"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@PRowID", PRowID)
            .SqlParaAdd("@iTree", iTree)
            ItemRQ = .ReturnDataTable
        End With
    End Sub
    Public Sub ItemMPLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterPitem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@PRowID", CRowID)
            .SqlParaAdd("@IsTemp", 0)
            ItemMP = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Recalculates on the server and replaces ItemMP with the result, discarding any unsaved edits
    ''' in ItemMP.
    ''' </summary>
    Public Sub ItemMPCalc()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterP_Calc"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@PRowID", PRowID)
            .SqlParaAdd("@CRowID", CRowID)
            .SqlParaAdd("@iTree", iTree)
            .SqlParaAdd("@iSave", iSave)
            ItemMP = .ReturnDataTable
        End With
        JS_FixNull(ItemMP)
    End Sub
    Public Function ItemRQSave() As Boolean
        Dim i As Integer

        ' Unchanged rows become Added so every row still present is sent; unlike the other saves,
        ' iRow is not renumbered here.
        For i = 0 To ItemRQ.Rows.Count - 1
            If ItemRQ.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemRQ.Rows(i).RowState = DataRowState.Unchanged Then ItemRQ.Rows(i).SetAdded()
            ItemRQ.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterP_Ver"
            .SqlParaClear()
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@VerID", SqlDbType.VarChar, 15, "VerID")
            ' iTree is a single value shared by every row, while RowID and VerID come from each
            ' row's columns.
            .SqlParaAdd("@iTree", iTree)
            Return .TableSave(ItemRQ)
        End With
    End Function
    Public Function ItemMPSave() As Boolean
        Dim i As Integer

        ' Marks unchanged rows as Added and renumbers iRow by position, with deleted rows still
        ' counted as in ItemRSave.
        For i = 0 To ItemMP.Rows.Count - 1
            If ItemMP.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemMP.Rows(i).RowState = DataRowState.Unchanged Then ItemMP.Rows(i).SetAdded()
            ItemMP.Rows(i)("iRow") = (i + 1)
            ItemMP.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterPitem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@PRowID", SqlDbType.VarChar, 15, "PRowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@QtyRQUM1", SqlDbType.Decimal, 18, "QtyRQUM1")
            .SqlParaAdd("@QtyRQUM2", SqlDbType.Decimal, 18, "QtyRQUM2")
            .SqlParaAdd("@QtyBAUM1", SqlDbType.Decimal, 18, "QtyBAUM1")
            .SqlParaAdd("@QtyBAUM2", SqlDbType.Decimal, 18, "QtyBAUM2")
            .SqlParaAdd("@QtyPRUM1", SqlDbType.Decimal, 18, "QtyPRUM1")
            .SqlParaAdd("@QtyPRUM2", SqlDbType.Decimal, 18, "QtyPRUM2")
            .SqlParaAdd("@QtyMRUM1", SqlDbType.Decimal, 18, "QtyMRUM1")
            .SqlParaAdd("@QtyMRUM2", SqlDbType.Decimal, 18, "QtyMRUM2")
            .SqlParaAdd("@QtyORUM1", SqlDbType.Decimal, 18, "QtyORUM1")
            .SqlParaAdd("@QtyORUM2", SqlDbType.Decimal, 18, "QtyORUM2")
            .SqlParaAdd("@DevDate1", SqlDbType.DateTime, 15, "DevDate1")
            .SqlParaAdd("@DevDate2", SqlDbType.DateTime, 15, "DevDate2")
            .SqlParaAdd("@VerID", SqlDbType.VarChar, 15, "VerID")
            .SqlParaAdd("@IsWrap", SqlDbType.Bit, 2, "IsWrap")
            .SqlParaAdd("@IsNone", SqlDbType.Bit, 2, "IsNone")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 15, "ViewF3ID")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemMP)
        End With
    End Function
    ''' <summary>
    ''' Returns the server result without storing it, so callers must keep or bind the table
    ''' themselves.
    ''' </summary>
    Public Function CalcIVB() As DataTable
        Dim dt As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterP_BA"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@PRowID", PRowID)
            dt = .ReturnDataTable
        End With

        Return dt
    End Function
    ''' <summary>
    ''' Saves the node header from the CRowID, PRowID, MRowID, Remark1, Remark2, iTree and iSave
    ''' properties rather than from a table row.
    ''' </summary>
    Public Function ItemPSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterP_Save"
            .SqlParaClear()
            .SqlParaAdd("@RowID", CRowID)
            .SqlParaAdd("@PRowID", PRowID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@Remark1", Remark1)
            .SqlParaAdd("@Remark2", Remark2)
            .SqlParaAdd("@iTree", iTree)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@SessionID", SessionID)
            Return .ExecNonQuery()
        End With
    End Function
#End Region

End Class
