' Manages one sales quote document: a bindable list of quote headers with their item lines and
' commission lines, all moved to and from the database through stored procedures on the shared
' JS_Common.JS_SVR command object. Most actions work on the header row that ListPosition returns,
' which is the current row of ListBind. SessionID is the link between the header save, the item
' lines staged by ItemSave and the commission lines staged by ComSave. Each call sets the command
' type, text and parameters on JS_SVR again, so the calls must not overlap. Trans must be assigned
' before any call that reads Trans.TransID.
Imports Welvotro.Libs

Public Class SM_clsQuote
    ''' <summary>
    ''' Only ListDel assigns this in this class, and it does so before each delete. Otherwise the
    ''' caller sets it. It is the key for the staged item and commission rows and is passed to the
    ''' save, print and price-check calls.
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Save mode, passed unchanged to SM_spQuote_Save and the error check. ListExists only queries
    ''' the database when it equals 2.
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' Supplies FixedID, LenNo and IsFront to SM_spQuote_Save, which uses them together with
    ''' Trans.IsAuto when the quote number is built.
    ''' </summary>
    Public Property Code As New AP.AD_clsTransCode
    ''' <summary>
    ''' Has no default instance, unlike the other properties, so it must be assigned before any list
    ''' or save call dereferences Trans.TransID.
    ''' </summary>
    Public Property Trans As JS_clsTrans
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable
    Public Property ItemBind As New BindingSource
    Public Property ComData As New DataTable

    ''' <summary>
    ''' Runs the find procedure in one of two ways. In temp mode the first result row is merged into
    ''' the current header row by MRowID, so the grid keeps its position. Otherwise ListData is
    ''' replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuote_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim oData As DataTable = .ReturnDataTable
                ' Only the first returned row is used. An empty or missing result leaves the
                ' current row untouched.
                If Not oData Is Nothing AndAlso oData.Rows.Count > 0 Then JS_Data.JS_UpdateRow(oData.Rows(0), ListPosition(), "MRowID")
            Else
                ' Replacing the table means DataRow references taken before this call no longer
                ' belong to the bound list.
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim oRow As DataRow = ListPosition()
        ' Single quotes in the key are doubled before it is placed in the literal, so a key such
        ' as A'1 becomes 'A''1'. This keeps the value inside the WHERE clause that the procedure
        ' receives.
        Dim stmp As String = " WHERE (Q.MRowID='" & Replace(oRow("MRowID").ToString(), "'", "''") & "')"
        ListQuery(stmp, True)
        ' Pushes the refreshed row values back into the bound controls.
        ListRead()
    End Sub

    ''' <summary>
    ''' Looks up a quote by SQID without touching ListData or ListBind. It returns the first row
    ''' found, or Nothing when nothing matches.
    ''' </summary>
    Public Function ListGet(_SQID As String) As DataRow
        Dim oData As New DataTable

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuote_Get"
            .SqlParaClear()
            .SqlParaAdd("@SQID", _SQID)
            oData = .ReturnDataTable
        End With
        If Not oData Is Nothing AndAlso oData.Rows.Count > 0 Then
            Return oData.Rows(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Creates an unsaved header with defaults: today's dates, the session branch, local currency
    ''' at rate 1, and iApp set to 1 when the transaction is approvable or 3 when it is not.
    ''' MoveLast makes the new row current, so ListPosition and ListSave act on it next.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim oRow As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(oRow)
        With oRow
            .Item("QuoteDate") = JS_Common.JS_CurrentDate
            .Item("ExpDate") = JS_Common.JS_CurrentDate
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglID") = "VND"
            .Item("OrglRate") = 1
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(oRow)
        ListBind.MoveLast()
        ListRead()
        Return oRow
    End Function

    ''' <summary>
    ''' Duplicates the current header into a new unsaved row. MRowID and QuoteID are blanked so that
    ''' ListSave writes the keys the server returns. Dates, branch, approval state, closed flag,
    ''' colour and creator are reset as for a new quote. Item lines are not copied here.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim oRow As DataRow = ListPosition()
        Dim nRow As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(nRow)
        JS_Data.JS_CopyRow(oRow, nRow)
        With nRow
            .Item("MRowID") = ""
            .Item("QuoteID") = ""
            .Item("QuoteDate") = JS_Common.JS_CurrentDate
            .Item("ExpDate") = JS_Common.JS_CurrentDate
            ' Memo2 from the source is overwritten with a back-reference to the source QuoteID.
            .Item("Memo2") = "Copied from " & oRow("QuoteID")
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("iColor") = 0
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(nRow)
        ListBind.MoveLast()
        ListRead()
        Return nRow
    End Function

    ''' <summary>
    ''' Asks the server to delete the current header under a fresh SessionID and returns
    ''' ExecNonTrans's result. The row stays in ListData. ListPosition copes with rows that later
    ''' show up as deleted or detached.
    ''' </summary>
    Public Function ListDel() As Boolean
        SessionID = JS_Funs.JS_NewID
        Dim oRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuote_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", oRow("MRowID"))
            .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Sends the current header to the save procedure. Keys come back in the first result row and
    ''' are written into the bound row, so a newly added or copied quote picks up its
    ''' server-assigned MRowID and QuoteID. The method then returns that row's IsReturn flag. It
    ''' returns False when no row comes back.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim oRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuote_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", oRow("MRowID"))
            .SqlParaAdd("@QuoteID", oRow("QuoteID"))
            .SqlParaAdd("@QuoteDate", oRow("QuoteDate"))
            .SqlParaAdd("@ExpDate", oRow("ExpDate"))
            .SqlParaAdd("@Memo1", oRow("Memo1"))
            .SqlParaAdd("@Memo2", oRow("Memo2"))
            .SqlParaAdd("@ObjectID", oRow("ObjectID"))
            .SqlParaAdd("@StaffID", oRow("StaffID"))
            .SqlParaAdd("@PaymentID", oRow("PaymentID"))
            .SqlParaAdd("@BranchID", oRow("BranchID"))
            ' TransID and CreatorID come from the class and the login, not from the row, so edits
            ' to those row columns are not saved.
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@OrglID", oRow("OrglID"))
            .SqlParaAdd("@OrglRate", oRow("OrglRate"))
            .SqlParaAdd("@DevAddrID", oRow("DevAddrID"))
            .SqlParaAdd("@DevShipper", oRow("DevShipper"))
            .SqlParaAdd("@DevReceiver", oRow("DevReceiver"))
            .SqlParaAdd("@DevDriver", oRow("DevDriver"))
            .SqlParaAdd("@DevAddr", oRow("DevAddr"))
            .SqlParaAdd("@DevTel", oRow("DevTel"))
            .SqlParaAdd("@DevMobile", oRow("DevMobile"))
            .SqlParaAdd("@iApp", oRow("iApp"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            ' These numbering inputs, together with iSave and Trans.IsAuto, let the procedure
            ' decide whether and how to generate QuoteID.
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            ' Ties this header save to the item and commission rows staged earlier under the same
            ' SessionID.
            .SqlParaAdd("@SessionID", SessionID)

            Dim oTable As DataTable = .ReturnDataTable
            If Not oTable Is Nothing AndAlso oTable.Rows.Count > 0 Then
                oRow.Item("MRowID") = oTable.Rows(0).Item("MRowID")
                oRow.Item("QuoteID") = oTable.Rows(0).Item("QuoteID")
                ListRead()
                ' IsReturn is returned as an Object and converted to Boolean by the function's
                ' return type.
                Return oTable.Rows(0).Item("IsReturn")
            Else
                Return False
            End If

        End With
    End Function

    ''' <summary>
    ''' Sets only the delivery address of the current quote through SM_spQuote_Set. An empty
    ''' ObjSignID is sent, as ListSign sends an empty DevAddrID, so the one procedure serves both
    ''' updates.
    ''' </summary>
    Public Function ListAddr(_DevAddrID As String) As Boolean
        Dim oRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuote_Set"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", oRow("MRowID"))
            .SqlParaAdd("@DevAddrID", _DevAddrID)
            .SqlParaAdd("@ObjSignID", "")
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Sets only the signer of the current quote. It is the counterpart of ListAddr and uses the
    ''' same procedure with the address left empty.
    ''' </summary>
    Public Function ListSign(_ObjSignID As String) As Boolean
        Dim oRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuote_Set"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", oRow("MRowID"))
            .SqlParaAdd("@DevAddrID", "")
            .SqlParaAdd("@ObjSignID", _ObjSignID)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Checks whether the current QuoteID is already in SM_tblQuote, using a parameterised query.
    ''' In any save mode other than 2 the check is skipped and the result is False.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim oRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT QuoteID FROM SM_tblQuote WHERE (QuoteID=@QuoteID)"
            .SqlParaClear()
            .SqlParaAdd("@QuoteID", oRow("QuoteID"))
            Dim oData As DataTable = .ReturnDataTable
            If Not oData Is Nothing AndAlso oData.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Never returns Nothing. With no current position it returns a new row filled by JS_FixNull
    ''' that is not added to ListData. A current row that is deleted or detached triggers
    ''' AcceptChanges and a fresh lookup. AcceptChanges also commits pending changes on every other
    ''' row of ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim oRow As DataRow
        If ListBind.Position < 0 Then
            oRow = ListData.NewRow
            JS_Data.JS_FixNull(oRow)
        Else
            oRow = CType(ListBind.Current, DataRowView).Row
            If oRow.RowState = DataRowState.Deleted OrElse oRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                oRow = ListPosition()
            End If
        End If
        Return oRow
    End Function

    ''' <summary>
    ''' Commits any pending edit on the current item, then makes each binding on the list's
    ''' CurrencyManager reload its control from the data.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each item As Binding In ListBind.CurrencyManager.Bindings
            item.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' The reverse of ListRead: each binding pushes its control's value into the data source.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each item As Binding In ListBind.CurrencyManager.Bindings
            item.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 when ListBind is Nothing. Otherwise it returns the number of rows visible through
    ''' the binding source.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    ''' <summary>
    ''' Opens the voucher report modally for the current quote. The menu id, row key, quote number
    ''' and SessionID are copied into the shared parameter object first, and the form is disposed
    ''' once the dialog closes.
    ''' </summary>
    Public Sub ListPrint(allow As JS_MenuAllow)
        Dim oRow As DataRow = ListPosition()
        Dim frm As New SM_prtVoucherSQ
        With frm
            .MenuAllow = allow
            .MenuAllow.ParaFR.MenuID = Trans.TransID
            .MenuAllow.ParaFR.MRowID = oRow("MRowID")
            .MenuAllow.ParaFR.EntryID = oRow("QuoteID")
            .MenuAllow.ParaFR.SessionID = SessionID
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' In temp mode SessionID is used as the MRowID key, which loads the staged lines. Otherwise
    ''' the current header's MRowID is used. Either way ItemData is replaced and rebound.
    ''' </summary>
    Public Sub ItemLoad(isTemp As Boolean)
        Dim sMRowID As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuoteItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MRowID", sMRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Before the bulk save, every live row is forced to Added so that TableSave sends all lines
    ''' and not just the edited ones. iRow is renumbered from each row's index. IndexOf still counts
    ''' deleted rows, so with three rows and the middle one deleted, the others get iRow 1 and 3.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For Each oRow As DataRow In ItemData.Rows
            If oRow.RowState = DataRowState.Deleted Then Continue For
            If oRow.RowState = DataRowState.Unchanged Then oRow.SetAdded()
            oRow.Item("iRow") = ItemData.Rows.IndexOf(oRow) + 1
            oRow.EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuoteTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each of these parameters is bound to a source column of ItemData, so TableSave fills
            ' them per row. The type and size given here must match the staging procedure's
            ' parameters.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@DevDate", SqlDbType.DateTime, 15, "DevDate")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 25, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@UnitUM", SqlDbType.Decimal, 18, "UnitUM")
            .SqlParaAdd("@OrglAmt", SqlDbType.Decimal, 18, "OrglAmt")
            .SqlParaAdd("@BaseAmt", SqlDbType.Decimal, 18, "BaseAmt")
            .SqlParaAdd("@PercentDis", SqlDbType.Decimal, 18, "PercentDis")
            .SqlParaAdd("@OrglAmtDis", SqlDbType.Decimal, 18, "OrglAmtDis")
            .SqlParaAdd("@BaseAmtDis", SqlDbType.Decimal, 18, "BaseAmtDis")
            .SqlParaAdd("@OrglAmtBefVat", SqlDbType.Decimal, 18, "OrglAmtBefVat")
            .SqlParaAdd("@BaseAmtBefVat", SqlDbType.Decimal, 18, "BaseAmtBefVat")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 10, "VatID")
            .SqlParaAdd("@OrglAmtVat", SqlDbType.Decimal, 18, "OrglAmtVat")
            .SqlParaAdd("@BaseAmtVat", SqlDbType.Decimal, 18, "BaseAmtVat")
            .SqlParaAdd("@Margin1", SqlDbType.Decimal, 18, "Margin1")
            .SqlParaAdd("@Margin2", SqlDbType.Decimal, 18, "Margin2")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@SignalID", SqlDbType.VarChar, 10, "SignalID")
            .SqlParaAdd("@Label", SqlDbType.VarChar, 20, "Label")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")

            ' Returns TableSave's result for the whole table, staged under SessionID for the next
            ' ListSave.
            Return .TableSave(ItemData)
        End With
    End Function

    ''' <summary>
    ''' Writes a single line's delivery date straight to the server, outside the ItemSave and
    ''' ListSave cycle. ExecNonTrans's result is ignored.
    ''' </summary>
    Public Sub DevDate(row As DataRow)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuoteItem_Date"
            .SqlParaClear()
            .SqlParaAdd("@RowID", row("RowID"))
            .SqlParaAdd("@DevDate", row("DevDate"))
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub

    ''' <summary>
    ''' Appends a blank line with today's delivery date, unit factors of 1 and unlocked state. iRow
    ''' is Rows.Count + 1, and that count includes rows marked deleted.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim oRow As DataRow = ItemData.NewRow
        JS_Data.JS_FixNull(oRow)
        With oRow
            .Item("DevDate") = JS_Common.JS_CurrentDate
            .Item("iRow") = ItemData.Rows.Count + 1
            .Item("Factor") = 1
            .Item("Factor1") = 1
            .Item("Factor3") = 1
            .Item("iLocked") = 0
        End With
        ItemData.Rows.Add(oRow)
        Return oRow
    End Function

    ''' <summary>
    ''' Replaces ItemData with lines that the procedure builds from the header's date, branch,
    ''' currency and customer under SessionID. Unsaved lines in the grid are dropped.
    ''' </summary>
    Public Sub ItemSPM_Get()
        Dim oRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuoteItem_SPM"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@Date", oRow("QuoteDate"))
            .SqlParaAdd("@BranchID", oRow("BranchID"))
            .SqlParaAdd("@OrglID", oRow("OrglID"))
            .SqlParaAdd("@ObjectID", oRow("ObjectID"))
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Returns True at once when the SM setup does not use this check. Otherwise any row from the
    ''' price-range procedure is shown in a modal grid with a warning that some selling prices are
    ''' outside their range, and the method returns False.
    ''' </summary>
    Public Function ItemSPR_Get() As Boolean
        If Not AP.AP_Shared.SetupSM.IsUseSPM Then Return True
        Dim oRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceRange_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@SellDate", oRow("QuoteDate"))
            .SqlParaAdd("@BranchID", oRow("BranchID"))
            .SqlParaAdd("@OrglID", oRow("OrglID"))
            Dim oTable As DataTable = .ReturnDataTable
            If Not oTable Is Nothing AndAlso oTable.Rows.Count > 0 Then
                Dim frm As New AP.AP_frmShowData
                With frm
                    .GridID = "SPRE"
                    .Msg = "Một số mặt hàng có đơn giá bán vượt khung. Anh/Chị vui lòng kiểm tra lại."
                    .Data = oTable
                    .ShowDialog()
                End With
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Reloads the staged lines for SessionID, the same call as ItemLoad(True).
    ''' </summary>
    Public Sub ItemSDM_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuoteItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MRowID", SessionID)
            .SqlParaAdd("@IsTemp", 1)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Fetches rows imported into the output named by JS_OutputName and merges them into ItemData.
    ''' AcceptChanges first marks the existing rows Unchanged. Columns that ItemData lacks are
    ''' ignored because of MissingSchemaAction.Ignore.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuoteItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Dim oTable As DataTable = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(oTable, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Asks for validation errors for this session and flags each reported cell on the matching
    ''' ItemData row, found by RowID. Error rows with no matching line are skipped. The method
    ''' returns True only when ItemData ends up with errors.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Dim oRow As DataRow = ListPosition()
        Dim oTable As DataTable = AP.Func.AP_DataErr(SessionID, Trans.TransID, oRow("BranchID"), oRow("QuoteDate"), "", iSave)
        If oTable.Rows.Count > 0 Then
            Dim idx As Integer = -1
            For Each row As DataRow In oTable.Rows
                idx = JS_Data.JS_FindInTable(ItemData, "RowID", row("RowID"))
                If idx < 0 Then Continue For
                ItemData.Rows(idx).SetColumnError(row("ColID"), row("ErrorText"))
                ' Besides the cell error, a row-level message is set so that the grid marks the
                ' whole line as containing a bad cell.
                If ItemData.Rows(idx).HasErrors Then ItemData.Rows(idx).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If ItemData.HasErrors Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Loads the saved commission lines of the current quote, with IsTmp set to 0. ComData is
    ''' replaced but not bound to a BindingSource here.
    ''' </summary>
    Public Sub ComLoad()
        Dim oRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuoteCom_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", oRow("MRowID"))
            .SqlParaAdd("@IsTmp", 0)
            ComData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Uses the same pattern as ItemSave. Deleted rows are left as they are and unchanged rows are
    ''' forced to Added, so TableSave sends every live commission line under SessionID. Lines are
    ''' not renumbered.
    ''' </summary>
    Public Function ComSave() As Boolean
        For i As Integer = 0 To ComData.Rows.Count - 1
            If ComData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            Else
                If ComData.Rows(i).RowState = DataRowState.Unchanged Then ComData.Rows(i).SetAdded()
                ComData.Rows(i).EndEdit()
            End If
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spQuoteCom_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ReceiverID", SqlDbType.VarChar, 25, "ReceiverID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@UnitCom1", SqlDbType.Decimal, 18, "UnitCom1")
            .SqlParaAdd("@UnitCom2", SqlDbType.Decimal, 18, "UnitCom2")
            .SqlParaAdd("@PerCom", SqlDbType.Decimal, 18, "PerCom")
            .SqlParaAdd("@BaseAmt", SqlDbType.Decimal, 18, "BaseAmt")
            .SqlParaAdd("@ComAmt", SqlDbType.Decimal, 18, "ComAmt")

            Return .TableSave(ComData)
        End With
    End Function
End Class
