' Loads, edits and saves purchase request headers and their item, tool and print data through
' stored procedures run on the shared JS_Common.JS_SVR command object. Header rows live in
' ListData behind ListBind, and almost every method acts on the row ListPosition resolves as
' current. Item lines are staged in ItemData under SessionID, so they can be loaded, imported or
' merged and then written to temporary storage by ItemSave before or after the header is saved.
' Every query resets the command type, text and parameters on the shared object first, because the
' object carries state from one call to the next.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.EV
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class PM_clsRequest
#Region " Declarations "

    ''' <summary>
    ''' Key for the session-scoped temporary item rows; ItemLoad, ItemSave, the item import methods,
    ''' ListSave and the error checks all pass it.
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Save mode passed to PM_spRequest_Save and AP_DataErr; ListExists runs its duplicate check
    ''' only when this is 2.
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' Supplies the FixedID, LenNo and IsFront values that ListSave sends with each save.
    ''' </summary>
    Public Property Code As New AD_clsTransCode
    ''' <summary>
    ''' Must be set before any call that reads TransID, IsApp or IsAuto, which includes ListQuery,
    ''' ListAdd, ListCopy and ListSave.
    ''' </summary>
    Public Property Trans As JS_clsTrans

    ''' <summary>
    ''' ListQuery replaces this table and rebinds ListBind to it; ListAdd and ListCopy append rows
    ''' to it.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    ''' <summary>
    ''' Replaced by ItemLoad and extended by the Merge-based import methods; ItemBind is pointed
    ''' back at it after each of those calls.
    ''' </summary>
    Public Property ItemData As New DataTable
    Public Property ItemBind As New BindingSource

    Public Property ToolsData As DataTable

#End Region
#Region " Master "
    ' ------------------------------- Master -------------------------
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        ' With isTemp True, only the current row is refreshed in place through JS_UpdateRow,
        ' matched on MRowID, so the grid keeps its rows and position; otherwise the whole table is
        ' replaced and rebound.
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequest_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)

            If isTemp Then
                Dim dt As DataTable = .ReturnDataTable
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal [where] As String)
        ListQuery([where], False)
    End Sub
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Any single quote in the key is doubled before it goes inside the literal, so ab'c
        ' becomes 'ab''c'; the P alias must match the one the Find procedure uses.
        Dim where As String = " WHERE (P.MRowID='" & Replace(dr("MRowID").ToString(), "'", "''") & "')"
        ListQuery([where], True)
    End Sub
    Public Function ListAdd() As DataRow
        ' The new row gets JS_FixNull defaults and then the session and user values; iApp is 1
        ' when Trans.IsApp and 3 otherwise.
        Dim dr As DataRow = ListData.NewRow
        JS_FixNull(dr)
        With dr
            .Item("RequestDate") = JS_CurrentDate
            .Item("StaffID") = AP_Shared.DefaultPM.StaffID
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("DevRequirer") = JS_LoginID
            .Item("DevAddr") = AP_Shared.PrintInfo.BranchAddr1
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(dr)
        ' MoveLast makes the added row current so ListPosition returns it, and BindRead then shows
        ' its values in the bound controls.
        ListBind.MoveLast()
        BindRead()

        Return dr
    End Function
    Public Function ListCopy() As DataRow
        ' Clearing MRowID and RequestID makes the save create a new request instead of overwriting
        ' the source; Memo2 keeps the source RequestID, and the closed and color flags are reset.
        Dim dr As DataRow = ListPosition()
        Dim ndr As DataRow = ListData.NewRow
        JS_CopyRow(dr, ndr)
        JS_FixNull(ndr)
        With ndr
            .Item("MRowID") = ""
            .Item("RequestID") = ""
            .Item("RequestDate") = JS_CurrentDate
            .Item("Memo2") = "Copied from " & dr("RequestID")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("iColor") = 0
            .Item("DevRequirer") = JS_LoginID
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(ndr)
        ListBind.MoveLast()
        BindRead()

        Return ndr
    End Function
    Public Function ListDel() As Boolean
        ' Runs right away outside any transaction and returns what ExecNonTrans reports; the row
        ' stays in ListData and is not removed here.
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequest_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        ' Sends the current row's fields together with the session, numbering and save mode
        ' values; the procedure replies with a single row.
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequest_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@RequestID", dr("RequestID"))
            .SqlParaAdd("@RequestDate", dr("RequestDate"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@DepartID", dr("DepartID"))
            .SqlParaAdd("@StaffID", dr("StaffID"))
            .SqlParaAdd("@ProjID", dr("ProjID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@TransID", dr("TransID"))
            .SqlParaAdd("@DevRequirer", dr("DevRequirer"))
            .SqlParaAdd("@DevShipper", dr("DevShipper"))
            .SqlParaAdd("@DevReceiver", dr("DevReceiver"))
            .SqlParaAdd("@DevDriver", dr("DevDriver"))
            .SqlParaAdd("@DevAddr", dr("DevAddr"))
            .SqlParaAdd("@DevTel", dr("DevTel"))
            .SqlParaAdd("@DevMobile", dr("DevMobile"))
            .SqlParaAdd("@IsOSS", dr("IsOSS"))

            .SqlParaAdd("@iApp", dr("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
        End With

        ' The MRowID and RequestID assigned by the server are written back into the current row
        ' and shown through BindRead; IsReturn gives the result, and False is returned when no row
        ' comes back.
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            dr("MRowID") = dt.Rows(0)("MRowID")
            dr("RequestID") = dt.Rows(0)("RequestID")
            BindRead()
            Return dt.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function
    Public Function ListExists() As Boolean
        ' With any other save mode the check is skipped and reports no duplicate.
        If iSave <> 2 Then Return False

        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT RequestID FROM PM_tblRequest WHERE (RequestID=@RequestID)"
            .SqlParaClear()
            .SqlParaAdd("@RequestID", dr("RequestID"))
            dt = .ReturnDataTable
        End With

        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ListPosition() As DataRow
        Dim dr As DataRow

        ' With no current position, such as an empty list, a detached blank row is returned;
        ' callers can read its defaults, but values written to it are not kept in ListData.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row cannot be read, so pending changes are accepted
            ' and the position is resolved again.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If

        Return dr
    End Function
    Public Sub BindRead()
        ' EndEdit commits any pending edit first; ReadValue then refreshes every bound control
        ' from the data source, the opposite direction to BindWrite.
        ListBind.EndEdit()

        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    Public Sub BindWrite()
        ListBind.EndEdit()

        ' WriteValue pushes the values shown in the controls back into the current row, for
        ' example before a save.
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' Returns 0 when the binding source has not been created.
        If ListBind Is Nothing Then Return 0

        Return ListBind.Count
    End Function
    ' ------------------------------ Print Handling -------------------------
    Public Sub ListPrint(ByVal allow As JS_MenuAllow)
        ' Opens the voucher print dialog for the current request, passing its MRowID, RequestID
        ' and the session as report parameters.
        Dim dr As DataRow = ListPosition()
        With New PM_prtVoucherPR
            .MenuAllow = allow
            With .MenuAllow
                .ParaFR.MenuID = Trans.TransID
                .ParaFR.MRowID = dr("MRowID")
                .ParaFR.EntryID = dr("RequestID")
                .ParaFR.SessionID = SessionID
            End With
            .ShowDialog()
        End With
    End Sub
#End Region
#Region " Infor Tab Handling "
    Public Sub InfoSO_Get(ByVal _SOID As String)
        Dim dr As DataRow = Nothing
        ' Copies Memo1 and Memo2 from the sales order given by _SOID onto the current request;
        ' when the order is not found the request is left unchanged.
        Dim dr0 As DataRow = ListPosition()

        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_Get"
            .SqlParaClear()
            .SqlParaAdd("@SOID", _SOID)
            dt = .ReturnDataTable
        End With

        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
        End If

        If dr Is Nothing Then Return

        With dr0
            .Item("Memo1") = dr("Memo1")
            .Item("Memo2") = dr("Memo2")
        End With
        BindRead()
    End Sub
    Public Sub InfoMP_Get()
        ' Not use
    End Sub
    Public Sub InfoIP_Get()
        ' Not use
    End Sub
#End Region
#Region " Details Handling"
    Public Sub ItemLoad(ByVal isTemp As Boolean)
        ' Temporary loads are keyed by SessionID and saved loads by the current header's MRowID;
        ' the procedure gets IsTemp so it knows which key it was given.
        Dim oID As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MRowID", oID)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Function ItemSave() As Boolean
        ' Unchanged rows are marked Added so that TableSave sends every row that is not deleted to
        ' the temporary save procedure, not only the edited ones; deleted rows are left as they
        ' are.
        For Each dr As DataRow In ItemData.Rows
            If dr.RowState = DataRowState.Deleted Then
            ElseIf dr.RowState = DataRowState.Unchanged Then
                dr.SetAdded()
                ' iRow is the 1-based position in Rows, which still includes deleted rows, so with
                ' A, a deleted B and C, C gets iRow 3.
                dr("iRow") = ItemData.Rows.IndexOf(dr) + 1
                dr.EndEdit()
            Else
                dr("iRow") = ItemData.Rows.IndexOf(dr) + 1
                dr.EndEdit()
            End If
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The fourth argument names the ItemData column each parameter takes its value from
            ' when TableSave runs over the rows.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 20, "MPMRowID")
            .SqlParaAdd("@IPMRowID", SqlDbType.VarChar, 20, "IPMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")
            .SqlParaAdd("@DevDate", SqlDbType.DateTime, 15, "DevDate")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@MarginPer", SqlDbType.Decimal, 18, "MarginPer")

            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")

            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 4000, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 4000, "Remark2")
            .SqlParaAdd("@SignalID", SqlDbType.VarChar, 20, "SignalID")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function
    Public Sub DevDate(ByVal row As DataRow)
        ' Writes one row's delivery date straight to the server, without going through ItemSave.
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestItem_Date"
            .SqlParaClear()
            .SqlParaAdd("@RowID", row("RowID"))
            .SqlParaAdd("@DevDate", row("DevDate"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub
    Public Function ItemNew() As DataRow
        ' The new line gets JS_FixNull defaults and today's delivery date; the binding position is
        ' not moved to it.
        Dim dr As DataRow = ItemData.NewRow
        JS_FixNull(dr)
        With dr
            .Item("DevDate") = JS_CurrentDate
        End With

        ItemData.Rows.Add(dr)
        Return dr
    End Function
    Public Sub ItemExcel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim dt As DataTable = .ReturnDataTable
            ' AcceptChanges commits pending edits first and drops rows marked deleted; Merge with
            ' preserveChanges True then adds the imported rows, and columns that ItemData lacks
            ' are ignored.
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Pulls item lines from the source document _DataID into the session and merges them in the
    ''' same way as ItemExcel.
    ''' </summary>
    Public Sub Inherit_Get(ByVal _DataID As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestItem_IHR"
            .SqlParaClear()
            .SqlParaAdd("@DataID", _DataID)
            .SqlParaAdd("@EntryID", SessionID)
            Dim dt As DataTable = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemSO_Get()
        ' The sales order, MP, IP and CSO imports differ only in the procedure and flag they send;
        ' each merges the result into ItemData after accepting the pending changes.
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestItem_GSO"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dt As DataTable = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemMP_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestItem_GMP"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dt As DataTable = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemIP_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestItem_GIP"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dt As DataTable = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemCSO_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestItem_CSO"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsCalc", 0)
            Dim dt As DataTable = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
#End Region
#Region " Errors "
    Public Function IsLimit() As Boolean
        ' The procedure returns the item lines that fall outside the allowed quantities, and any
        ' such lines are shown in a dialog.
        Dim dr As DataRow = ListPosition()
        Dim dt As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestItem_Limit"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr("MRowID"))
            dt = .ReturnDataTable
        End With
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            With New AP_frmShowData
                .GridID = "PRLMT"
                ' The message tells the user that some items in the purchase request are outside
                ' the allowed limits, either too few or too many, and asks them to check.
                .Msg = "Một số mặt hàng lập Yêu cầu mua hàng ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & vbCrLf _
                    & "Anh/Chị vui lòng kiểm tra lại nhé."
                .Data = dt
                .ShowDialog()
            End With
            ' True means lines outside the limits were found and shown; False means none were
            ' returned.
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ItemErrors() As Boolean
        Dim dr As DataRow = ListPosition()

        ' AP_DataErr returns one row per problem found, each carrying a RowID, a ColID and an
        ' ErrorText.
        Dim dtErr As DataTable = AP_DataErr(SessionID, Trans.TransID, dr("BranchID"), dr("RequestDate"), "", iSave)

        If dtErr.Rows.Count <= 0 Then Return False

        Dim [oR] As Integer = -1
        For Each drE As DataRow In dtErr.Rows
            ' An index below zero means the RowID is not in ItemData, so that error is skipped.
            [oR] = JS_FindInTable(ItemData, "RowID", drE("RowID"))
            If [oR] < 0 Then Continue For

            With ItemData.Rows([oR])
                ' The cell error is set on the column named by ColID, and the row error marks the
                ' line in the grid.
                .SetColumnError(drE("ColID"), drE("ErrorText"))
                If ItemData.Rows([oR]).HasErrors Then
                    ItemData.Rows([oR]).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End With
        Next

        ' The result comes from ItemData.HasErrors, so errors set by earlier calls that were never
        ' cleared also make this True.
        If ItemData.HasErrors Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region
#Region " Tools Handling"
    Public Sub ToolsLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestTools_Load"
            .SqlParaClear()
            ' Loads the tool rows of the current header by its MRowID, replacing ToolsData.
            .SqlParaAdd("@MRowID", ListPosition()("MRowID"))
            ToolsData = .ReturnDataTable
        End With
    End Sub
    Public Function ToolsSave() As Boolean
        For Each dr As DataRow In ToolsData.Rows
            ' As in ItemSave, every unchanged row is marked Added so that TableSave sends the full
            ' set; only RowID and ToolsID are passed on.
            If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
            dr.EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequestTools_Save"
            .SqlParaClear()
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@ToolsID", SqlDbType.VarChar, 25, "ToolsID")
            Return .TableSave(ToolsData)
        End With
    End Function
#End Region
End Class
