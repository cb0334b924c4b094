' Keeps an order's header list and its item lines in memory and moves them between WinForms
' binding sources and stored procedures run through JS_SVR. Header rows live in ListData behind
' ListBind. ListPosition picks the current row, most other methods read or change that row, and
' ListRead then pushes its values back into the bound controls. Item lines live in ItemData:
' ItemLoad fills them, the various _Get calls replace or merge them, and ItemSave writes them
' keyed by SessionID, which deletion, printing and the limit and error checks also use. Trans must
' be set before any header call, and ToolsData exists only after ToolsLoad.
Imports Welvotro.Libs

Public Class PM_clsOrder
    Public Property SessionID As String
    ''' <summary>
    ''' Mode flag sent to the save procedure and to the error check. ListExists queries only when it
    ''' equals 2.
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' Supplies FixedID, LenNo and IsFront to ListSave for building the order number.
    ''' </summary>
    Public Property Code As AP.AD_clsTransCode = New AP.AD_clsTransCode
    ''' <summary>
    ''' Never assigned here, so callers must set it. Its TransID, IsApp and IsAuto feed the queries,
    ''' the new rows and the save.
    ''' </summary>
    Public Property Trans As Libs.JS_clsTrans
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property ItemData As DataTable
    Public Property ItemBind As BindingSource = New BindingSource
    ''' <summary>
    ''' Stays Nothing until ToolsLoad runs, so ToolsSave depends on a prior ToolsLoad.
    ''' </summary>
    Public Property ToolsData As DataTable

    Public Sub New()
        ' Both tables start empty so they are not Nothing before a load. ListLoad, ItemLoad and
        ' ItemPPM_Get later replace them with new tables.
        ListData = New DataTable : ItemData = New DataTable
    End Sub

    ''' <summary>
    ''' With isTemp False, the whole result replaces ListData and is rebound. With isTemp True, only
    ''' the first returned row is handed to JS_UpdateRow together with the current row and the
    ''' MRowID column, so the list and the binding position stay as they are.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrder_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dat As DataTable = .ReturnDataTable
                ' An empty or missing result leaves the current row untouched.
                If dat IsNot Nothing AndAlso dat.Rows.Count > 0 Then JS_Data.JS_UpdateRow(dat.Rows(0), CType(ListPosition(), DataRow), "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub

    'Add, Edit, Copy, Delete 
    Public Sub ListEdit()
        Dim dtr As DataRow = ListPosition()
        ' The current MRowID is placed inside a quoted literal, and each single quote is doubled
        ' so it fits there. For example, a value A'B becomes A''B.
        Dim where As String = " WHERE (P.MRowID='" & Replace(dtr("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub
    ''' <summary>
    ''' Returns the first row of the procedure's result, or Nothing when no row comes back.
    ''' InfoPO_Get uses this to copy header fields.
    ''' </summary>
    Public Function ListGet(ByVal _POID As String) As DataRow
        Dim dat As DataTable = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrder_Get"
            .SqlParaClear()
            .SqlParaAdd("@POID", _POID)
            dat = .ReturnDataTable
        End With
        If dat IsNot Nothing AndAlso dat.Rows.Count > 0 Then Return dat.Rows(0) Else Return Nothing
    End Function

    Public Function ListAdd() As DataRow
        ' The row takes its columns from ListData, so the list must already be loaded for the
        ' named columns below to exist.
        Dim dtr As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dtr)
        With dtr
            .Item("OrderDate") = JS_CurrentDate
            .Item("StaffID") = AP_Shared.DefaultPM.StaffID
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglRate") = 1
            .Item("OrglID") = "VND"
            .Item("DevAddr") = AP_Shared.PrintInfo.BranchAddr1
            ' IIf picks 1 when the transaction type has IsApp set and 3 otherwise.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dtr)
        ' Moving to the last position makes the new row current, so ListPosition and ListRead work
        ' on it.
        ListBind.MoveLast()
        ListRead()
        Return dtr
    End Function
    Public Function ListCopy() As DataRow
        ' The copy is built from whatever row is current, including the blank row that
        ' ListPosition returns when nothing is selected.
        Dim dtrGoc As DataRow = CType(ListPosition(), DataRow)
        Dim dtrCopy As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dtrCopy)
        JS_Data.JS_CopyRow(dtrGoc, dtrCopy)
        With dtrCopy
            ' The keys are cleared so the copy carries no identity from its source. ListSave sends
            ' these empty values and then writes back the MRowID and OrderID the procedure
            ' returns.
            .Item("MRowID") = "" : .Item("OrderID") = ""
            .Item("OrderDate") = JS_CurrentDate
            .Item("Memo2") = "Copied from " & dtrGoc("OrderID")
            .Item("BranchID") = JS_BranchID : .Item("TransID") = Trans.TransID
            ' The approval state, the closed flag and the colour flag are reset rather than copied
            ' from the source.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3) : .Item("iClosed") = 0 : .Item("iColor") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dtrCopy)
        ListBind.MoveLast()
        ListRead()
        Return dtrCopy
    End Function

    Public Function ListDel() As Boolean
        ' A fresh SessionID is made for each delete. It then replaces the one the item and print
        ' calls use.
        SessionID = JS_NewID()
        Dim dtr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrder_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dtr("MRowID"))
            .SqlParaAdd("@LoginID", JS_LoginID)
            ' Returns the result of ExecNonTrans as the delete outcome.
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim Result As Boolean = False, dat As DataTable = New DataTable
        Dim dtr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrder_Save"
            .SqlParaClear()
            ' Each header value is read from the current row at call time, so pending control
            ' edits must be written into the row first, for example with ListWrite.
            .SqlParaAdd("@MRowID", dtr("MRowID")) : .SqlParaAdd("@OrderID", dtr("OrderID")) : .SqlParaAdd("@OrderDate", dtr("OrderDate"))
            .SqlParaAdd("@Memo1", dtr("Memo1")) : .SqlParaAdd("@Memo2", dtr("Memo2"))
            .SqlParaAdd("@ObjectID", dtr("ObjectID")) : .SqlParaAdd("@DebtObjID", dtr("DebtObjID")) : .SqlParaAdd("@StaffID", dtr("StaffID"))
            .SqlParaAdd("@PaymentID", dtr("PaymentID"))
            .SqlParaAdd("@BranchID", dtr("BranchID")) : .SqlParaAdd("@TransID", dtr("TransID"))
            .SqlParaAdd("@OrglID", dtr("OrglID")) : .SqlParaAdd("@OrglRate", dtr("OrglRate"))
            .SqlParaAdd("@QuotationNo", dtr("QuotationNo")) : .SqlParaAdd("@ContractNo", dtr("ContractNo"))
            .SqlParaAdd("@DevShipper", dtr("DevShipper")) : .SqlParaAdd("@DevReceiver", dtr("DevReceiver")) : .SqlParaAdd("@DevDriver", dtr("DevDriver"))
            .SqlParaAdd("@DevAddr", dtr("DevAddr")) : .SqlParaAdd("@DevTel", dtr("DevTel")) : .SqlParaAdd("@DevMobile", dtr("DevMobile"))
            .SqlParaAdd("@IsParent", dtr("IsParent"))
            .SqlParaAdd("@IsOSS", dtr("IsOSS"))
            .SqlParaAdd("@iApp", dtr("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            ' Numbering settings come from Code, and together with Trans.IsAuto they let the
            ' procedure produce the OrderID.
            .SqlParaAdd("@FixedID", Code.FixedID) : .SqlParaAdd("@LenNo", Code.LenNo) : .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto) : .SqlParaAdd("@SessionID", SessionID)
            dat = .ReturnDataTable
        End With
        If dat IsNot Nothing AndAlso dat.Rows.Count > 0 Then
            ' The returned keys are written onto the current row so later calls (ItemLoad,
            ' ToolsLoad, ListPrint) use the saved MRowID and OrderID.
            dtr("MRowID") = dat.Rows(0)("MRowID") : dtr("OrderID") = dat.Rows(0)("OrderID")
            ' The success value is the IsReturn column of the first returned row. With no rows the
            ' result stays False and the row is left unchanged.
            ListRead() : Result = dat.Rows(0)("IsReturn")
        End If
        Return Result
    End Function

    Public Function ListExists() As Boolean
        ' Any mode other than 2 skips the lookup and reports False.
        If iSave <> 2 Then Return False
        Dim dtr As DataRow = ListPosition()
        Dim dat As DataTable = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Succeeds if any row in PM_tblOrder already has the current OrderID, including the
            ' current order itself once saved.
            .SqlText = "SELECT OrderID FROM PM_tblOrder WHERE (OrderID=@OrderID)"
            .SqlParaClear()
            .SqlParaAdd("@OrderID", dtr("OrderID"))
            dat = .ReturnDataTable
        End With
        If dat IsNot Nothing AndAlso dat.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub InfoPO_Get(ByVal _POID As String)
        Dim dtrP As DataRow = ListGet(_POID)
        ' An unknown order ID leaves the current row untouched.
        If dtrP Is Nothing Then Exit Sub
        Dim dtr As DataRow = ListPosition()
        With dtr
            ' Only the party, staff, payment, currency and delivery fields are copied. Dates,
            ' memos and keys of the current row stay as they were.
            .Item("ObjectID") = dtrP.Item("ObjectID") : .Item("DebtObjID") = dtrP.Item("DebtObjID")
            .Item("StaffID") = dtrP.Item("StaffID") : .Item("PaymentID") = dtrP.Item("PaymentID")
            .Item("OrglID") = dtrP.Item("OrglID") : .Item("OrglRate") = dtrP.Item("OrglRate")
            .Item("DevShipper") = dtrP.Item("DevShipper") : .Item("DevReceiver") = dtrP.Item("DevReceiver") : .Item("DevDriver") = dtrP.Item("DevDriver")
            .Item("DevAddr") = dtrP.Item("DevAddr") : .Item("DevTel") = dtrP.Item("DevTel") : .Item("DevMobile") = dtrP.Item("DevMobile")
        End With
        ListRead()
    End Sub
    Public Sub InfoSO_Get()

    End Sub
    Public Sub InfoMP_Get()
    End Sub
    Public Sub ListInfo(ByVal _PRID As String, ByVal _PCID As String)
        Dim dat As DataTable, dtr As DataRow
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrder_Info"
            .SqlParaClear()
            .SqlParaAdd("@PRID", _PRID) : .SqlParaAdd("@PCID", _PCID)
            dat = .ReturnDataTable
        End With
        ' A missing or empty result leaves the current row untouched.
        If dat Is Nothing OrElse dat.Rows.Count <= 0 Then Exit Sub
        dtr = dat.Rows(0)
        With CType(ListPosition(), DataRow)
            ' Only the branch, the IsOSS flag, the receiver and the mobile are filled from the
            ' first result row.
            .Item("BranchID") = dtr("BranchID") : .Item("IsOSS") = dtr("IsOSS")
            .Item("DevReceiver") = dtr("DevReceiver") : .Item("DevMobile") = dtr("DevMobile")
        End With
        ListRead()
    End Sub

    ''' <summary>
    ''' Returns the row under ListBind. With no position, for example an empty list, it returns a
    ''' new row with nulls fixed that is not added to ListData, so edits to it are not kept in the
    ''' list.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim Result As DataRow
        If ListBind.Position < 0 Then
            Result = ListData.NewRow
            JS_Data.JS_FixNull(Result)
        Else
            Result = CType(ListBind.Current, DataRowView).Row
            If Result.RowState = DataRowState.Deleted OrElse Result.RowState = DataRowState.Detached Then
                ' AcceptChanges commits pending changes and removes deleted rows from ListData.
                ' The method then calls itself to pick the row now at the position.
                ListData.AcceptChanges() : Result = ListPosition()
            End If
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Binding.ReadValue loads each bound control from the data source, so the controls show values
    ''' set in code on the current row.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each dtrBind As Binding In ListBind.CurrencyManager.Bindings
            dtrBind.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Binding.WriteValue pushes each control's value into the data source, which is the reverse of
    ''' ListRead.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each dtrBind As Binding In ListBind.CurrencyManager.Bindings
            dtrBind.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' Guards against ListBind being set to Nothing through its public setter.
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

    Public Sub ListPrint(ByVal allow As Libs.JS_MenuAllow)
        Dim dtr As DataRow = ListPosition()
        Dim frm As New PM_prtVoucherPO
        With frm
            .MenuAllow = allow
            .MenuAllow.ParaFR.MenuID = Trans.TransID
            ' The print form receives the current row's keys, its currency and the current
            ' SessionID as report parameters, then opens modally.
            .MenuAllow.ParaFR.MRowID = dtr("MRowID")
            .MenuAllow.ParaFR.EntryID = dtr("OrderID")
            .MenuAllow.ParaFR.AbcID = dtr("OrglID")
            .MenuAllow.ParaFR.SessionID = SessionID
            .ShowDialog()
        End With
    End Sub

    'Load Order Item
    Public Sub ItemLoad(ByVal isTemp As Boolean)
        ' With isTemp True, the lines are keyed by SessionID instead of the order's MRowID. IIf
        ' evaluates both branches, so ListPosition runs in either case.
        Dim _MRowID As String = IIf(isTemp, SessionID, CType(ListPosition(), DataRow)("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrderItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MRowID", _MRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            ' The result replaces ItemData and is rebound, dropping any unsaved line edits.
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub

    Public Function ItemSave() As Boolean
        ' Deleted rows are left as they are. Unchanged rows are marked Added so every remaining
        ' line is sent, and each line's iRow is set to its table position plus one.
        For Each r As DataRow In ItemData.Rows
            If r.RowState = DataRowState.Deleted Then
            ElseIf r.RowState = DataRowState.Unchanged Then
                ' Positions count deleted rows too. With rows A, deleted B and C, the numbers
                ' become 1 and 3.
                r.SetAdded() : r("iRow") = ItemData.Rows.IndexOf(r) + 1 : r.EndEdit()
            Else
                r("iRow") = ItemData.Rows.IndexOf(r) + 1 : r.EndEdit()
            End If
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrderTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' These parameters get a type, a size and an ItemData column name instead of a value,
            ' so TableSave can fill them from each line.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID") : .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID") : .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 20, "MPMRowID")
            .SqlParaAdd("@PRMRowID", SqlDbType.VarChar, 20, "PRMRowID") : .SqlParaAdd("@PCMRowID", SqlDbType.VarChar, 20, "PCMRowID")
            .SqlParaAdd("@POMRowID", SqlDbType.VarChar, 20, "POMRowID") : .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")
            .SqlParaAdd("@PRDRowID", SqlDbType.VarChar, 20, "PRDRowID") : .SqlParaAdd("@PODRowID", SqlDbType.VarChar, 20, "PODRowID")
            .SqlParaAdd("@DevDate", SqlDbType.DateTime, 15, "DevDate")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID") : .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID") : .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 20, "AbcID") : .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID") : .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1") : .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2") : .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostUM", SqlDbType.Decimal, 18, "CostUM")
            .SqlParaAdd("@OrglAmt", SqlDbType.Decimal, 18, "OrglAmt") : .SqlParaAdd("@BaseAmt", SqlDbType.Decimal, 18, "BaseAmt")
            .SqlParaAdd("@PercentDis", SqlDbType.Decimal, 18, "PercentDis")
            .SqlParaAdd("@OrglAmtDis", SqlDbType.Decimal, 18, "OrglAmtDis") : .SqlParaAdd("@BaseAmtDis", SqlDbType.Decimal, 18, "BaseAmtDis")
            .SqlParaAdd("@OrglAmtTax", SqlDbType.Decimal, 18, "OrglAmtTax") : .SqlParaAdd("@BaseAmtTax", SqlDbType.Decimal, 18, "BaseAmtTax")
            .SqlParaAdd("@OrglAmtEcs", SqlDbType.Decimal, 18, "OrglAmtEcs") : .SqlParaAdd("@BaseAmtEcs", SqlDbType.Decimal, 18, "BaseAmtEcs")
            .SqlParaAdd("@OrglAmtBefVat", SqlDbType.Decimal, 18, "OrglAmtBefVat") : .SqlParaAdd("@BaseAmtBefVat", SqlDbType.Decimal, 18, "BaseAmtBefVat")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 10, "VatID") : .SqlParaAdd("@OrglAmtVat", SqlDbType.Decimal, 18, "OrglAmtVat") : .SqlParaAdd("@BaseAmtVat", SqlDbType.Decimal, 18, "BaseAmtVat")
            .SqlParaAdd("@MarginPer", SqlDbType.Decimal, 18, "MarginPer")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 4000, "Remark1") : .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 4000, "Remark2")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID") : .SqlParaAdd("@SignalID", SqlDbType.VarChar, 20, "SignalID")
            .SqlParaAdd("@ToolsID", SqlDbType.VarChar, 25, "ToolsID") : .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            ' SessionID is the only fixed-value parameter, so all lines go into the session named
            ' by the current SessionID.
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Sends one line's DevDate straight to the database by its RowID, separate from ItemSave.
    ''' </summary>
    Public Sub DevDate(ByVal row As DataRow)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrderItem_Date"
            .SqlParaClear()
            .SqlParaAdd("@RowID", row("RowID")) : .SqlParaAdd("@DevDate", row("DevDate")) : .SqlParaAdd("@UserID", JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub

    Public Function ItemNew() As DataRow
        Dim dtr As DataRow = ItemData.NewRow
        JS_Data.JS_FixNull(dtr)
        With dtr
            .Item("DevDate") = JS_CurrentDate
            ' iRow is the row count plus one, and the count includes rows marked deleted.
            .Item("iRow") = ItemData.Rows.Count + 1
            ' The conversion factors default to 1.
            .Item("Factor") = 1 : .Item("Factor1") = 1
        End With
        ItemData.Rows.Add(dtr)
        Return dtr
    End Function

    Public Sub ItemPPM_Get()
        Dim dtr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderItem_PPM"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OrderDate", dtr("OrderDate")) : .SqlParaAdd("@BranchID", dtr("BranchID")) : .SqlParaAdd("@OrglID", dtr("OrglID"))
            .SqlParaAdd("@ObjectID", dtr("ObjectID"))
            ' This call replaces ItemData completely, unlike the _Get calls below, which merge.
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemPR_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderItem_GPR"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID) : .SqlParaAdd("@IsLoad", 1)
            Dim dat = .ReturnDataTable
            ' AcceptChanges commits pending edits and removes deleted lines first. Merge with
            ' preserveChanges True then adds the returned rows, and MissingSchemaAction.Ignore
            ' drops returned columns that ItemData lacks. Because ItemSave marks Unchanged rows as
            ' Added, the committed lines are still sent on save.
            ItemData.AcceptChanges() : ItemData.Merge(dat, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemPC_Get()
        Dim dtr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderItem_GPC"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Unlike the other merging calls, this one also passes the current header's ObjectID.
            .SqlParaAdd("@ObjectID", dtr("ObjectID")) : .SqlParaAdd("@IsLoad", 1)
            Dim dat = .ReturnDataTable
            ItemData.AcceptChanges() : ItemData.Merge(dat, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With

    End Sub
    Public Sub ItemPO_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderItem_GPO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID) : .SqlParaAdd("@IsLoad", 1)
            Dim dat = .ReturnDataTable
            ItemData.AcceptChanges() : ItemData.Merge(dat, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemSO_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderItem_GSO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID) : .SqlParaAdd("@IsLoad", 1)
            Dim dat = .ReturnDataTable
            ItemData.AcceptChanges() : ItemData.Merge(dat, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemCSO_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderItem_CSO"
            .SqlParaClear()
            ' Passes IsCalc 0 instead of IsLoad, but merges the same way as the other calls.
            .SqlParaAdd("@SessionID", SessionID) : .SqlParaAdd("@IsCalc", 0)
            Dim dat = .ReturnDataTable
            ItemData.AcceptChanges() : ItemData.Merge(dat, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemMP_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderItem_GMP"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID) : .SqlParaAdd("@IsLoad", 1) : .SqlParaAdd("@IsAll", 1)
            Dim dat = .ReturnDataTable
            ItemData.AcceptChanges() : ItemData.Merge(dat, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

    Public Sub Inherit_Get(ByVal _DataID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderItem_IHR"
            .SqlParaClear()
            ' The current SessionID is passed as @EntryID, together with the given data ID.
            .SqlParaAdd("@DataID", _DataID) : .SqlParaAdd("@EntryID", SessionID)
            Dim dat = .ReturnDataTable
            ItemData.AcceptChanges() : ItemData.Merge(dat, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderItem_Imp"
            .SqlParaClear()
            ' The procedure is given JS_OutputName, and its rows are merged into the lines like
            ' the other imports.
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim dat As DataTable = .ReturnDataTable()
            ItemData.AcceptChanges() : ItemData.Merge(dat, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

    'Những Errors không cho phép lưu, tức bắt buộc phải sửa lại mới được
    Public Function IsLimit() As Boolean
        Dim dtr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrderItem_Limit"
            ' Rows returned here are lines outside the allowed quantity limits for the current
            ' session and order.
            .SqlParaClear() : .SqlParaAdd("@SessionID", SessionID) : .SqlParaAdd("@MRowID", dtr("MRowID"))
            Dim dat = .ReturnDataTable
            If dat IsNot Nothing AndAlso dat.Rows.Count > 0 Then
                Dim frmS As New AP.AP_frmShowData
                ' Shows the offending lines in grid POLMT with a message that some items fall
                ' outside the allowed limits, and returns True so the caller can stop the save.
                With frmS : .GridID = "POLMT" : .Msg = "Một số mặt hàng lập Đơn đặt hàng ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé." : .Data = dat : .ShowDialog() : End With
                Return True
            Else
                Return False
            End If
        End With
    End Function
    Public Function ItemErrors() As Boolean
        Dim dtr As DataRow = ListPosition()
        ' The error rows come from AP_DataErr for the current session, transaction type, branch,
        ' order date and save mode.
        Dim [datE] As DataTable = AP.Func.AP_DataErr(SessionID, Trans.TransID, dtr("BranchID"), dtr("OrderDate"), "", iSave)
        Dim key As Integer = -1
        If [datE].Rows.Count <= 0 Then
            Return False
        Else
            For Each dtrE As DataRow In [datE].Rows
                ' Each error row is matched to a line by RowID. When no line matches, the finder
                ' returns an index below zero and the error is skipped.
                key = JS_Data.JS_FindInTable(ItemData, "RowID", dtrE("RowID"))
                If key < 0 Then
                Else
                    ' ColID names the cell that gets the error text, and the row also gets a
                    ' row-level message so the grid can flag the whole line.
                    With ItemData.Rows(key) : .SetColumnError(dtrE.Item("ColID"), dtrE.Item("ErrorText")) : End With
                    If ItemData.Rows(key).HasErrors Then ItemData.Rows(key).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            ' Errors are only added here, never cleared, so HasErrors also counts errors set
            ' before this call. It can be False even when error rows exist, if none of them
            ' matched a line.
            If ItemData.HasErrors Then Return True Else Return False
        End If
    End Function

    'Tools Tab
    Public Sub ToolsLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrderTools_Load"
            .SqlParaClear()
            ' Tools are loaded for the current header's MRowID, and the result replaces ToolsData.
            .SqlParaAdd("@MRowID", CType(ListPosition(), DataRow)("MRowID"))
            ToolsData = .ReturnDataTable
        End With
    End Sub
    Public Function ToolsSave() As Boolean
        For Each r As DataRow In ToolsData.Rows
            ' Unchanged rows are marked Added so every tool row, edited or not, is sent to the
            ' save procedure.
            If r.RowState = DataRowState.Unchanged Then r.SetAdded()
            r.EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "PM_spOrderTools_Save" : .SqlParaClear()
            ' Only RowID and ToolsID are mapped, so these two columns are all TableSave sends for
            ' each tool row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID") : .SqlParaAdd("@ToolsID", SqlDbType.VarChar, 25, "ToolsID")
            Return .TableSave(ToolsData)
        End With
    End Function

End Class
