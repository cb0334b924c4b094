' Keeps one requirement document's header list (ListData through ListBind) and the lines of the
' current header (ItemData through ItemBind). It loads and saves them through stored procedures
' run on the shared JS_SVR helper. Almost every method reads the header under the cursor through
' ListPosition, using its MRowID, StageID, BranchID or RequireDate. Line loading, merging, checks,
' saving and printing all pass SessionID, which groups this editing session's lines on the server.
' Trans, Code, iSave and SessionID are set by the caller, not here, and decide how the header is
' saved, checked and printed.
Imports Welvotro.AP
Imports Welvotro.Libs
Public Class MM_clsRequire

    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' Numbering settings sent with every header save, alongside Trans.IsAuto.
    ''' </summary>
    Public Property Code As AP.AD_clsTransCode = New AP.AD_clsTransCode
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property ItemData As DataTable
    Public Property ItemBind As BindingSource

    ''' <summary>
    ''' Creates empty tables and binding sources so ListCount, ListPosition and the binding calls
    ''' work before any load.
    ''' </summary>
    Public Sub New()
        ItemBind = New BindingSource
        ListBind = New BindingSource()
        ListData = New DataTable
        ItemData = New DataTable
        ItemBind = New BindingSource
    End Sub

#Region "List"
    ''' <summary>
    ''' With IsTemp false, the search result replaces ListData and ListBind follows the new table.
    ''' With IsTemp true, only the first returned row is copied into the current row through
    ''' JS_UpdateRow, keyed on MRowID, and the rest of the list is left as it is.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequire_Find"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)

            If IsTemp Then
                Dim lTable As New DataTable
                lTable = .ReturnDataTable
                ' A missing or empty result leaves the current row untouched.
                If lTable IsNot Nothing AndAlso lTable.Rows.Count > 0 Then
                    JS_UpdateRow(lTable.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    ''' <summary>
    ''' Refreshes only the current header after an edit by filtering on its MRowID. Single quotes
    ''' are doubled so the value stays inside the literal, e.g. ab'c becomes 'ab''c'.
    ''' </summary>
    Public Sub ListEdit()
        Dim nRow = ListPosition()
        Dim _Where As String = " WHERE (M.MRowID='" & nRow("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ''' <summary>
    ''' Reads one header by id without touching ListData; returns Nothing when the server sends no
    ''' row.
    ''' </summary>
    Public Function ListGet(_MRID As String) As DataRow
        Dim lTable As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequire_Get"

            .SqlParaClear()
            .SqlParaAdd("@MRID", _MRID)
            lTable = .ReturnDataTable
        End With
        If lTable.Rows.Count > 0 Then
            Return lTable.Rows(0)
        Else : Return Nothing : End If
    End Function
    ''' <summary>
    ''' Appends a blank header with an empty MRowID and RequireID, today's date, and the current
    ''' branch and login. MRowID stays empty until ListSave writes back the server's id. MoveLast
    ''' and BindRead make the bound controls show the new row.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim lRow As DataRow = ListData.NewRow
        With lRow
            .Item("MRowID") = ""
            .Item("RequireID") = ""
            .Item("RequireDate") = JS_CurrentDate

            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("StageID") = ""
            .Item("ObjectID") = ""
            .Item("BranchID") = JS_BranchID

            .Item("TransID") = Trans.TransID

            .Item("DevShipper") = ""
            .Item("DevReceiver") = ""
            .Item("DevDriver") = ""
            .Item("DevAddr") = ""
            .Item("DevTel") = ""
            .Item("DevMobile") = ""
            .Item("IsWrap") = 0

            ' iApp is 1 when the transaction type has IsApp set and 3 otherwise; ListCopy uses the
            ' same rule.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("ProcPer") = 0
            .Item("iColor") = 0
            .Item("iSource") = 0

            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(lRow)
        ListBind.MoveLast()
        BindRead()
        Return lRow
    End Function
    ''' <summary>
    ''' Works like ListAdd but carries over the memo, stage, object, delivery fields, IsWrap and
    ''' iSource from the current header. Id, number, date, branch, creator and the status fields are
    ''' reset as for a new header; no lines are copied here.
    ''' </summary>
    Public Function ListCopy() As DataRow
        ' The source row is read before the new row is added, because MoveLast below changes which
        ' row is current.
        Dim oRow = ListPosition()
        Dim lRow As DataRow = ListData.NewRow
        With lRow
            .Item("MRowID") = ""
            .Item("RequireID") = ""
            .Item("RequireDate") = JS_CurrentDate

            .Item("Memo1") = oRow("Memo1")
            .Item("Memo2") = oRow("Memo2")
            .Item("StageID") = oRow("StageID")
            .Item("ObjectID") = oRow("ObjectID")
            .Item("BranchID") = JS_BranchID

            .Item("TransID") = Trans.TransID

            .Item("DevShipper") = oRow("DevShipper")
            .Item("DevReceiver") = oRow("DevReceiver")
            .Item("DevDriver") = oRow("DevDriver")
            .Item("DevAddr") = oRow("DevAddr")
            .Item("DevTel") = oRow("DevTel")
            .Item("DevMobile") = oRow("DevMobile")
            .Item("IsWrap") = oRow("IsWrap")

            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("ProcPer") = 0
            .Item("iColor") = 0
            .Item("iSource") = oRow("iSource")

            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(lRow)
        ListBind.MoveLast()
        BindRead()
        Return lRow
    End Function
    ''' <summary>
    ''' Deletes the current header on the server only; the row stays in ListData, and the
    ''' ExecNonQuery result becomes the Boolean return value.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequire_Del"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            ListDel = .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends every header field plus the save mode, session and numbering settings in one call. The
    ''' first returned row carries the server's MRowID, which is written back so an added header
    ''' gets its id, and IsReturn, which becomes the result; no returned row means False.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim lTable As New DataTable
        Dim nRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequire_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", nRow("MRowID"))
            .SqlParaAdd("@RequireID", nRow("RequireID"))
            .SqlParaAdd("@RequireDate", nRow("RequireDate"))

            .SqlParaAdd("@Memo1", nRow("Memo1"))
            .SqlParaAdd("@Memo2", nRow("Memo2"))
            .SqlParaAdd("@StageID", nRow("StageID"))
            .SqlParaAdd("@ObjectID", nRow("ObjectID"))
            .SqlParaAdd("@BranchID", nRow("BranchID"))

            .SqlParaAdd("@TransID", nRow("TransID"))

            .SqlParaAdd("@DevShipper", nRow("DevShipper"))
            .SqlParaAdd("@DevReceiver", nRow("DevReceiver"))
            .SqlParaAdd("@DevDriver", nRow("DevDriver"))
            .SqlParaAdd("@DevAddr", nRow("DevAddr"))
            .SqlParaAdd("@DevTel", nRow("DevTel"))
            .SqlParaAdd("@DevMobile", nRow("DevMobile"))
            .SqlParaAdd("@IsWrap", nRow("IsWrap"))

            .SqlParaAdd("@iApp", nRow("iApp"))
            .SqlParaAdd("@iSource", nRow("iSource"))
            .SqlParaAdd("@CreatorID", JS_LoginID)

            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@FixedID", Code.FixedID) : .SqlParaAdd("@LenNo", Code.LenNo) : .SqlParaAdd("@IsFront", Code.IsFront) : .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            lTable = .ReturnDataTable
        End With
        If lTable.Rows.Count > 0 Then
            nRow("MRowID") = lTable.Rows(0)("MRowID")
            ' Pushes the new MRowID to the bound controls.
            BindRead()
            Return lTable.Rows(0)("IsReturn")
        Else : Return False : End If
    End Function
    ''' <summary>
    ''' Returns True when any stored header already has the current RequireID; in any save mode
    ''' other than 2 it returns False without querying.
    ''' </summary>
    Public Function ListExists() As Boolean
        If Not iSave = 2 Then Return False

        Dim nRow = ListPosition()
        Dim lTable As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT RequireID FROM MM_tblRequire WHERE (RequireID=@RequireID)"

            .SqlParaClear()
            .SqlParaAdd("@RequireID", nRow("RequireID"))
            lTable = .ReturnDataTable
        End With
        If lTable.Rows.Count > 0 Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Returns the row under ListBind's cursor. With no rows it returns a new row that is never
    ''' added, so callers read blank values instead of failing. If the current row was deleted,
    ''' AcceptChanges commits the deletion and the lookup repeats on the new current row.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim lRow As DataRow = CType(ListBind.Current, DataRowView).Row
        If lRow.RowState = DataRowState.Deleted OrElse lRow.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            lRow = ListPosition()
        End If
        Return lRow
    End Function
    ''' <summary>
    ''' Commits pending edits, then reloads every control bound through ListBind from the data, so
    ''' values set in code, such as InfoMP_Get's iSource, appear on screen.
    ''' </summary>
    Public Sub BindRead()
        ListBind.EndEdit()
        For Each lBind As Binding In ListBind.CurrencyManager.Bindings
            lBind.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The opposite direction to BindRead: copies every bound control's value into the data row.
    ''' </summary>
    Public Sub BindWrite()
        ListBind.EndEdit()
        For Each lBind As Binding In ListBind.CurrencyManager.Bindings
            lBind.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Counts the rows visible through ListBind, so any filter on the binding source applies.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else : Return ListBind.Count : End If
    End Function
    ''' <summary>
    ''' Prints the current header: the MR transaction type uses its own voucher form and every other
    ''' type the other one, both with the same parameters.
    ''' </summary>
    Public Sub ListPrint()
        Dim lRow = ListPosition()
        If Trans.TransID.Equals("MR") Then
            Dim lForm As New MM_prtVoucherMR
            With lForm
                .ParaFR.MenuID = Trans.TransID
                .ParaFR.MRowID = lRow("MRowID")
                .ParaFR.EntryID = lRow("RequireID")
                .ParaFR.SessionID = SessionID
                .ShowDialog()
            End With
        Else
            Dim lForm As New OM_prtVoucherOR
            With lForm
                .ParaFR.MenuID = Trans.TransID
                .ParaFR.MRowID = lRow("MRowID")
                .ParaFR.EntryID = lRow("RequireID")
                .ParaFR.SessionID = SessionID
                .ShowDialog()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Marks the current header's iSource as 1 and refreshes the controls; ListSave sends iSource,
    ''' so the mark is stored with the header.
    ''' </summary>
    Public Sub InfoMP_Get()
        Dim lRow = ListPosition()
        With lRow
            .Item("iSource") = 1
        End With
        BindRead()
    End Sub
#End Region

#Region "Item"
    ''' <summary>
    ''' With IsTemp, lines are loaded by SessionID, the session's working set, instead of by the
    ''' header's MRowID; a header with no id loads by an empty string. The result replaces ItemData
    ''' and is rebound.
    ''' </summary>
    Public Sub ItemLoad(IsTemp As Boolean)
        Dim _MRowID As String = IIf(IsTemp, SessionID, JS_IsNull(ListPosition()("MRowID"), ""))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequireItem_Load"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", _MRowID)
            .SqlParaAdd("@IsTemp", IsTemp)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Function ItemSave() As Boolean
        ' Renumbers live rows by table position before saving, e.g. three rows with the second
        ' deleted get iRow 1 and 3.
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If (ItemData.Rows(i).RowState = DataRowState.Deleted) Then Continue For
            ' Unchanged rows are marked Added so they are handled like new rows in the batch save,
            ' together with the edited ones.
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i)("iRow") = i + 1
            ItemData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequireItem_Save1"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)

            ' These parameters name source columns, so each row's values fill them in turn as
            ' TableSave processes ItemData; the sizes cap the text lengths.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 15, "MPMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")

            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@FItemID", SqlDbType.VarChar, 25, "FItemID")
            .SqlParaAdd("@FColorID", SqlDbType.VarChar, 20, "FColorID")
            .SqlParaAdd("@FSizeID", SqlDbType.VarChar, 20, "FSizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 10, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 15, "LotID")
            .SqlParaAdd("@MarginPer", SqlDbType.Decimal, 18, "MarginPer")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")

            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")

            .SqlParaAdd("@VerID", SqlDbType.VarChar, 10, "VerID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@DateTime1", SqlDbType.DateTime, 15, "DateTime1")
            .SqlParaAdd("@DateTime2", SqlDbType.DateTime, 15, "DateTime2")
            .SqlParaAdd("@WorkHour", SqlDbType.Decimal, 18, "WorkHour")

            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            ItemSave = .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Appends a blank line with zero quantities and costs, today's dates, Factor1 of 1, and iRow
    ''' one past the current row count, which still includes deleted rows.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim lRow As DataRow = ItemData.NewRow
        With lRow
            .Item("RowID") = ""
            .Item("StoreID") = ""
            .Item("FItemID") = ""
            .Item("FColorID") = ""
            .Item("FSizeID") = ""
            .Item("AbcID") = ""
            .Item("LotID") = ""
            .Item("MarginPer") = 0
            .Item("QtyUM1") = 0
            .Item("QtyUM2") = 0
            .Item("CostUM1") = 0
            .Item("CostUM2") = 0
            .Item("VerID") = ""
            .Item("MachineID") = ""
            .Item("DateTime1") = JS_CurrentDate
            .Item("DateTime2") = JS_CurrentDate
            .Item("WorkHour") = 0
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            .Item("iRow") = ItemData.Rows.Count + 1
            'Add Item
            .Item("SOMRowID") = ""
            .Item("MPMRowID") = ""
            .Item("SODRowID") = ""
            .Item("iDecUM1") = 0
            .Item("iDecUM2") = 0
            .Item("Factor1") = 1
            .Item("iLocked") = 0
        End With
        ItemData.Rows.Add(lRow)
        Return lRow
    End Function
    ''' <summary>
    ''' Merges lines imported under JS_OutputName into ItemData, keeping pending changes on existing
    ''' rows and ignoring returned columns the table lacks. JS_FixNull then runs over the whole
    ''' merged table.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequireItem_Imp"

            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim lTable = .ReturnDataTable
            ItemData.Merge(lTable, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        JS_FixNull(ItemData)
    End Sub
    ''' <summary>
    ''' Merges into ItemData, in the same way as ItemExcel, the lines the server returns for this
    ''' SessionID.
    ''' </summary>
    Public Sub ItemSO_Get()
        Dim nRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequireItem_SO2"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Dim lTable = .ReturnDataTable
            ItemData.Merge(lTable, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        JS_FixNull(ItemData)
    End Sub
    Public Sub ItemMP_Get()
        Dim nRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequireItem_GMP"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@StageID", nRow("StageID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim lTable = .ReturnDataTable
            ItemData.Merge(lTable, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        JS_FixNull(ItemData)
    End Sub
    ''' <summary>
    ''' Skips the check and returns False when the setup value for this type (OverMR for MR, OverOR
    ''' otherwise) is negative. Otherwise, any row the server returns for this session and header is
    ''' shown in a grid with a message, and True lets the caller stop.
    ''' </summary>
    Public Function IsOverItem() As Boolean
        If Trans.TransID.Equals("MR") Then
            If SetupMM.OverMR < 0 Then Return False
        Else
            If SetupOM.OverOR < 0 Then Return False
        End If

        Dim nRow = ListPosition()
        Dim lTable As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequireItem_Over"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", nRow("MRowID"))
            lTable = .ReturnDataTable
        End With
        If lTable.Rows.Count > 0 Then
            Dim lForm As New AP_frmShowData
            With lForm
                .GridID = "MRoMP"
                .Msg = "Một số sản phẩm lập yêu cầu quá số lượng KHTK. Anh/Chị vui lòng kiểm tra lại."
                .Data = lTable
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
    Public Sub DevDate(ByVal row As DataRow)
        ' Stores the two dates of one line (by RowID) straight away, outside the document's save.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequireItem_Date"
            .SqlParaClear()
            .SqlParaAdd("@RowID", row("RowID")) : .SqlParaAdd("@DateTime1", row("DateTime1")) : .SqlParaAdd("@DateTime2", row("DateTime2")) : .SqlParaAdd("@UserID", JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub
    Public Function ItemLimit() As Boolean
        ' Any returned row is a line outside its quantity limits: the rows are shown and True stops the save.
        Dim dtr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequireItem_Limit"
            ' Checks this session's lines for the current header; the grid id joins the
            ' transaction id and LMT, e.g. MRLMT.
            .SqlParaClear() : .SqlParaAdd("@SessionID", SessionID) : .SqlParaAdd("@MRowID", dtr("MRowID"))
            Dim dat = .ReturnDataTable
            If dat IsNot Nothing AndAlso dat.Rows.Count > 0 Then
                Dim frmS As New AP.AP_frmShowData
                With frmS : .GridID = Trans.TransID & "LMT" : .Msg = "Một số mặt hàng ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé." : .Data = dat : .ShowDialog() : End With
                Return True
            End If
        End With
        Return False
    End Function
    ''' <summary>
    ''' Maps each error from AP_DataErr back to its line by RowID and marks the named column; errors
    ''' whose RowID is not found are skipped. The result reflects ItemData.HasErrors, which also
    ''' counts any errors set before this call, since none are cleared here.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim nRow As DataRow = ListPosition()
        Dim lTable = AP.Func.AP_DataErr(SessionID, Trans.TransID, nRow("BranchID"), CDate(nRow("RequireDate")))
        If lTable.Rows.Count <= 0 Then Return False
        Dim lRow As DataRow
        Dim i As Integer = -1
        For Each lDRow As DataRow In lTable.Rows
            i = JS_FindInTable(ItemData, "RowID", lDRow("RowID"))
            If (i < 0) Then Continue For
            lRow = ItemData.Rows(i)
            lRow.SetColumnError(lDRow("ColID"), lDRow("ErrorText"))
            ' The row-level text lets grids flag the whole line as well as the cell.
            If ItemData.Rows(i).HasErrors Then ItemData.Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If ItemData.HasErrors Then Return True Else Return False
    End Function
#End Region
End Class
