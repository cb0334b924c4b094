' Keeps a voucher list and its detail lines for one transaction type in memory and sends them to
' the database. The master rows live in ListData, reached through ListBind, and every master
' action works on ListPosition, the bound current row. Detail lines live in DetailData. The detail
' for the current voucher is loaded by MRowID, or by SessionID for a working copy, then saved as
' one batch through TableSave. SessionID also ties together saving, debt references,
' payment-request lines and error checks, so it must be set before any of these run. Text
' comparisons in this file ignore case because of Option Compare Text.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class CB_clsVoucher
    ''' <summary>
    ''' Used as the key for the working detail set and passed to the save, debt, payment-request and
    ''' error-check calls.
    ''' </summary>
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property IsLoading As Boolean = False
    ''' <summary>
    ''' Supplies TransID, iData and IsApp, which fill new rows, filter queries and choose the print
    ''' form, so it must be set before any list call.
    ''' </summary>
    Public Property Trans As JS_clsTrans
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property DetailData As New DataTable

#Region "Master"
    ''' <summary>
    ''' Runs the find procedure with a caller-built WHERE text. In temp mode only the current row is
    ''' refreshed in place, matched on MRowID. Otherwise the whole table is replaced and rebound,
    ''' which resets ListBind to the new rows.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spVoucher_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim TmpData As New DataTable
                TmpData = .ReturnDataTable()
                ' An empty result leaves the current row unchanged instead of failing.
                If Not TmpData Is Nothing AndAlso TmpData.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(TmpData.Rows(0), ListPosition(), "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    ''' <summary>
    ''' Re-reads only the current voucher from the server. Single quotes in the id are doubled so
    ''' the id stays inside the quoted literal of the WHERE text.
    ''' </summary>
    Public Sub ListEdit()
        Dim tRow As DataRow = ListPosition()
        Dim tWhere As String = " WHERE (G.MRowID='" & Replace(tRow("MRowID").ToString(), "'", "''") & "')"
        ListQuery(tWhere, True)
    End Sub
    ''' <summary>
    ''' Appends a blank voucher with defaults and makes it current. MRowID stays empty here, unlike
    ''' ListCopy, which assigns a new one.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim tRow As DataRow = ListData.NewRow
        With tRow
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iData") = Trans.iData
            ' iApp is 1 when the transaction type uses approval and 3 otherwise.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("OrglID") = "VND"
            .Item("OrglRate") = 1
            .Item("OrglAmt") = 0
            .Item("BaseAmt") = 0
            .Item("Payer") = ""
            .Item("CashAcctID") = ""
            .Item("PRTypeID") = ""
            .Item("ProjID") = ""
            .Item("DocAttach") = ""
            .Item("DocBank") = ""
            .Item("BankAcnoID") = ""
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(tRow)
        ' The new row is last, so MoveLast makes it current, and ListRead then shows its defaults
        ' in the bound controls.
        ListBind.MoveLast()
        ListRead()

        Return tRow
    End Function
    ''' <summary>
    ''' Clones the current voucher's header values into a new row with a fresh MRowID. DocumentID is
    ''' blank, the date is today, and status, branch, type and creator are reset from the session.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim tOldRow As DataRow = ListPosition()
        Dim tRow As DataRow = ListData.NewRow
        With tRow
            .Item("MRowID") = JS_NewID()
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("Memo1") = tOldRow("Memo1")
            .Item("Memo2") = tOldRow("Memo2")
            .Item("ObjectID") = tOldRow("ObjectID")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iData") = Trans.iData
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("OrglID") = tOldRow("OrglID")
            .Item("OrglRate") = tOldRow("OrglRate")
            .Item("OrglAmt") = tOldRow("OrglAmt")
            .Item("BaseAmt") = tOldRow("BaseAmt")
            .Item("Payer") = tOldRow("Payer")
            .Item("CashAcctID") = tOldRow("CashAcctID")
            .Item("PRTypeID") = tOldRow("PRTypeID")
            .Item("ProjID") = tOldRow("ProjID")
            .Item("DocAttach") = tOldRow("DocAttach")
            .Item("DocBank") = tOldRow("DocBank")
            .Item("BankAcnoID") = tOldRow("BankAcnoID")
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(tRow)
        ListBind.MoveLast()
        ListRead()

        Return tRow
    End Function
    ''' <summary>
    ''' Deletes the current voucher on the server by MRowID and returns the command's result. It
    ''' does not remove the row from ListData.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim tRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spVoucher_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", tRow("MRowID"))
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends every header field of the current row to the save procedure. The first result row
    ''' carries the MRowID the server settled on, which is written back so later detail and print
    ''' calls use it, and IsReturn, which is returned. An empty result returns False.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim tRow As DataRow = ListPosition()
        Dim TmpData As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spVoucher_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", tRow("MRowID"))
            .SqlParaAdd("@DocumentID", tRow("DocumentID"))
            .SqlParaAdd("@DocumentDate", tRow("DocumentDate"))
            .SqlParaAdd("@Memo1", tRow("Memo1"))
            .SqlParaAdd("@Memo2", tRow("Memo2"))
            .SqlParaAdd("@ObjectID", tRow("ObjectID"))
            .SqlParaAdd("@BranchID", tRow("BranchID"))
            .SqlParaAdd("@TransID", tRow("TransID"))
            .SqlParaAdd("@iData", tRow("iData"))
            .SqlParaAdd("@iApp", tRow("iApp"))
            .SqlParaAdd("@iClosed", tRow("iClosed"))
            .SqlParaAdd("@SysID", tRow("SysID"))
            .SqlParaAdd("@CashAcctID", tRow("CashAcctID"))
            .SqlParaAdd("@PRTypeID", tRow("PRTypeID"))
            .SqlParaAdd("@ProjID", tRow("ProjID"))
            .SqlParaAdd("@Payer", tRow("Payer"))
            .SqlParaAdd("@OrglID", tRow("OrglID"))
            .SqlParaAdd("@OrglRate", tRow("OrglRate"))
            .SqlParaAdd("@OrglAmt", tRow("OrglAmt"))
            .SqlParaAdd("@BaseAmt", tRow("BaseAmt"))
            .SqlParaAdd("@DocAttach", tRow("DocAttach"))
            .SqlParaAdd("@DocBank", tRow("DocBank"))
            .SqlParaAdd("@BankAcnoID", tRow("BankAcnoID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            TmpData = .ReturnDataTable()
        End With
        If TmpData.Rows.Count > 0 Then
            tRow("MRowID") = TmpData.Rows(0).Item("MRowID")
            ListRead()
            Return TmpData.Rows(0).Item("IsReturn")
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Overload that only links the current voucher to a bank row through a separate procedure; it
    ''' saves no header fields.
    ''' </summary>
    Public Function ListSave(_BankRowID As String) As Boolean
        Dim tRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDev_Bank"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", tRow("MRowID"))
            .SqlParaAdd("@BankRowID", _BankRowID)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Reports whether the current DocumentID already exists in the entry table. When iSave is
    ''' anything other than 2 it returns False without querying.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim tRow As DataRow = ListPosition()
        Dim TmpData As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", tRow("DocumentID"))
            TmpData = .ReturnDataTable()
        End With
        If TmpData.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Sets one column on the current row and then refreshes the bound controls so the screen shows
    ''' the new value.
    ''' </summary>
    Public Sub ListSet(_FieldName As String, _Value As Object)
        Dim tRow As DataRow = ListPosition()
        tRow(_FieldName) = _Value
        ListRead()
    End Sub
    ''' <summary>
    ''' Returns the bound current row. With no current position it returns a new row that is never
    ''' added to ListData, so writes to it are lost.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Return ListData.NewRow()
        Else
            Dim tRow As DataRow = CType(ListBind.Current, DataRowView).Row
            ' If the current row is deleted or detached, AcceptChanges removes deleted rows so the
            ' binding lands on a live row, and the method asks again.
            If tRow.RowState = DataRowState.Deleted OrElse tRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                tRow = ListPosition()   ' tRow not delete
            End If
            Return tRow
        End If
    End Function
    ''' <summary>
    ''' Ends any pending edit, then pulls values from the data row into every bound control;
    ''' ListWrite does the opposite.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each _Binding As Binding In ListBind.CurrencyManager.Bindings
            _Binding.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Pushes control values into the data row, used before reading fields for a save.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each _Binding As Binding In ListBind.CurrencyManager.Bindings
            _Binding.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    ''' <summary>
    ''' Opens the print dialog that matches the transaction type (CP, CR, BP or BR) with the current
    ''' voucher's ids and currency. Any other type prints nothing.
    ''' </summary>
    Public Sub ListPrint(_OrglID As String)
        Dim tRow As DataRow = ListPosition()
        Select Case Trans.TransID
            Case "CP"
                With New CB_prtVoucherCP
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = tRow("MRowID")
                    .ParaFR.EntryID = tRow("DocumentID")
                    .ParaFR.SessionID = SessionID
                    .OrglID = tRow("OrglID")
                    .ShowDialog()
                End With
            Case "CR"
                With New CB_prtVoucherCR
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = tRow("MRowID")
                    .ParaFR.EntryID = tRow("DocumentID")
                    .ParaFR.SessionID = SessionID
                    .OrglID = tRow("OrglID")
                    .ShowDialog()
                End With
            Case "BP"
                With New CB_prtVoucherBP
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = tRow("MRowID")
                    .ParaFR.EntryID = tRow("DocumentID")
                    .ParaFR.SessionID = SessionID
                    .OrglID = tRow("OrglID")
                    .ShowDialog()
                End With
            Case "BR"
                With New CB_prtVoucherBR
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = tRow("MRowID")
                    .ParaFR.EntryID = tRow("DocumentID")
                    .ParaFR.SessionID = SessionID
                    .OrglID = tRow("OrglID")
                    .ShowDialog()
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Copies header fields from a payment request into the current voucher. If the request is not
    ''' found the voucher is left untouched.
    ''' </summary>
    Public Sub InfoPR_Get(_PRID As String)
        Dim sRequire As New CB_clsRequire
        Dim tRow As DataRow = sRequire.ListGet(_PRID)
        If tRow Is Nothing Then Return
        With ListPosition()
            .Item("Memo1") = tRow("Memo1")
            .Item("Memo2") = tRow("Memo2")
            .Item("ObjectID") = tRow("ObjectID")
            .Item("OrglID") = tRow("OrglID")
            .Item("OrglRate") = tRow("OrglRate")
            .Item("OrglAmt") = tRow("OrglAmt")
            .Item("BaseAmt") = tRow("BaseAmt")
            .Item("Payer") = tRow("Payer")
            .Item("PRTypeID") = tRow("PRTypeID")
            .Item("ProjID") = tRow("ProjID")
            .Item("DocAttach") = tRow("DocAttach")
        End With
        ListRead()
    End Sub
#End Region
#Region "Detail"
    ''' <summary>
    ''' Replaces DetailData. For a working copy the key is SessionID; otherwise it is the current
    ''' MRowID, and a null MRowID becomes empty text.
    ''' </summary>
    Public Sub DetailLoad(_IsTemp As Boolean)
        Dim tMRowID As String = IIf(_IsTemp, SessionID, JS_IsNull(ListPosition()("MRowID"), ""))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", tMRowID)
            .SqlParaAdd("@IsTemp", _IsTemp)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' Before the batch save, each live row is renumbered and unchanged rows are marked Added, so a
    ''' save driven by row state sends them as well. Deleted rows are skipped but still take an
    ''' index. For example, rows A, deleted B and C get iRow 1 and 3.
    ''' </summary>
    Public Function DetailSave() As Boolean
        Dim i As Integer
        For i = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then DetailData.Rows(i).SetAdded()
            DetailData.Rows(i).Item("iRow") = i + 1
            DetailData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Typed parameters name a source column, so each row's own value is bound per row
            ' during TableSave. @MRowID is a fixed empty value, and the session passed in
            ' @SessionID is the link.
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
    ''' Appends a detail line with empty ids, zero amounts, a rate of 1 and today's invoice date.
    ''' </summary>
    Public Function DetailAdd() As DataRow
        Dim tRow As DataRow = DetailData.NewRow
        With tRow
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
            .Item("BankNo") = ""
            .Item("BankRowID") = ""
            .Item("PRDRowID") = ""
            .Item("PRMRowID") = ""
            .Item("iAccount") = 9
            .Item("iLocked") = 0
            ' The count is taken before the row is added and includes deleted rows, so with 3 rows
            ' the new line gets 4.
            .Item("iRow") = DetailData.Rows.Count + 1
        End With
        DetailData.Rows.Add(tRow)
        Return tRow
    End Function
#End Region

    ''' <summary>
    ''' Fetches debt reference lines for the session and the voucher's iData and merges them into
    ''' DetailData.
    ''' </summary>
    Public Sub RefLoad()
        Dim tRow As DataRow = ListPosition()
        Dim TmpData As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Debt"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@iData", tRow("iData"))
            TmpData = .ReturnDataTable()
        End With
        If TmpData Is Nothing Then Return

        ' Accepting first commits pending edits and drops deleted rows, so the merge works on a
        ' clean current state. Merge then keeps current values where rows match, and ignores
        ' columns DetailData lacks.
        DetailData.AcceptChanges()
        DetailData.Merge(TmpData, True, MissingSchemaAction.Ignore)
        ' Merged rows may bring nulls, so they are filled in before the grid or save reads them.
        JS_Data.JS_FixNull(DetailData)
    End Sub
    ''' <summary>
    ''' Replaces the payment-request lines in the detail with fresh ones for the current cash
    ''' account and currency.
    ''' </summary>
    Public Sub DetailPR_Get()
        Dim tRow As DataRow = ListPosition()

        ' Rows whose AccountID is empty are removed first, so blank lines do not remain alongside
        ' the merged rows.
        JS_Data.JS_DelRow(DetailData, "AccountID", "", 4)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spVoucher_GPR"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Payment types map to DP and receipt types to DR. For example, BP sends DP and CR
            ' sends DR.
            .SqlParaAdd("@TransID", IIf({"CP", "BP"}.Contains(Trans.TransID), "DP", "DR"))
            .SqlParaAdd("@CashAcctID", tRow("CashAcctID"))
            .SqlParaAdd("@OrglID", tRow("OrglID"))
            .SqlParaAdd("@OrglRate", tRow("OrglRate"))
            .SqlParaAdd("@IsLoad", 1)
            Dim TmpData As New DataTable
            TmpData = .ReturnDataTable()
            DetailData.Merge(TmpData, True, MissingSchemaAction.Ignore)
            JS_Data.JS_FixNull(DetailData)
        End With
    End Sub
    ''' <summary>
    ''' Replaces DetailData with rows the import procedure returns for the current output name, then
    ''' fills nulls.
    ''' </summary>
    Public Sub DetailExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spVoucherDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable()
        End With
        JS_Data.JS_FixNull(DetailData)
    End Sub
    ''' <summary>
    ''' Asks the server for errors on this session's lines and marks each one on the matching detail
    ''' cell. It returns True when any detail row carries an error.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Dim tRow As DataRow = ListPosition()
        Dim TmpData As DataTable = AP_DataErr(SessionID, Trans.TransID, tRow("BranchID"), tRow("DocumentDate"))
        ' No reported errors returns False at once, without looking at errors already present on
        ' DetailData.
        If TmpData.Rows.Count <= 0 Then Return False

        Dim i As Integer = -1
        For Each r As DataRow In TmpData.Rows
            ' Error rows whose RowID has no matching detail line are skipped.
            i = JS_Data.JS_FindInTable(DetailData, "RowID", r("RowID"))
            If i < 0 Then Continue For
            DetailData.Rows(i).SetColumnError(r("ColID"), r("ErrorText"))
            If DetailData.Rows(i).HasErrors Then
                ' A row-level message is set as well, so the grid flags the whole line and not
                ' only the cell.
                DetailData.Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next

        ' Errors set by earlier calls are not cleared here, so they still count toward this
        ' result.
        If DetailData.HasErrors Then Return True
        Return False
    End Function

End Class
