' Keeps a voucher header table (ListData) and its line-item table (ItemData), each exposed through
' a BindingSource, and moves them to and from the database through stored procedures on the shared
' JS_SVR connection. Every header operation acts on the row that ListPosition resolves from
' ListBind, so the binding position decides which voucher is edited, saved, deleted or printed.
' SessionID links the steps: ItemSave writes the lines to a temporary store under it, the *_Get
' methods and ItemErrors read by it, and ListSave and printing pass it on. It is public, and
' within this class only ListDel assigns it. Trans must be assigned before most calls, because
' they read Trans.TransID. Option Compare Text makes string comparisons case-insensitive, so the
' Select Case in ListPrint treats "ii" the same as "II".
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class IM_clsInside

    ''' <summary>
    ''' Key for the temporary line store and for error lookups; it is sent unchanged by ItemSave,
    ''' ListSave, ItemErrors and ListPrint.
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Save mode passed to the save procedure and to AP_DataErr; ListExists only queries when it
    ''' equals 2.
    ''' </summary>
    Public Property iSave As Byte

    ''' <summary>
    ''' Numbering settings (FixedID, LenNo, IsFront) that ListSave forwards so the server can build
    ''' the document number.
    ''' </summary>
    Public Property Code As New AD_clsTransCode
    ''' <summary>
    ''' Transaction kind; its TransID scopes list queries and selects the print form, and IsApp
    ''' decides the iApp value on new rows.
    ''' </summary>
    Public Property Trans As JS_clsTrans

    ''' <summary>
    ''' Replaced wholesale by ListQuery and ItemLoad, and ListBind or ItemBind is rebound each time,
    ''' so references to an old table go stale.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ItemData As New DataTable
#Region "Binding Source..."
    Public Property ItemBind As New BindingSource

    Public Property ListBind As New BindingSource

#End Region

#Region "-Load List..."
    ''' <summary>
    ''' With isTemp False, the result replaces ListData and is rebound. With isTemp True, only the
    ''' first returned row is passed to JS_UpdateRow with the current row and the key column
    ''' "MRowID", which refreshes one voucher without rebuilding the list. An empty result changes
    ''' nothing.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInside_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim tbl As DataTable = .ReturnDataTable
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(tbl.Rows(0), ListPosition(), "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim row As DataRow = ListPosition()
        ' Single quotes in the ID are doubled so it can sit inside the SQL string literal of the
        ' WHERE text. For example, A'1 becomes A''1.
        Dim where As String = " WHERE (G.MRowID='" & Replace(row!MRowID.ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    ''' <summary>
    ''' Builds a blank header row with null-fixed columns. The dates come from the server when
    ''' SetupIM.IsEntryTime is set, and from the client's current date otherwise. iApp is 1 for an
    ''' IsApp transaction and 3 otherwise.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(row)
        With row
            If AP_Shared.SetupIM.IsEntryTime Then
                !DocumentDate = AP_SvrDate()
                !EntryTime = AP_SvrDate()
            Else
                !DocumentDate = JS_Common.JS_CurrentDate
                !EntryTime = JS_Common.JS_CurrentDate
            End If
            !BranchID = JS_Common.JS_BranchID
            !TransID = Trans.TransID
            !iData = Trans.iData
            !iApp = IIf(Trans.IsApp, 1, 3)
            !CreatorID = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(row)
        ' The new row is appended at the end, so MoveLast makes it current, and ListRead then
        ' pushes its values into the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function

    ''' <summary>
    ''' Copies the current header into a new row. MRowID and DocumentID are blanked so that ListSave
    ''' later receives new ones from the server. Inherited and iClosed are reset to 0, and Memo2
    ''' records the source document number.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim rowCopy As DataRow = ListPosition()
        Dim row As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(row)
        JS_Data.JS_CopyRow(rowCopy, row)
        With row
            !MRowID = ""
            !DocumentID = ""
            !DocumentDate = JS_Common.JS_CurrentDate
            !EntryTime = IIf(AP_Shared.SetupIM.IsEntryTime, AP_SvrDate(), JS_Common.JS_CurrentDate)
            !Memo2 = "Copied from " & rowCopy!DocumentID
            !BranchID = JS_Common.JS_BranchID
            !TransID = Trans.TransID
            !iApp = IIf(Trans.IsApp, 1, 3)
            !Inherited = 0
            !iClosed = 0
            !CreatorID = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function

    ''' <summary>
    ''' Looks up six header fields from the given SO and RS identifiers and copies the first result
    ''' row into the current voucher. When nothing is found, the voucher is left untouched.
    ''' </summary>
    Public Sub ListInfo(_SOID As String, _RSID As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInside_Info"
            .SqlParaClear()
            .SqlParaAdd("@SOID", _SOID)
            .SqlParaAdd("@RSID", _RSID)
            Dim tbl As DataTable = .ReturnDataTable
            If tbl.Rows.Count > 0 Then
                Dim row As DataRow = ListPosition()
                With row
                    !ObjectID = tbl.Rows(0)!ObjectID
                    !IEModeID = tbl.Rows(0)!IEmodeID
                    !Memo1 = tbl.Rows(0)!Memo1
                    !Memo2 = tbl.Rows(0)!Memo2
                    !DevReceiver = tbl.Rows(0)!DevReceiver
                    !DevAddr = tbl.Rows(0)!DevAddr
                End With
                ListRead()
            End If
        End With
    End Sub

    Public Function ListDel() As Boolean
        ' A fresh SessionID is generated before every delete and sent along with the MRowID and
        ' login, so any later step that uses SessionID refers to this delete session.
        SessionID = JS_Funs.JS_NewID
        Dim row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInside_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Sends the current header plus the numbering settings, iSave and SessionID. The server's
    ''' first result row supplies the final MRowID and DocumentID, which are written back into the
    ''' row and shown through ListRead. The function returns that row's IsReturn flag, or False when
    ''' no row comes back.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim row As DataRow = ListPosition()
        Dim tbl As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInside_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@DocumentID", row("DocumentID"))
            .SqlParaAdd("@DocumentDate", row("DocumentDate"))
            .SqlParaAdd("@EntryTime", row("EntryTime"))
            .SqlParaAdd("@Memo1", row("Memo1"))
            .SqlParaAdd("@Memo2", row("Memo2"))
            .SqlParaAdd("@ObjectID", row("ObjectID"))
            .SqlParaAdd("@BranchID", row("BranchID"))
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@IEModeID", row("IEModeID"))
            .SqlParaAdd("@StageID", row("StageID"))
            .SqlParaAdd("@DebtID", row("DebtID"))
            .SqlParaAdd("@SysID", row("SysID"))
            .SqlParaAdd("@iData", row("iData"))
            .SqlParaAdd("@iApp", row("iApp"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            tbl = .ReturnDataTable()

        End With
        ' An empty or missing result leaves the row's identifiers unchanged and reports failure.
        If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
            row("MRowID") = tbl.Rows(0)("MRowID")
            row("DocumentID") = tbl.Rows(0)("DocumentID")
            ListRead()
            Return tbl.Rows(0)!IsReturn
        End If
        Return False
    End Function

    ''' <summary>
    ''' Reports a duplicate document number only in save mode 2, by looking up the current
    ''' DocumentID in GA_tblEntry. In every other mode it returns False without a query.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave = 2 Then
            Dim row As DataRow = ListPosition()
            Dim tbl As New DataTable
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
                .SqlParaClear()
                .SqlParaAdd("@DocumentID", row("DocumentID"))
                tbl = .ReturnDataTable()
            End With
            If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' When nothing is selected (Position -1), it returns a detached, null-fixed row, so callers
    ''' always get a row. If the current row is deleted or detached, AcceptChanges removes deleted
    ''' rows from ListData, and the method resolves the position again.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow
            JS_Data.JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If
        Return row
    End Function

    ''' <summary>
    ''' EndEdit commits any pending edit, then each binding re-reads its data source, so the
    ''' controls show values that were set in code.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' The reverse of ListRead: the values in the controls are pushed into the current data row.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 when ListBind is Nothing, otherwise the number of rows visible through the binding
    ''' source.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        End If
        Return ListBind.Count
    End Function
#End Region

#Region "-Print..."
    ''' <summary>
    ''' Opens the voucher form that matches TransID ("II" or "IE") as a modal dialog. It passes the
    ''' MRowID, DocumentID and SessionID through allow.ParaFR, then disposes the form. Any other
    ''' TransID prints nothing.
    ''' </summary>
    Public Sub ListPrint(allow As JS_MenuAllow)
        Dim row As DataRow = ListPosition()
        Select Case Trans.TransID
            Case "II"
                Dim printII As New IM_prtVoucherII
                With printII
                    .MenuAllow = allow
                    .MenuAllow.ParaFR.MenuID = Trans.TransID
                    .MenuAllow.ParaFR.MRowID = row("MRowID")
                    .MenuAllow.ParaFR.EntryID = row("DocumentID")
                    .MenuAllow.ParaFR.SessionID = SessionID
                    .ShowDialog()
                    .Dispose()
                End With

            Case "IE"
                Dim printIE As New IM_prtVoucherIE
                With printIE
                    .MenuAllow = allow
                    .MenuAllow.ParaFR.MenuID = Trans.TransID
                    .MenuAllow.ParaFR.MRowID = row("MRowID")
                    .MenuAllow.ParaFR.EntryID = row("DocumentID")
                    .MenuAllow.ParaFR.SessionID = SessionID
                    .ShowDialog()
                    .Dispose()
                End With
        End Select
    End Sub
#End Region

#Region "-Item..."
    ''' <summary>
    ''' In temp mode, the lines are read by SessionID. Otherwise they are read by the current
    ''' voucher's MRowID. Either way, ItemData is replaced and rebound.
    ''' </summary>
    Public Sub ItemLoad(isTemp As Boolean)
        Dim mRowID As String
        mRowID = IIf(isTemp, SessionID, ListPosition()!MRowID)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MRowID", mRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable()
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Prepares every non-deleted line before the table save. Unchanged rows are marked Added so
    ''' they are sent as well. iRow is set to the row's index plus 1, and deleted rows still count
    ''' in that index. For example, with row 0 deleted, row 1 gets iRow 2.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For Each row As DataRow In ItemData.Rows
            If row.RowState = DataRowState.Deleted Then
                Continue For
            End If
            If row.RowState = DataRowState.Unchanged Then
                row.SetAdded()
            End If
            row("iRow") = ItemData.Rows.IndexOf(row) + 1
            row.EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each of these parameters names the ItemData column it takes its value from, row by
            ' row, during TableSave.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 20, "MPMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 20, "MOMRowID")
            .SqlParaAdd("@EOMRowID", SqlDbType.VarChar, 20, "EOMRowID")
            .SqlParaAdd("@IRSRowID", SqlDbType.VarChar, 20, "IRSRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 20, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 20, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 20, "LotID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@SpotID", SqlDbType.VarChar, 20, "SpotID")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 2, "IsFixed")
            .SqlParaAdd("@IsImp", SqlDbType.Bit, 2, "IsImp")
            .SqlParaAdd("@IsScale", SqlDbType.Bit, 2, "IsScale")
            .SqlParaAdd("@IdentityID", SqlDbType.VarChar, 20, "IdentityID")
            .SqlParaAdd("@RdRowID", SqlDbType.VarChar, 20, "RdRowID")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 20, "ViewF3ID")
            .SqlParaAdd("@IsInput", SqlDbType.Bit, 2, "IsInput")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function


    ''' <summary>
    ''' Appends a new line with null-fixed columns. Factor1 and Factor3 start at 1. iRow continues
    ''' the count, so a table with 3 rows gives the new line an iRow of 4.
    ''' </summary>
    Public Function ItemNew(_IsImp As Boolean) As DataRow
        Dim row As DataRow = ItemData.NewRow
        JS_Data.JS_FixNull(row)
        With row
            !IsImp = _IsImp
            ' A typed line carries no direction: the save takes the voucher's kind.
            !IsInput = DBNull.Value
            !Factor1 = 1
            !Factor3 = 1
            !iRow = ItemData.Rows.Count + 1
        End With
        ItemData.Rows.Add(row)
        Return row
    End Function
#End Region

#Region "-Get Data Ref..."
    Public Sub Inherit_Get(_DataID As String)
        ' AcceptChanges runs before and after the query, so existing lines are Unchanged when the
        ' result is merged in. MissingSchemaAction.Ignore drops any result columns that ItemData
        ' lacks.
        ItemData.AcceptChanges()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_IHR"
            .SqlParaClear()
            .SqlParaAdd("@DataID", _DataID)
            .SqlParaAdd("@EntryID", SessionID)
            .SqlParaAdd("@TransID2", Trans.TransID)
            Dim tbl As DataTable = .ReturnDataTable()
            ItemData.AcceptChanges()
            ' preserveChanges True keeps the current values of rows that match on a key. Rows that
            ' do not match are appended.
            ItemData.Merge(tbl, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Merges the lines fetched for SessionID and returns the RSID of the last row in ItemData, or
    ''' an empty string when the table is empty.
    ''' </summary>
    Public Function ItemSS_Get() As String
        ItemData.AcceptChanges()
        Dim rsid As String = ""
        Dim row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_GSS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Dim tbl As DataTable = .ReturnDataTable()
            ItemData.AcceptChanges()
            ItemData.Merge(tbl, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        If ItemData.Rows.Count > 0 Then rsid = ItemData.Rows(ItemData.Rows.Count - 1)!RSID
        Return rsid
    End Function

    ''' <summary>
    ''' Merges the lines fetched for SessionID and TransID into ItemData, using the same
    ''' accept-then-merge pattern as Inherit_Get, with IsLoad fixed at 1.
    ''' </summary>
    Public Sub ItemRS_Get()
        ItemData.AcceptChanges()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_GRS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@IsLoad", 1)
            Dim tbl As DataTable = .ReturnDataTable()
            ItemData.AcceptChanges()
            ItemData.Merge(tbl, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as ItemRS_Get, but uses the GSO procedure.
    ''' </summary>
    Public Sub ItemSO_Get()
        ItemData.AcceptChanges()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_GSO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@IsLoad", 1)
            Dim tbl As DataTable = .ReturnDataTable()
            ItemData.AcceptChanges()
            ItemData.Merge(tbl, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Same merge pattern as above, keyed only by SessionID, with IsLoad set to 1.
    ''' </summary>
    Public Sub ItemII_Get()
        ItemData.AcceptChanges()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_GII"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim tbl As DataTable = .ReturnDataTable()
            ItemData.AcceptChanges()
            ItemData.Merge(tbl, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Merges the rows that the import procedure returns for the current output name into the
    ''' existing lines.
    ''' </summary>
    Public Sub ItemExcel()
        ItemData.AcceptChanges()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Dim tbl As DataTable = .ReturnDataTable()
            ItemData.AcceptChanges()
            ItemData.Merge(tbl, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
#End Region

#Region "-Error Data in Detail Gird..."
    ''' <summary>
    ''' Fetches error rows for the session and the voucher's branch, date, system and save mode. It
    ''' returns False at once when there are none.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim rowList As DataRow = ListPosition()
        Dim tblErr As DataTable = AP_DataErr(SessionID, Trans.TransID, rowList!BranchID, rowList!DocumentDate, rowList!SysID, iSave)
        If tblErr.Rows.Count <= 0 Then Return False
        Dim idxRow As Integer = -1
        For Each row As DataRow In tblErr.Rows
            ' Errors with iFilter 1 are skipped when the voucher has a DebtID and its DebtAcctID
            ' equals the error's CellText.
            If row!iFilter = 1 Then
                If Not ListPosition()!DebtID.Equals("") Then
                    If ListPosition()!DebtAcctID.Equals(row!CellText) Then Continue For
                End If
            End If
            ' Each error is matched to a line by RowID. Errors with no matching line are ignored.
            idxRow = JS_Data.JS_FindInTable(ItemData, "RowID", row!RowID)
            If idxRow >= 0 Then
                ' Marks the named column, then sets a row-level message so the grid can flag the
                ' whole line.
                ItemData.Rows(idxRow).SetColumnError(row!ColID, row!ErrorText)
                If ItemData.Rows(idxRow).HasErrors Then ItemData.Rows(idxRow).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        ' HasErrors checks every line in ItemData, so errors left from an earlier call also make
        ' this return True.
        If ItemData.HasErrors Then Return True
        Return False
    End Function
#End Region

End Class
