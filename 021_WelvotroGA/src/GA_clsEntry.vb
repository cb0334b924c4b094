' Manages accounting journal entries: a bindable list of entry headers and a detail table of their
' debit/credit lines, loaded and saved through stored procedures on JS_SVR. Header work always
' goes through the current row of ListBind, found by ListPosition, and ListRead pushes changed row
' values back into the bound controls. Detail lines for an entry being edited are keyed by
' SessionID rather than the entry's MRowID, so ListAdd (which creates the SessionID), the detail
' loaders, DetailSave and ListSave must share the same SessionID. Several loaders replace
' DetailData wholesale and stamp SysID on the header to record where the lines came from.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP
Public Class GA_clsEntry
    ''' <summary>
    ''' Key for the temporary detail lines of the entry being edited; ListAdd assigns a new one, and
    ''' ListSave, DetailSave, RefLoad, HRMLoad, ListPrint and HasErrors all pass it on.
    ''' </summary>
    Property SessionID As String
    ''' <summary>
    ''' Save mode sent to the save procedure; ListExists only checks for duplicate document numbers
    ''' when this is 2.
    ''' </summary>
    Property iSave As Byte
    Property IsLoading As Boolean
    Property ListData As DataTable
    Property ListBind As BindingSource
    ''' <summary>
    ''' Replaced, not refilled, by DetailLoad, Closing, Costing, HRMLoad, VatLoad, InterLoad and
    ''' DetailExcel, so grids bound to the old table must be rebound after those calls.
    ''' </summary>
    Property DetailData As New DataTable
    
    ''' <summary>
    ''' Supplies TransID, iData and IsApp, which ListQuery, ListAdd, ListCopy, ListPrint and
    ''' HasErrors read, so it must be set before any of them run.
    ''' </summary>
    Property Trans As Libs.JS_clsTrans
    ''' <summary>
    ''' The number pattern of an automatic number (set by the closing screens before ListSave); the
    ''' save procedure gives an empty DocumentID the next number on it.
    ''' </summary>
    Property Code As AD_clsTransCode = New AD_clsTransCode

    Sub New()
        IsLoading = False
        ListData = New DataTable
        DetailData = New DataTable
        ListBind = New BindingSource
    End Sub
    ''' <summary>
    ''' With IsTemp False the whole list is replaced and rebound; with IsTemp True only the first
    ''' returned row is handed to JS_UpdateRow together with the current row and the "MRowID"
    ''' column, leaving the rest of ListData as it is.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntry_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim mtb = New DataTable
                mtb = .ReturnDataTable()
                ' Nothing happens when the query returns no rows, so the current row keeps its old
                ' values.
                If Not mtb Is Nothing AndAlso mtb.Rows.Count > 0 Then JS_UpdateRow(mtb.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
        ' Runs on ListData in both branches, including after a single-row refresh.
        JS_FixNull(ListData)
    End Sub
    Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    ''' <summary>
    ''' Refreshes only the current entry, for example after another screen changed it.
    ''' </summary>
    Sub ListEdit()
        Dim mrow = ListPosition()
        ' Single quotes are doubled because the id is spliced into the WHERE text that
        ' GA_spEntry_Find receives; an id of a'b becomes a''b.
        Dim mstr = " WHERE (G.MRowID='" & Replace(mrow("MRowID").ToString(), "'", "''") & "')"
        ListQuery(mstr, True)
    End Sub
    ''' <summary>
    ''' A new SessionID is issued first, so detail lines loaded or saved afterwards are grouped
    ''' under this new entry.
    ''' </summary>
    Public Function ListAdd() As DataRow
        SessionID = JS_NewID()
        Dim mrow = ListData.NewRow
        With mrow
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iData") = Trans.iData
            .Item("IsCleared") = 0
            ' 1 when the transaction type uses approval (Trans.IsApp), otherwise 3.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(mrow)
        ' The row was just appended, so moving to the last position makes it current before
        ' ListRead refreshes the controls.
        ListBind.MoveLast()
        ListRead()
        Return mrow
    End Function
    ''' <summary>
    ''' Copies the memos, object, branch and iData of the current entry into a new row, but gives it
    ''' empty ids, today's date and reset cleared/closed flags, so saving it creates a separate
    ''' entry.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim mrow = ListPosition()
        Dim mnew = ListData.NewRow
        With mnew
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("Memo1") = mrow("Memo1")
            .Item("Memo2") = mrow("Memo2")
            .Item("ObjectID") = mrow("ObjectID")
            .Item("BranchID") = mrow("BranchID")
            .Item("TransID") = Trans.TransID
            .Item("IsCleared") = 0
            .Item("iData") = mrow("iData")
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(mnew)
        ListBind.MoveLast()
        ListRead()
        Return mnew
    End Function
    ''' <summary>
    ''' Deletes on the server only; the row stays in ListData, and the result of ExecNonQuery is
    ''' returned as the success flag.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim mrow = ListPosition()
        Dim msv = JS_SVR
        With msv
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntry_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", mrow("MRowID"))
            Return .ExecNonQuery
        End With

    End Function
    ''' <summary>
    ''' Sends the current header with SessionID so the procedure can pair it with the detail lines
    ''' saved under that key, plus the numbering pattern from Code.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim mrow = ListPosition()
        Dim mtb = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntry_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", mrow("MRowID"))
            .SqlParaAdd("@DocumentID", mrow("DocumentID"))
            .SqlParaAdd("@DocumentDate", mrow("DocumentDate"))
            .SqlParaAdd("@Memo1", mrow("Memo1"))
            .SqlParaAdd("@Memo2", mrow("Memo2"))
            .SqlParaAdd("@ObjectID", mrow("ObjectID"))
            .SqlParaAdd("@BranchID", mrow("BranchID"))
            .SqlParaAdd("@TransID", mrow("TransID"))
            .SqlParaAdd("@iData", mrow("iData"))
            .SqlParaAdd("@iApp", mrow("iApp"))
            .SqlParaAdd("@SysID", mrow("SysID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@FixedID", Code.FixedID) : .SqlParaAdd("@LenNo", Code.LenNo) : .SqlParaAdd("@IsFront", Code.IsFront)
            mtb = .ReturnDataTable
        End With
        ' The returned MRowID and DocumentID overwrite the row's values, so a new entry learns its
        ' key and any number assigned on save; the result is the IsReturn column, and an empty
        ' result counts as failure.
        If mtb.Rows.Count > 0 Then
            mrow.Item("MRowID") = mtb.Rows(0).Item("MRowID") : mrow.Item("DocumentID") = mtb.Rows(0).Item("DocumentID")
            ListRead()
            Return mtb.Rows(0).Item("IsReturn")
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Looks for any stored entry with the same DocumentID, shows the matches in a dialog and
    ''' returns True if there are any; for every other iSave value it returns False at once.
    ''' </summary>
    Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim mrow = ListPosition()
        Dim mtb As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", mrow("DocumentID"))
            mtb = .ReturnDataTable
        End With
        If mtb.Rows.Count > 0 Then
            Dim f As New AP_frmShowData
            With f
                .GridID = "GJ"
                .Msg = "Danh sách phiếu bị trùng Số chứng từ."
                .Data = mtb
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns True, after showing the matches, when another entry (not the current MRowID) already
    ''' has SysID equal to the given id; InterLoad uses this to avoid loading the same source twice.
    ''' </summary>
    Function ListInter(_MRowID As String) As Boolean
        Dim mrow = ListPosition()
        Dim mtb As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM GA_tblEntry WHERE ((SysID=@SysID) AND (MRowID<>@MRowID))"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", mrow("MRowID"))
            .SqlParaAdd("@SysID", _MRowID)
            mtb = .ReturnDataTable
        End With
        If mtb.Rows.Count > 0 Then
            Dim f As New AP_frmShowData
            With f
                .GridID = "GJ"
                .Msg = "Phiếu hạch toán chi phí lãi vay."
                .Data = mtb
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' With no current position a new detached row is returned, so callers get DBNull values
    ''' instead of an exception.
    ''' </summary>
    Function ListPosition() As DataRow
        If ListBind.Position < 0 Then Return ListData.NewRow
        Dim mrow = CType(ListBind.Current, DataRowView).Row
        ' A current row that was deleted or detached cannot be read, so pending changes are
        ' accepted to drop deleted rows and the lookup is tried again on the new current row.
        If mrow.RowState = DataRowState.Deleted OrElse mrow.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            mrow = ListPosition()
        End If
        Return mrow
    End Function
    ''' <summary>
    ''' EndEdit commits pending edits before ReadValue refreshes every bound control from the data
    ''' source, so values set in code, such as SysID or a returned DocumentID, become visible.
    ''' </summary>
    Sub ListRead()
        ListBind.EndEdit()
        For Each bi As Binding In ListBind.CurrencyManager.Bindings
            bi.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The reverse of ListRead: WriteValue copies each control's value into the current row.
    ''' </summary>
    Sub ListWrite()
        ListBind.EndEdit()
        For Each bi As Binding In ListBind.CurrencyManager.Bindings
            bi.WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    ''' <summary>
    ''' Passes the transaction, current entry ids and SessionID to the print form.
    ''' </summary>
    Sub ListPrint()
        Dim mrow = ListPosition()
        With New GA_prtEntry1
            .ParaFR.MenuID = Trans.TransID
            .ParaFR.MRowID = mrow("MRowID")
            .ParaFR.EntryID = mrow("DocumentID")
            .ParaFR.SessionID = SessionID
            .ShowDialog()

        End With
    End Sub
    Sub DetailLoad(_IsTemp As Boolean)
        ' A temporary load reads lines stored under SessionID; otherwise the current entry's
        ' MRowID is used, with a null id turned into "".
        Dim _MRowID = IIf(_IsTemp, SessionID, JS_IsNull(ListPosition()("MRowID"), ""))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _MRowID)
            .SqlParaAdd("@IsTemp", _IsTemp)
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(ListData)
    End Sub
    Function DetailSave() As Boolean
        ' Rows still Unchanged are marked Added so that every remaining line is sent, and iRow is
        ' renumbered from each row's position; deleted rows keep their slot, so rows A, deleted B,
        ' C get iRow 1 and 3.
        For mrow As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(mrow).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(mrow).RowState = DataRowState.Unchanged Then DetailData.Rows(mrow).SetAdded()
            DetailData.Rows(mrow).Item("iRow") = mrow + 1
            DetailData.Rows(mrow).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' From here, parameters that name a DetailData column in their last argument take
            ' their value from that column for each row, while @SessionID and an empty @MRowID
            ' stay the same for every row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@MRowID", "")
            .SqlParaAdd("@AccountID", SqlDbType.VarChar, 20, "AccountID")
            .SqlParaAdd("@Debit", SqlDbType.Decimal, 18, "Debit")
            .SqlParaAdd("@Credit", SqlDbType.Decimal, 18, "Credit")
            .SqlParaAdd("@OrglAmt", SqlDbType.Decimal, 18, "OrglAmt")
            .SqlParaAdd("@DebtObjID", SqlDbType.VarChar, 20, "DebtObjID")
            .SqlParaAdd("@DebtID", SqlDbType.VarChar, 15, "DebtID")
            .SqlParaAdd("@OrglID", SqlDbType.VarChar, 3, "OrglID")
            .SqlParaAdd("@OrglRate", SqlDbType.Decimal, 18, "OrglRate")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@OffsetID", SqlDbType.VarChar, 10, "OffsetID")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 20, "VatID")
            .SqlParaAdd("@VatAcctID", SqlDbType.VarChar, 20, "VatAcctID")
            .SqlParaAdd("@BaseAmtBefVat", SqlDbType.Decimal, 18, "BaseAmtBefVat")
            .SqlParaAdd("@BaseAmtVat", SqlDbType.Decimal, 18, "BaseAmtVat")
            .SqlParaAdd("@InvName", SqlDbType.NVarChar, 250, "InvName")
            .SqlParaAdd("@InvAddr", SqlDbType.NVarChar, 250, "InvAddr")
            .SqlParaAdd("@InvForm", SqlDbType.NVarChar, 20, "InvForm")
            .SqlParaAdd("@InvSeri", SqlDbType.NVarChar, 20, "InvSeri")
            .SqlParaAdd("@InvNo", SqlDbType.NVarChar, 250, "InvNo")
            .SqlParaAdd("@InvDate", SqlDbType.DateTime, 8, "InvDate")
            .SqlParaAdd("@InvCode", SqlDbType.NVarChar, 20, "InvCode")
            .SqlParaAdd("@InvRemark", SqlDbType.NVarChar, 250, "InvRemark")
            .SqlParaAdd("@InvMode", SqlDbType.NVarChar, 50, "InvMode")
            .SqlParaAdd("@InvRank", SqlDbType.Int, 16, "InvRank")
            .SqlParaAdd("@IsImpInv", SqlDbType.Bit, 2, "IsImpInv")
            .SqlParaAdd("@CFID", SqlDbType.VarChar, 5, "CFID")
            .SqlParaAdd("@BankRowID", SqlDbType.VarChar, 15, "BankRowID")
            .SqlParaAdd("@PRDRowID", SqlDbType.VarChar, 15, "PRDRowID")
            .SqlParaAdd("@PRMRowID", SqlDbType.VarChar, 15, "PRMRowID")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(DetailData)
        End With
    End Function
    ''' <summary>
    ''' Appends a blank line with defaults (VND at rate 1, offset "1", invoice date today) and
    ''' returns it so the caller can fill it in.
    ''' </summary>
    Function DetailAdd() As DataRow
        Dim mrow = DetailData.NewRow
        With mrow
            .Item("RowID") = ""
            .Item("MRowID") = ""
            .Item("AccountID") = ""
            .Item("Debit") = 0
            .Item("Credit") = 0
            .Item("OrglAmt") = 0
            .Item("DebtObjID") = ""
            .Item("DebtObjName") = ""
            .Item("DebtID") = ""
            .Item("RefID") = ""
            .Item("OrglID") = "VND"
            .Item("OrglRate") = 1
            .Item("ProjID") = ""
            .Item("JobID") = ""
            .Item("CostID") = ""
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            .Item("OffsetID") = "1"
            .Item("VatID") = ""
            .Item("VatAcctID") = ""
            .Item("BaseAmtBefVat") = 0
            .Item("BaseAmtVat") = 0
            .Item("BaseAmtAftVat") = 0
            .Item("InvName") = ""
            .Item("InvAddr") = ""
            .Item("InvForm") = ""
            .Item("InvSeri") = ""
            .Item("InvNo") = ""
            .Item("InvDate") = JS_CurrentDate
            .Item("InvCode") = ""
            .Item("InvRemark") = ""
            .Item("InvMode") = ""
            .Item("InvRank") = 0
            .Item("IsImpInv") = 0
            .Item("CFID") = ""
            .Item("BankRowID") = ""
            .Item("PRDRowID") = ""
            .Item("PRMRowID") = ""
            .Item("iAccount") = 9
            ' Counts every row in the table, deleted ones included, so the number can be larger
            ' than the number of visible lines.
            .Item("iRow") = DetailData.Rows.Count + 1
            .Item("iLocked") = 0
        End With
        DetailData.Rows.Add(mrow)
        Return mrow
    End Function
    Sub Closing(_PeriodID As String, _BranchID As String, _iData As Byte, _911 As String, _421 As String, _IsBranch As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spClosing_Calc"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID", _PeriodID)
            .SqlParaAdd("@BranchID", _BranchID)
            .SqlParaAdd("@iData", _iData)
            .SqlParaAdd("@911", _911)
            .SqlParaAdd("@421", _421)
            .SqlParaAdd("@IsBranch", _IsBranch)
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
    End Sub
    Sub Costing(_PeriodID As String, _BranchID As String, _iData As Byte, _154 As String, _IsBranch As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spClosing_Calc"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID", _PeriodID)
            .SqlParaAdd("@BranchID", _BranchID)
            .SqlParaAdd("@iData", _iData)
            .SqlParaAdd("@154", _154)
            .SqlParaAdd("@IsBranch", _IsBranch)
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
    End Sub
    ''' <summary>
    ''' Adds the lines returned for this session and iData to the existing lines instead of
    ''' replacing DetailData.
    ''' </summary>
    Sub RefLoad()
        Dim mrow = ListPosition()
        Dim mtb = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Debt"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@iData", mrow("iData"))
            mtb = .ReturnDataTable
        End With
        If mtb Is Nothing Then Return
        ' Accepting changes first marks the existing lines Unchanged; Merge with preserveChanges
        ' True keeps their current values, and returned columns that DetailData lacks are ignored.
        DetailData.AcceptChanges()
        DetailData.Merge(mtb, True, MissingSchemaAction.Ignore)
        JS_FixNull(DetailData)
    End Sub
    ''' <summary>
    ''' Replaces the lines with payroll postings chosen by the flags, then marks the header's SysID
    ''' as "HRM" plus the period, so a period of P01 gives "HRMP01".
    ''' </summary>
    Sub HRMLoad(_PeriodID As String, _IsSalary As Boolean, _IsAllowance As Boolean, _IsKPI As Boolean, _IsInsurance As Boolean, _IsUnion As Boolean, _IsPIT As Boolean, _IsDel As Boolean)
        Dim mrow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_HRM"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@BranchID", mrow("BranchID"))
            .SqlParaAdd("@PeriodID", _PeriodID)
            .SqlParaAdd("@IsSalary", _IsSalary)
            .SqlParaAdd("@IsAllowance", _IsAllowance)
            .SqlParaAdd("@IsKPI", _IsKPI)
            .SqlParaAdd("@IsInsurance", _IsInsurance)
            .SqlParaAdd("@IsUnion", _IsUnion)
            .SqlParaAdd("@IsPIT", _IsPIT)
            .SqlParaAdd("@IsDel", _IsDel)
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
        ' ListRead makes the new SysID visible in the bound controls.
        mrow("SysID") = "HRM" & _PeriodID
        ListRead()
    End Sub
    ''' <summary>
    ''' Loads VAT lines for the header's branch up to its document date between the two VAT
    ''' accounts, and tags the entry with SysID "Vat".
    ''' </summary>
    Sub VatLoad(_VatAcctID1 As String, _VatAcctID2 As String)
        Dim mrow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Vat"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", mrow("BranchID"))
            .SqlParaAdd("@Date2", mrow("DocumentDate"))
            .SqlParaAdd("@VatAcctID1", _VatAcctID1)
            .SqlParaAdd("@VatAcctID2", _VatAcctID2)
            .SqlParaAdd("@iData", mrow("iData"))
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
        mrow("SysID") = "Vat"
        ListRead()
    End Sub
    ''' <summary>
    ''' Stops without changing anything when another entry already carries this id as its SysID;
    ''' otherwise the lines are loaded and the id is recorded as this entry's SysID.
    ''' </summary>
    Sub InterLoad(_MRowID As String)
        If ListInter(_MRowID) Then Return
        Dim mrow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Inter"
            .SqlParaClear()

            .SqlParaAdd("@MRowID", _MRowID)
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
        mrow("SysID") = _MRowID
        ListRead()
    End Sub
    ''' <summary>
    ''' Loads lines from GA_spEntryDetail_Imp for JS_OutputName, replacing any lines already in
    ''' DetailData.
    ''' </summary>
    Sub DetailExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
    End Sub

    ''' <summary>
    ''' Gets the error rows for this session from Func.AP_DataErr, marks each named cell with its
    ''' message on the detail line whose RowID matches, and skips errors whose RowID is not found.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Dim mrow = ListPosition()
        Dim mtbErr = Func.AP_DataErr(SessionID, Trans.TransID, mrow("BranchID"), mrow("DocumentDate"))
        If mtbErr.Rows.Count <= 0 Then Return False
        Dim iRow As Integer = -1
        For Each nrow As DataRow In mtbErr.Rows
            iRow = JS_FindInTable(DetailData, "RowID", nrow("RowID"))
            If iRow < 0 Then Continue For
            DetailData.Rows(iRow).SetColumnError(nrow!ColID, nrow!ErrorText)
            ' Also sets a row-level message so grids can flag the whole line, not just the cell.
            If DetailData.Rows(iRow).HasErrors Then DetailData.Rows(iRow).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        ' Checks the whole table, so errors already on rows before this call also make the result
        ' True.
        If DetailData.HasErrors Then Return True
        Return False
    End Function

End Class
