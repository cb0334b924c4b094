' Manages one type of inventory adjustment voucher in two layers: a master list (ListData, bound
' through ListBind) and its item lines (ItemData, split by the IsImp flag into ItemExp and ItemImp
' views). Every master operation works on the row ListPosition returns, so the binding's current
' position decides which voucher is read, saved, deleted, printed or checked. All database work
' goes through the shared JS_SVR object, which is cleared and refilled with a command and
' parameters on each call. SessionID links item rows staged for a session with the master save,
' the error check, the limit check and printing. Item imports merge server rows into ItemData and
' then call ItemSplit to rebuild both views.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs

Public Class IM_clsAlter
    ''' <summary>
    ''' Thông tin phiên làm
    ''' </summary>
    ''' <remarks></remarks>
    Property SessionID As String
    ''' <summary>
    ''' 0: đọc ds, 1: sửa phiếu (Nguyên mẫu), 2: sửa phiếu (yêu cầu in ra lại)
    ''' </summary>
    ''' <remarks></remarks>
    Property iSave As Byte
    ''' <summary>
    ''' Its FixedID, LenNo and IsFront settings are sent to IM_spAlter_Save along with Trans.IsAuto.
    ''' </summary>
    Property Code As New AD_clsTransCode

    ''' <summary>
    ''' Supplies TransID, iData, IsApp and IsAuto. It must be set before ListLoad, ListAdd or
    ''' ListSave run, because each of them reads it.
    ''' </summary>
    Property Trans As JS_clsTrans
    ''' <summary>
    ''' Master
    ''' </summary>
    ''' <remarks></remarks>
    Property ListData As New DataTable
    ''' <summary>
    ''' Its Position picks the row that every List* method acts on, through ListPosition.
    ''' </summary>
    Property ListBind As New BindingSource
    ''' <summary>
    ''' Condition
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlter_Find"
            .SqlParaClear()

            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dtTemp As DataTable = .ReturnDataTable
                If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                    JS_UpdateRow(dtTemp.Rows(0), ListPosition(), "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub
    ''' <summary>
    ''' Refreshes just the current voucher from the server. The filter doubles any quote in MRowID,
    ''' so a value of O'1 is sent as 'O''1'.
    ''' </summary>
    Sub ListEdit()
        Dim nRowEdit As DataRow = ListPosition()
        Dim where As String = " WHERE (G.MRowID='" & nRowEdit("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub

    ''' <summary>
    ''' Dates come from the server clock when SetupIM.IsEntryTime is set, and from JS_CurrentDate
    ''' otherwise. iApp becomes 1 when the transaction uses approval and 3 when it does not.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim nRowEdit As DataRow = ListData.NewRow
        JS_FixNull(nRowEdit)

        With nRowEdit
            If AP_Shared.SetupIM.IsEntryTime Then
                .Item("DocumentDate") = AP_SvrDate()
                .Item("EntryTime") = AP_SvrDate()
            Else
                .Item("DocumentDate") = JS_CurrentDate
                .Item("EntryTime") = JS_CurrentDate
            End If
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iData") = Trans.iData
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(nRowEdit)
        ' Moving to the last row makes the new row current, so ListPosition and the bound controls
        ' point at it. ListRead then shows its defaults.
        ListBind.MoveLast()

        ListRead()
        Return nRowEdit
    End Function
    ''' <summary>
    ''' Starts from a full copy of the current row. It blanks MRowID, DocumentID and SysID and
    ''' resets Inherited and iClosed, so the copy has no identity yet and ListSave fills one in.
    ''' Unlike ListAdd, DocumentDate always takes JS_CurrentDate, and iData is kept from the source
    ''' row.
    ''' </summary>
    Function ListCopy() As DataRow
        Dim nRowCopy As DataRow = ListPosition()
        Dim nRowEdit As DataRow = ListData.NewRow
        JS_FixNull(nRowEdit)
        JS_CopyRow(nRowCopy, nRowEdit)

        With nRowEdit
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("EntryTime") = IIf(AP_Shared.SetupIM.IsEntryTime, AP_SvrDate, JS_CurrentDate)
            .Item("Memo2") = "Copied from " & nRowCopy.Item("DocumentID")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("SysID") = ""
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(nRowEdit)
        ListBind.MoveLast()

        ListRead()
        Return nRowEdit
    End Function
    ''' <summary>
    ''' Gives SessionID a new value on every call before the server delete, and returns whatever
    ''' ExecNonTrans reports.
    ''' </summary>
    Function ListDel() As Boolean
        SessionID = JS_NewID()
        Dim nRowEdit As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlter_Del"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", nRowEdit("MRowID"))
            .SqlParaAdd("@LoginID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' TransID and CreatorID come from the current transaction and login, not from the row. When
    ''' the procedure returns a row, its MRowID and DocumentID are written back into the current
    ''' row, which is how a new or copied voucher gets its server-assigned ID. The result is that
    ''' row's IsReturn; False is returned when no row comes back.
    ''' </summary>
    Function ListSave() As Boolean
        Dim nRowEdit As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlter_Save"
            .SqlParaClear()

            .SqlParaAdd("@MRowID", nRowEdit("MRowID"))
            .SqlParaAdd("@DocumentID", nRowEdit("DocumentID"))
            .SqlParaAdd("@DocumentDate", nRowEdit("DocumentDate"))
            .SqlParaAdd("@EntryTime", nRowEdit("EntryTime"))
            .SqlParaAdd("@Memo1", nRowEdit("Memo1"))
            .SqlParaAdd("@Memo2", nRowEdit("Memo2"))
            .SqlParaAdd("@ObjectID", nRowEdit("ObjectID"))
            .SqlParaAdd("@BranchID", nRowEdit("BranchID"))
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@IEModeID1", nRowEdit("IEModeID1"))
            .SqlParaAdd("@IEModeID2", nRowEdit("IEModeID2"))
            .SqlParaAdd("@SysID", nRowEdit("SysID"))
            .SqlParaAdd("@iOffset", nRowEdit("iOffset"))
            .SqlParaAdd("@iData", nRowEdit("iData"))
            .SqlParaAdd("@iApp", nRowEdit("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)

            Dim dtReturn As DataTable = .ReturnDataTable
            If dtReturn IsNot Nothing AndAlso dtReturn.Rows.Count > 0 Then
                nRowEdit("MRowID") = dtReturn.Rows(0)("MRowID")
                nRowEdit("DocumentID") = dtReturn.Rows(0)("DocumentID")
                ListRead()

                Return dtReturn.Rows(0)("IsReturn")
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' Queries only in reprint-edit mode (iSave = 2). In every other mode it returns False without
    ''' touching the database.
    ''' </summary>
    Function ListExists() As Boolean
        If iSave <> 2 Then Return False

        Dim nRowEdit As DataRow = ListPosition()

        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", nRowEdit("DocumentID"))

            dt = .ReturnDataTable
        End With

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' ObjectID, Memo1 and Memo2 are always overwritten from the reference. IEModeID1 and IEModeID2
    ''' are overwritten only when the reference value is not an empty string, so an empty reference
    ''' keeps what the user had.
    ''' </summary>
    Sub ListInfo(ByVal _ISID As String, ByVal _IRID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlter_Info"
            .SqlParaClear()
            .SqlParaAdd("@ISID", _ISID)
            .SqlParaAdd("@IRID", _IRID)

            Dim dtInfo As DataTable = .ReturnDataTable
            If dtInfo.Rows.Count > 0 Then
                Dim nRowEdit As DataRow = ListPosition()
                With nRowEdit
                    .Item("ObjectID") = dtInfo.Rows(0)("ObjectID")

                    If Not dtInfo.Rows(0)("IEmodeID1").Equals("") Then
                        .Item("IEModeID1") = dtInfo.Rows(0)("IEmodeID1")
                    End If
                    If Not dtInfo.Rows(0)("IEmodeID2").Equals("") Then
                        .Item("IEModeID2") = dtInfo.Rows(0)("IEmodeID2")
                    End If
                    .Item("Memo1") = dtInfo.Rows(0)("Memo1")
                    .Item("Memo2") = dtInfo.Rows(0)("Memo2")
                End With
                ListRead()
            End If
        End With
    End Sub 'Thong tin tham chieu


    ''' <summary>
    ''' When the list has no position, it returns a new detached row that is never added to
    ''' ListData, so writes to it change nothing in the list. A current row that is deleted or
    ''' detached triggers AcceptChanges, which removes deleted rows, and then a retry on the new
    ''' current row.
    ''' </summary>
    Function ListPosition() As DataRow
        Dim nRow As DataRow
        If ListBind.Position < 0 Then
            nRow = ListData.NewRow
            JS_FixNull(nRow)
        Else
            nRow = CType(ListBind.Current, DataRowView).Row
            If nRow.RowState = DataRowState.Deleted OrElse nRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                nRow = ListPosition()
            End If

        End If

        Return nRow
    End Function
    ''' <summary>
    ''' Commits any pending edit, then pulls the data-source values into every bound control. Call
    ''' it after changing row values in code so the form shows them.
    ''' </summary>
    Sub ListRead()
        ListBind.EndEdit()
        For Each bin As Binding In ListBind.CurrencyManager.Bindings
            bin.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The opposite of ListRead: it pushes the values shown in bound controls back into the current
    ''' row.
    ''' </summary>
    Sub ListWrite()
        ListBind.EndEdit()
        For Each bin As Binding In ListBind.CurrencyManager.Bindings
            bin.WriteValue()
        Next

    End Sub
    Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function


    ''' <summary>
    ''' Opens the print form modally for the current voucher, passing its MRowID, DocumentID and the
    ''' SessionID. The form is disposed once it closes.
    ''' </summary>
    Sub ListPrint(ByVal allow As JS_MenuAllow)
        Dim nRowEdit As DataRow = ListPosition()

        Dim frm As New IM_prtVoucherIA
        With frm
            .MenuAllow = allow
            .MenuAllow.ParaFR.MenuID = Trans.TransID
            .MenuAllow.ParaFR.MRowID = nRowEdit("MRowID")
            .MenuAllow.ParaFR.EntryID = nRowEdit("DocumentID")
            .MenuAllow.ParaFR.SessionID = SessionID
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Detail
    ''' </summary>
    ''' <remarks></remarks>
    Property ItemData As New DataTable
    ''' <summary>
    ''' Rows with IsImp False. ItemSplit replaces this object, so references taken earlier keep the
    ''' old view.
    ''' </summary>
    Property ItemExp As New DataView
    ''' <summary>
    ''' Rows with IsImp True, rebuilt by ItemSplit in the same way as ItemExp.
    ''' </summary>
    Property ItemImp As New DataView


    Sub ItemLoad(ByVal isTemp As Boolean)
        ' IIf evaluates both arguments, so ListPosition runs even for a temp load. Temp loads key
        ' on SessionID, and normal loads key on the current voucher's MRowID.
        Dim cMRowID As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlterItem_Load"
            .SqlParaClear()

            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MRowID", cMRowID)
            .SqlParaAdd("@IsTemp", isTemp)

            ItemData = .ReturnDataTable
        End With
        ItemSplit()
    End Sub
    ''' <summary>
    ''' AcceptChanges first removes deleted rows and marks the rest Unchanged. Field(Of Boolean)
    ''' needs a non-null IsImp in each row, which ItemNew sets.
    ''' </summary>
    Sub ItemSplit()
        ItemData.AcceptChanges()
        ItemExp = (From row In ItemData Where row.Field(Of Boolean)("IsImp") = False Select row).AsDataView
        ItemImp = (From row In ItemData Where row.Field(Of Boolean)("IsImp") = True Select row).AsDataView
    End Sub
    Function ItemSave() As Boolean
        For Each nrow As DataRow In ItemData.Rows
            If nrow.RowState = DataRowState.Deleted Then Continue For
            ' Unchanged rows are marked Added so the table save sends every kept row again, not
            ' just edited ones. Deleted rows are skipped and stay deleted.
            If nrow.RowState = DataRowState.Unchanged Then nrow.SetAdded()

            ' IndexOf still counts deleted rows. For rows A, B (deleted) and C, A gets 1 and C
            ' gets 3.
            nrow("iRow") = ItemData.Rows.IndexOf(nrow) + 1
            nrow.EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlterTmp_Save"
            .SqlParaClear()

            ' Each parameter after SessionID takes its value, row by row, from the column it
            ' names, with the given type and size.
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@IRSRowID", SqlDbType.VarChar, 20, "IRSRowID")
            .SqlParaAdd("@SOmRowID", SqlDbType.VarChar, 20, "SOmRowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 25, "LotID")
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
            .SqlParaAdd("@IdentityID", SqlDbType.VarChar, 20, "IdentityID")
            .SqlParaAdd("@RdRowID", SqlDbType.VarChar, 20, "RdRowID")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@AlloRatio", SqlDbType.Decimal, 18, "AlloRatio")
            .SqlParaAdd("@OffsetID", SqlDbType.VarChar, 20, "OffsetID")
            .SqlParaAdd("@IsScale", SqlDbType.Bit, 2, "IsScale")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 2, "IsFixed")
            .SqlParaAdd("@IsImp", SqlDbType.Bit, 2, "IsImp")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")

            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' iRow is the row count before the add plus one, so a table holding 4 rows numbers the new one
    ''' 5. AlloRatio, Factor1 and Factor3 start at 1 and OffsetID at "1".
    ''' </summary>
    Function ItemNew(ByVal isImp As Boolean) As DataRow
        Dim nRow As DataRow = ItemData.NewRow
        JS_FixNull(nRow)

        With nRow
            .Item("IsImp") = isImp
            .Item("AlloRatio") = 1
            .Item("OffsetID") = "1"
            .Item("Factor1") = 1
            .Item("Factor3") = 1
            .Item("iRow") = ItemData.Rows.Count + 1
        End With
        ItemData.Rows.Add(nRow)

        Return nRow
    End Function

    ''' <summary>
    ''' Merges the session's rows of one side (import or export) into ItemData and returns the RSID
    ''' of the table's last row afterwards. It returns "" when ItemData is empty.
    ''' </summary>
    Function ItemSS_Get(ByVal isImp As Boolean) As String
        ItemData.AcceptChanges()
        Dim RSID As String = ""
        Dim nRowMst As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlterItem_GSS"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsImp", isImp)

            Dim dt As DataTable = .ReturnDataTable

            ItemData.AcceptChanges()
            ' MissingSchemaAction.Ignore drops returned columns that ItemData lacks. The
            ' AcceptChanges before it leaves every existing row Unchanged.
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
        End With

        If ItemData.Rows.Count > 0 Then
            RSID = ItemData.Rows(ItemData.Rows.Count - 1)("RSID")
        End If
        ItemSplit()

        Return RSID
    End Function
    ''' <summary>
    ''' Merges the rows linked to request IRS into the session's items, then rebuilds both views.
    ''' </summary>
    Sub ItemRS_Get(ByVal IRS As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlterItem_GRS"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransRQ", IRS)
            .SqlParaAdd("@IsLoad", 1)

            Dim dt As DataTable = .ReturnDataTable

            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
        End With

        ItemSplit()
    End Sub
    ''' <summary>
    ''' Pulls rows inherited from dataID, sending SessionID as the entry key, and merges them the
    ''' same way.
    ''' </summary>
    Sub Inherit_Get(ByVal dataID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlterItem_IHR"
            .SqlParaClear()

            .SqlParaAdd("@DataID", dataID)
            .SqlParaAdd("@EntryID", SessionID)
            Dim dt As DataTable = .ReturnDataTable

            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
        End With

        ItemSplit()
    End Sub

    ''' <summary>
    ''' Merges rows read from the import output named by JS_OutputName into ItemData.
    ''' </summary>
    Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlterItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)

            Dim dt As DataTable = .ReturnDataTable

            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
        End With
        ItemSplit()
    End Sub
    ''' <summary>
    ''' Returns True when the server reports lines outside the allowed quantity limit, after showing
    ''' them in a modal grid. The message tells the user that some items issued against import or
    ''' export requests are too few or too many. It returns False when nothing is reported.
    ''' </summary>
    Function ItemLimit() As Boolean
        Dim nRowMst As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spAlterItem_Limit"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", nRowMst("MRowID"))
            Dim dtTemp As DataTable = .ReturnDataTable

            If Not (dtTemp Is Nothing OrElse dtTemp.Rows.Count = 0) Then
                Dim frm As New AP_frmShowData
                With frm
                    .GridID = "IALMT"
                    .Msg = "Một số mặt hàng xuất kho theo YCNK/YCXK ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé."
                    .Data = dtTemp
                    .ShowDialog()
                    .Dispose()
                End With

                Return True
            End If
        End With

        Return False
    End Function

    ''' <summary>
    ''' Marks server-reported errors on matching item rows, found by RowID, and returns True when
    ''' ItemData then holds any row error. It returns False at once when the server reports none.
    ''' </summary>
    Function ItemErrors() As Boolean
        Dim nRowMst As DataRow = ListPosition()
        Dim dt As DataTable = AP_DataErr(SessionID, Trans.TransID, nRowMst("BranchID"), nRowMst("DocumentDate"), "", iSave)
        If dt.Rows.Count <= 0 Then Return False

        Dim iRowErr As Integer = -1
        For Each ndr As DataRow In dt.Rows
            ' Errors flagged iFilter = 1 apply only when the voucher's iOffset is 2. For example,
            ' with iOffset 0 such an error is skipped, and with iOffset 2 it is shown.
            If ndr("iFilter") = 1 AndAlso ListPosition()("iOffset") <> 2 Then Continue For

            iRowErr = JS_FindInTable(ItemData, "RowID", ndr("RowID"))
            ' An error whose RowID is not in ItemData is ignored.
            If iRowErr < 0 Then Continue For

            'Set Error to Grid
            ItemData.Rows(iRowErr).SetColumnError(ndr.Item("ColID"), ndr.Item("ErrorText"))
            ' The row-level text makes the grid flag the whole row, in addition to the cell error
            ' set above.
            If ItemData.Rows(iRowErr).HasErrors Then ItemData.Rows(iRowErr).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If ItemData.HasErrors Then
            Return True
        End If
        Return False
    End Function

End Class
