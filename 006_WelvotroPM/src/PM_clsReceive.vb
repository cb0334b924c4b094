' Manages one kind of purchase receipt document: a header list held in ListData/ListBind and the
' lines of the current header held in ItemData/ItemBind, both exposed through BindingSources for
' forms to bind to. Every header method acts on the row returned by ListPosition, so the caller
' positions ListBind first, and code that changes that row calls ListRead so bound controls show
' the new values. Line methods load, replace or merge ItemData from stored procedures keyed mostly
' by SessionID, and ItemSave sends the lines to the server under that same key. Validation methods
' report problems through a modal grid dialog or column errors and return True when something
' needs attention.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports System.Windows.Forms

Public Class PM_clsReceive
    ''' <summary>
    ''' Key sent to most stored procedures here. Only ListDel assigns it in this class, with a fresh
    ''' JS_NewID, so callers must set it before the line, save and validation calls.
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Passed to the save procedure and to AP_DataErr; ListExists only queries the server when it
    ''' equals 2.
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' Supplies FixedID, LenNo and IsFront to PM_spReceive_Save together with Trans.IsAuto.
    ''' </summary>
    Public Property Code As AD_clsTransCode = New AD_clsTransCode()
    ''' <summary>
    ''' Has no default, yet nearly every method reads Trans.TransID, so it must be assigned before
    ''' the first query or a NullReferenceException follows.
    ''' </summary>
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' Replaced as a whole by ListLoad, which also repoints ListBind at the new table.
    ''' </summary>
    Public Property ListData As DataTable = New DataTable()
    Public Property ListBind As BindingSource = New BindingSource()
    ''' <summary>
    ''' Replaced by ItemLoad and ItemPPM_Get; the other Item*_Get methods merge rows into the
    ''' existing table instead.
    ''' </summary>
    Public Property ItemData As DataTable
    Public Property ItemBind As BindingSource = New BindingSource()

    Public Sub New()
        ItemData = New DataTable()
    End Sub

    ''' <summary>
    ''' Runs PM_spReceive_Find with a WHERE fragment such as the one ListEdit builds. With isTemp
    ''' False it replaces the whole list. With isTemp True it only refreshes the current row from
    ''' the first returned row, matched on MRowID, and leaves the other rows as they are.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceive_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp = True Then
                Dim tb As DataTable = .ReturnDataTable()
                If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
                    ' An empty or missing result leaves the current row untouched.
                    JS_UpdateRow(tb.Rows(0), ListPosition(), "MRowID")
                End If
            Else
                ' Repointing ListBind at the new table rebinds every control, so the previous
                ' position is not kept.
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub
    ''' <summary>
    ''' Re-reads the current header from the server and refreshes the controls. Single quotes in the
    ''' key are doubled, so an MRowID of ab'c becomes 'ab''c' inside the SQL text.
    ''' </summary>
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        Dim where As String = " WHERE (G.MRowID='" & dr("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
        ListRead()
    End Sub

    ''' <summary>
    ''' Appends a header with defaults for a new document and makes it current. MoveLast is what
    ''' makes later ListPosition calls return this row. _IsPT is stored as given.
    ''' </summary>
    Public Function ListAdd(ByVal _IsPT As Boolean) As DataRow
        Dim dr As DataRow = ListData.NewRow()
        ' The explicit assignments below run after JS_FixNull, so they replace whatever it put in
        ' those columns.
        JS_FixNull(dr)
        With dr
            ' Document date and entry time come from the server clock when SetupIM.IsEntryTime is
            ' set, otherwise from JS_CurrentDate; DebtDate and the invoice dates always use
            ' JS_CurrentDate.
            If SetupIM.IsEntryTime = True Then
                .Item("DocumentDate") = AP_SvrDate()
                .Item("EntryTime") = AP_SvrDate()
            Else
                .Item("DocumentDate") = JS_CurrentDate
                .Item("EntryTime") = JS_CurrentDate
            End If
            .Item("DebtDate") = JS_CurrentDate
            .Item("StaffID") = DefaultPM.StaffID
            .Item("DebtAcctID") = DefaultPM.DebtAcctID1
            .Item("VatAcctID") = DefaultPM.VatAcctID
            .Item("TaxImpAcctID") = DefaultPM.TaxImpAcctID
            .Item("VatImpAcctID") = DefaultPM.VatImpAcctID
            .Item("EcsAcctID") = DefaultPM.EcsAcctID
            .Item("ProjID") = DefaultPM.ProjID
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglRate") = 1
            .Item("OrglID") = "VND"
            .Item("InvDate") = JS_CurrentDate
            .Item("InvMode") = "CK/TM"
            .Item("InvRemark") = DefaultPM.InvRemark

            .Item("CusDate") = JS_CurrentDate
            .Item("iData") = Trans.iData
            .Item("IsPT") = _IsPT
            .Item("IsNoneVat") = DefaultPM.IsNoneVat
            ' iApp becomes 1 when the transaction type has IsApp set and 3 otherwise; ListCopy
            ' uses the same rule.
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    ''' <summary>
    ''' Duplicates the current header into a new row and makes that row current. The source row is
    ''' captured first, because MoveLast changes the position that ListPosition reads.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim dr1 As DataRow = ListPosition()
        'Gan du lieu goc vao list moi----------
        Dim dr As DataRow = ListData.NewRow()
        JS_FixNull(dr)
        JS_CopyRow(dr1, dr)
        'Gan du lieu khac rong-----------------
        With dr
            ' MRowID, DocumentID, InvNo and SysID are blanked and the status flags are set to 0,
            ' so the copy carries none of the source's identifiers or states. Memo2 records the
            ' source, e.g. "Copied from " followed by the source DocumentID.
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            ' IIf evaluates both arguments, so AP_SvrDate is called even when IsEntryTime is
            ' False.
            .Item("EntryTime") = IIf(SetupIM.IsEntryTime = True, AP_SvrDate(), JS_CurrentDate)
            .Item("DebtDate") = JS_CurrentDate
            .Item("Memo2") = "Copied from " & dr1.Item("DocumentID")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("DevAddr") = PrintInfo.BranchAddr1
            .Item("InvNo") = ""
            .Item("InvDate") = JS_CurrentDate
            .Item("iHadPV") = 0
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    ''' <summary>
    ''' Deletes the current header on the server and returns what ExecNonTrans reports. A new
    ''' SessionID is generated on every call, so later calls that pass SessionID use this new value.
    ''' The row is not removed from ListData here.
    ''' </summary>
    Public Function ListDel() As Boolean
        SessionID = JS_NewID()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceive_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            .SqlParaAdd("@LoginID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Sends the current header and the Code/Trans settings to PM_spReceive_Save. When the
    ''' procedure returns a row, its MRowID and DocumentID are written back into the current row and
    ''' the controls are refreshed. The method returns that row's IsReturn converted to Boolean, or
    ''' False when nothing comes back.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim tb As DataTable
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceive_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            .SqlParaAdd("@DocumentID", dr.Item("DocumentID"))
            .SqlParaAdd("@DocumentDate", dr.Item("DocumentDate"))
            .SqlParaAdd("@EntryTime", dr.Item("EntryTime"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            .SqlParaAdd("@BranchID", dr.Item("BranchID"))
            .SqlParaAdd("@TransID", dr.Item("TransID"))
            .SqlParaAdd("@OrglID", dr.Item("OrglID"))
            .SqlParaAdd("@OrglRate", dr.Item("OrglRate"))
            .SqlParaAdd("@iData", dr.Item("iData"))
            .SqlParaAdd("@iApp", dr.Item("iApp"))
            .SqlParaAdd("@DebtDate", dr("DebtDate"))
            .SqlParaAdd("@DebtObjID", dr("DebtObjID"))
            .SqlParaAdd("@DebtAcctID", dr("DebtAcctID"))
            .SqlParaAdd("@PaymentID", dr("PaymentID"))
            .SqlParaAdd("@StaffID", dr("StaffID"))
            .SqlParaAdd("@VatAcctID", dr("VatAcctID"))
            .SqlParaAdd("@TaxImpAcctID", dr("TaxImpAcctID"))
            .SqlParaAdd("@VatImpAcctID", dr("VatImpAcctID"))
            .SqlParaAdd("@EcsAcctID", dr("EcsAcctID"))
            .SqlParaAdd("@ProjID", dr("ProjID"))
            .SqlParaAdd("@JobID", dr("JobID"))
            .SqlParaAdd("@CostID", dr("CostID"))
            .SqlParaAdd("@IsImport", dr("IsImport"))
            .SqlParaAdd("@IsPT", dr("IsPT"))
            .SqlParaAdd("@IsNoneVat", dr("IsNoneVat"))
            .SqlParaAdd("@SysID", dr("SysID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            tb = .ReturnDataTable()
        End With

        If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
            dr.Item("MRowID") = tb.Rows(0).Item("MRowID")
            dr.Item("DocumentID") = tb.Rows(0).Item("DocumentID")
            ListRead()
            ' The column value is an Object, so this relies on implicit conversion to Boolean; a
            ' DBNull here would fail the conversion.
            Return tb.Rows(0).Item("IsReturn")
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns True when some GA_tblEntry row already has the current DocumentID. It only checks
    ''' when iSave is 2; for any other value it returns False without a query.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim tb As DataTable = New DataTable()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", dr.Item("DocumentID"))
            tb = .ReturnDataTable()
        End With
        If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Asks PM_spReceive_Err to check the transaction object, the invoice object and the currency
    ''' of the current header. Any returned rows are shown in a modal grid dialog and the method
    ''' returns True; an empty result returns False.
    ''' </summary>
    Public Function ListErrors() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim tb As DataTable = New DataTable()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceive_Err"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@DealObjID", dr.Item("ObjectID"))
            .SqlParaAdd("@DebtObjID", dr.Item("DebtObjID"))
            .SqlParaAdd("@OrglID", dr.Item("OrglID"))
            tb = .ReturnDataTable()
        End With
        If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
            Dim frm As New AP_frmShowData
            With frm
                .GridID = "POIHR"
                .Msg = "Các mục: Đối tượng giao dịch; đối tượng hóa đơn; Nguyên tệ có thể không đúng." + vbCrLf +
                               "Anh/Chị vui lòng kiểm tra lại."
                .Data = tb
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Sets one column of the current row and refreshes the controls. With no current position,
    ''' ListPosition hands back a detached scratch row, so the value goes nowhere.
    ''' </summary>
    Public Sub ListSet(ByVal _FieldName As String, ByVal _Value As Object)
        Dim dr As DataRow = ListPosition()
        dr.Item(_FieldName) = _Value
        ListRead()
    End Sub

    ''' <summary>
    ''' Returns the DataRow behind ListBind's current item. With no position (-1) it returns a new
    ''' detached row passed through JS_FixNull that is never added to ListData, so reads give
    ''' defaults and writes are discarded.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If ListBind.Position < 0 Then
            dr = ListData.NewRow()
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' A current row that is Deleted or Detached cannot be read. AcceptChanges drops
            ' deleted rows from the table, and the recursive call then picks up whatever row is
            ' current afterwards.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function

    ''' <summary>
    ''' Ends any pending edit, then makes each binding reload its control from the data row. Call it
    ''' after changing the current row in code.
    ''' </summary>
    Public Sub ListRead()
        Dim bs As BindingSource = ListBind
        bs.EndEdit()
        For Each bindItem As Binding In bs.CurrencyManager.Bindings
            bindItem.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Mirror of ListRead: pushes each bound control's value into the data row, e.g. before saving
    ''' values typed but not yet committed.
    ''' </summary>
    Public Sub ListWrite()
        Dim bs As BindingSource = ListBind
        bs.EndEdit()
        For Each bindItem As Binding In bs.CurrencyManager.Bindings
            bindItem.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    ''' <summary>
    ''' Opens the voucher form that matches the transaction type and passes it the current MRowID,
    ''' DocumentID and SessionID. Under Option Compare Text these Case labels match without regard
    ''' to case, so "pi" also opens the PI form. Any other TransID opens nothing.
    ''' </summary>
    Public Sub ListPrint(allow As JS_MenuAllow)
        Dim dr As DataRow = ListPosition()
        Select Case Trans.TransID
            Case "PI"
                Dim frm As New PM_prtVoucherPI
                With frm
                    .MenuAllow = allow
                    .MenuAllow.ParaFR.MenuID = Trans.TransID
                    .MenuAllow.ParaFR.MRowID = dr.Item("MRowID")
                    .MenuAllow.ParaFR.EntryID = dr.Item("DocumentID")
                    .MenuAllow.ParaFR.SessionID = SessionID
                    .ShowDialog()
                End With
            Case "PT"
                Dim frm As New PM_prtVoucherPT
                With frm
                    .MenuAllow = allow
                    .MenuAllow.ParaFR.MenuID = Trans.TransID
                    .MenuAllow.ParaFR.MRowID = dr.Item("MRowID")
                    .MenuAllow.ParaFR.EntryID = dr.Item("DocumentID")
                    .MenuAllow.ParaFR.SessionID = SessionID
                    .ShowDialog()
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Pulls header values from a related document identified by _POID, _RSID or _PIID into the
    ''' current row. Parties, staff, payment, currency and delivery fields are always overwritten.
    ''' Project and memos are filled only when blank. Import and VAT flags are filled only when
    ''' _PIID is given, and _PIID must not be Nothing because Equals is called on it.
    ''' </summary>
    Public Sub ListInfo(ByVal _POID As String, ByVal _RSID As String, ByVal _PIID As String)
        Dim tb As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceive_Info"
            .SqlParaClear()
            .SqlParaAdd("@POID", _POID)
            .SqlParaAdd("@RSID", _RSID)
            .SqlParaAdd("@PIID", _PIID)
            tb = .ReturnDataTable()
        End With
        If tb Is Nothing OrElse tb.Rows.Count <= 0 Then Exit Sub

        Dim g As DataRow = tb.Rows(0)
        Dim dr As DataRow = ListPosition()
        With dr
            .Item("BranchID") = g("BranchID")
            .Item("ObjectID") = g("ObjectID")
            .Item("DebtObjID") = g("DebtObjID")
            .Item("StaffID") = g("StaffID")
            .Item("PaymentID") = g("PaymentID")
            .Item("OrglID") = g("OrglID")
            .Item("OrglRate") = g("OrglRate")
            .Item("DevShipper") = g("DevShipper")
            .Item("DevReceiver") = g("DevReceiver")
            .Item("DevDriver") = g("DevDriver")
            .Item("DevAddr") = g("DevAddr")
            .Item("DevTel") = g("DevTel")

            ' Object.Equals matches only a String "" value, so a DBNull ProjID or memo is not
            ' treated as blank here.
            If .Item("ProjID").Equals("") Then .Item("ProjID") = g("ProjID")
            If .Item("Memo1").Equals("") Then .Item("Memo1") = g("Memo1")
            If .Item("Memo2").Equals("") Then .Item("Memo2") = g("Memo2")
            If Not _PIID.Equals("") Then
                .Item("IsImport") = g("IsImport")
                .Item("IsNoneVat") = g("IsNoneVat")
            End If
            ' Clears the row's pending-change state, so the copied values count as the row's
            ' original values.
            .AcceptChanges()
        End With
        ListRead()
    End Sub

    ''' <summary>
    ''' Loads the lines of the current header and replaces ItemData with them. A SysID of "PA"
    ''' forces the PA line layout whatever the transaction type. isTemp True reads the session's
    ''' working lines by SessionID; False reads the saved lines by the header's MRowID.
    ''' </summary>
    Public Sub ItemLoad(ByVal isTemp As Boolean)
        Dim dr As DataRow = ListPosition()
        Dim TransID As String = IIf(dr.Item("SysID").Equals("PA"), "PA", Me.Trans.TransID)
        Dim MRowID As String = IIf(isTemp = True, Me.SessionID, dr.Item("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            Me.ItemData = .ReturnDataTable()
            Me.ItemBind.DataSource = Me.ItemData
        End With
    End Sub
    ''' <summary>
    ''' Sends every line not pending deletion to PM_spReceiveTmp_Save under SessionID. Unchanged
    ''' rows are re-marked Added so they carry a change state like new rows; Modified rows keep
    ''' theirs. iRow is renumbered from each row's index in the table, and deleted rows still hold
    ''' an index. For example, with rows 0, 1 and 2 where row 1 is deleted, the rows left get iRow 1
    ''' and 3.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For Each dr As DataRow In ItemData.Rows
            If dr.RowState = DataRowState.Deleted Then
                Continue For
            ElseIf dr.RowState = DataRowState.Unchanged Then
                dr.SetAdded()
            End If
            dr.Item("iRow") = ItemData.Rows.IndexOf(dr) + 1
            dr.EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' From here on each parameter is bound to a source column of ItemData by name, so a
            ' renamed or missing column changes what TableSave sends.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 20, "MPMRowID")
            .SqlParaAdd("@POMRowID", SqlDbType.VarChar, 20, "POMRowID")
            .SqlParaAdd("@IRSRowID", SqlDbType.VarChar, 20, "IRSRowID")
            .SqlParaAdd("@PIMRowID", SqlDbType.VarChar, 20, "PIMRowID")
            .SqlParaAdd("@PODRowID", SqlDbType.VarChar, 20, "PODRowID")

            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 25, "LotID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")

            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostUM", SqlDbType.Decimal, 18, "CostUM")
            .SqlParaAdd("@OrglAmt", SqlDbType.Decimal, 18, "OrglAmt")
            .SqlParaAdd("@BaseAmt", SqlDbType.Decimal, 18, "BaseAmt")

            .SqlParaAdd("@PercentDis", SqlDbType.Decimal, 18, "PercentDis")
            .SqlParaAdd("@OrglAmtDis", SqlDbType.Decimal, 18, "OrglAmtDis")
            .SqlParaAdd("@BaseAmtDis", SqlDbType.Decimal, 18, "BaseAmtDis")
            .SqlParaAdd("@OrglAmtTax", SqlDbType.Decimal, 18, "OrglAmtTax")
            .SqlParaAdd("@BaseAmtTax", SqlDbType.Decimal, 18, "BaseAmtTax")
            .SqlParaAdd("@OrglAmtEcs", SqlDbType.Decimal, 18, "OrglAmtEcs")
            .SqlParaAdd("@BaseAmtEcs", SqlDbType.Decimal, 18, "BaseAmtEcs")

            .SqlParaAdd("@OrglAmtBefVat", SqlDbType.Decimal, 18, "OrglAmtBefVat")
            .SqlParaAdd("@BaseAmtBefVat", SqlDbType.Decimal, 18, "BaseAmtBefVat")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 10, "VatID")
            .SqlParaAdd("@OrglAmtVat", SqlDbType.Decimal, 18, "OrglAmtVat")
            .SqlParaAdd("@BaseAmtVat", SqlDbType.Decimal, 18, "BaseAmtVat")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 4000, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 4000, "Remark2")
            .SqlParaAdd("@SignalID", SqlDbType.VarChar, 20, "SignalID")
            .SqlParaAdd("@IdentityID", SqlDbType.VarChar, 20, "IdentityID")
            .SqlParaAdd("@IsScale", SqlDbType.Bit, 2, "IsScale")
            .SqlParaAdd("@RdRowID", SqlDbType.VarChar, 20, "RdRowID")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Appends a blank line, e.g. iRow 4 when three rows exist, with Factor1 and Factor3 set to 1.
    ''' AcceptChanges applies to the whole table: rows pending deletion are dropped and modified
    ''' rows become Unchanged. ItemSave later re-marks those rows Added.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim dr As DataRow = ItemData.NewRow()
        JS_FixNull(dr)
        With dr
            .Item("iRow") = ItemData.Rows.Count + 1
            .Item("Factor1") = 1
            .Item("Factor3") = 1
        End With
        ItemData.Rows.Add(dr)
        ItemData.AcceptChanges()
        Return dr
    End Function

    ''' <summary>
    ''' Replaces all lines with the set the server builds from the current header's date, branch,
    ''' currency and object.
    ''' </summary>
    Public Sub ItemPPM_Get()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_PPM"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Date", dr.Item("DocumentDate"))
            .SqlParaAdd("@BranchID", dr.Item("BranchID"))
            .SqlParaAdd("@OrglID", dr.Item("OrglID"))
            .SqlParaAdd("@ObjectID", dr.Item("ObjectID"))
            Me.ItemData = .ReturnDataTable()
            Me.ItemBind.DataSource = Me.ItemData
        End With
    End Sub

    ''' <summary>
    ''' Merges lines returned by PM_spReceiveItem_GPO into the current lines. AcceptChanges first
    ''' commits any pending edits and drops deleted rows. The Merge then updates rows with matching
    ''' primary keys, or appends them when ItemData has no key, and ignores columns ItemData lacks.
    ''' The same pattern is used by the other merge methods below.
    ''' </summary>
    Public Sub ItemPO_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_GPO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@IsLoad", 1)
            Dim tb As DataTable = .ReturnDataTable()
            Me.ItemData.AcceptChanges()
            Me.ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            Me.ItemBind.DataSource = Me.ItemData
        End With
    End Sub
    ''' <summary>
    ''' Same merge pattern as ItemPO_Get, but the source procedure is not given a TransID.
    ''' </summary>
    Public Sub ItemPI_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_GPI"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim tb As DataTable = .ReturnDataTable()
            Me.ItemData.AcceptChanges()
            Me.ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            Me.ItemBind.DataSource = Me.ItemData
        End With
    End Sub
    ''' <summary>
    ''' Merges lines from PM_spReceiveItem_GIR and returns POID from the first row of ItemData. That
    ''' row may be an existing line rather than a merged one. An empty table returns "".
    ''' </summary>
    Public Function ItemIR_Get() As String
        Dim poid As String = ""
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_GIR"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim tb As DataTable = .ReturnDataTable()
            Me.ItemData.AcceptChanges()
            Me.ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            Me.ItemBind.DataSource = Me.ItemData
        End With
        If Me.ItemData.Rows.Count > 0 Then
            poid = JS_IsNull(Me.ItemData.Rows(0).Item("POID"), "")
        End If
        Return poid
    End Function

    ''' <summary>
    ''' Same as ItemIR_Get but fed by PM_spReceiveItem_GIS.
    ''' </summary>
    Public Function ItemIS_Get() As String
        Dim poid As String = ""
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_GIS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim tb As DataTable = .ReturnDataTable()
            Me.ItemData.AcceptChanges()
            Me.ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            Me.ItemBind.DataSource = Me.ItemData
        End With
        If Me.ItemData.Rows.Count > 0 Then
            poid = JS_IsNull(Me.ItemData.Rows(0).Item("POID"), "")
        End If
        Return poid
    End Function
    ''' <summary>
    ''' Merges lines from PM_spReceiveItem_GSS and returns ItemData's first row, or Nothing when the
    ''' table is empty.
    ''' </summary>
    Public Function ItemSS_Get() As DataRow
        Dim drow As DataRow = Nothing
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_GSS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            Dim tb As DataTable = .ReturnDataTable()
            Me.ItemData.AcceptChanges()
            Me.ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            Me.ItemBind.DataSource = Me.ItemData
        End With
        If Me.ItemData.Rows.Count > 0 Then
            drow = Me.ItemData.Rows(0)
        End If
        Return drow
    End Function

    ''' <summary>
    ''' Merges lines the server builds from _Amount, _VatID and the two byte options, keyed by
    ''' SessionID.
    ''' </summary>
    Public Sub ItemPA_Get(ByVal _Amount As Decimal, ByVal _VatID As String, _iAllo As Byte, _iDec As Byte)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_GPA"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@Amount", _Amount)
            .SqlParaAdd("@VatID", _VatID)
            .SqlParaAdd("@iAllo", _iAllo)
            .SqlParaAdd("@iDec", _iDec)
            Dim tb As DataTable = .ReturnDataTable()
            Me.ItemData.AcceptChanges()
            Me.ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            Me.ItemBind.DataSource = Me.ItemData
        End With
    End Sub

    Public Sub Inherit_Get(ByVal _DataID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_IHR"
            .SqlParaClear()
            .SqlParaAdd("@DataID", _DataID)
            .SqlParaAdd("@EntryID", SessionID)
            .SqlParaAdd("@TransID2", Trans.TransID)
            Dim tb As DataTable = .ReturnDataTable()
            Me.ItemData.AcceptChanges()
            Me.ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            Me.ItemBind.DataSource = Me.ItemData
        End With
    End Sub
    ''' <summary>
    ''' Merges lines read by PM_spReceiveItem_Imp from the output named by JS_OutputName.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim tb As DataTable = .ReturnDataTable()
            Me.ItemData.AcceptChanges()
            Me.ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            Me.ItemBind.DataSource = Me.ItemData
        End With
    End Sub
    ''' <summary>
    ''' Returns True as soon as the Limit2 check reports rows; Limit1 is skipped entirely for PT.
    ''' String.Equals is case-sensitive, unlike the Select Case in ListPrint.
    ''' </summary>
    Public Function ItemLimit() As Boolean
        If ItemLimit2() = True Then Return True
        If Trans.TransID.Equals("PT") Then Return False
        Return ItemLimit1()
    End Function
    ''' <summary>
    ''' Shows any rows PM_spReceiveItem_Limit1 returns for this session and header in a modal grid
    ''' and reports True.
    ''' </summary>
    Private Function ItemLimit1() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_Limit1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            Dim tb As DataTable = .ReturnDataTable()
            If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
                Dim frm As New AP_frmShowData
                With frm
                    .GridID = "PILMT"
                    .Msg = "Một số mặt hàng nhập/xuất ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." + vbCrLf +
                           "Anh/Chị vui lòng kiểm tra lại nhé."
                    .Data = tb
                    .ShowDialog()
                End With
                Return True
            End If
        End With
        Return False
    End Function
    ''' <summary>
    ''' Same as ItemLimit1 but the procedure also receives the transaction type.
    ''' </summary>
    Private Function ItemLimit2() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceiveItem_Limit2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            Dim tb As DataTable = .ReturnDataTable()
            If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
                Dim frm As New AP_frmShowData
                With frm
                    .GridID = "PILMT"
                    .Msg = "Một số mặt hàng nhập/xuất ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." + vbCrLf +
                           "Anh/Chị vui lòng kiểm tra lại nhé."
                    .Data = tb
                    .ShowDialog()
                End With
                Return True
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' Checks whether invoices on this document are already declared on other entries; documents
    ''' flagged IsNoneVat skip the check. Because the dialog allows ignoring, a Result of 2 lets the
    ''' caller continue with False, and any other close returns True.
    ''' </summary>
    Public Function InvNoCheck() As Boolean
        Dim dr As DataRow = ListPosition()
        If CBool(dr("IsNoneVat")) = True Then
            Return False
        End If

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDetail_Inv1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            Dim tb As DataTable = .ReturnDataTable()
            If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
                Dim frm As New Welvotro.AP.AP_frmShowData
                With frm
                    .GridID = "INVDC"
                    .Data = tb
                    .CanIgnore = True
                    .Msg = "Những Hóa đơn bên dưới là đã được khai báo ở phiếu khác rồi."

                    .ShowDialog()
                    If .Result = 2 Then Return False
                    Return True
                End With
            End If
        End With
        Return False
    End Function
    ''' <summary>
    ''' Applies server-side data errors from AP_DataErr. iFilter 1, 2 and 3 target the header's
    ''' ProjID, JobID and CostID, and only mark them when the value is "" or "ZZZ". An iFilter row
    ''' that did not mark the header is skipped. Rows with iFilter 0, and rows that did mark the
    ''' header, then set a column error on the line with the matching RowID. The return value
    ''' reflects only errors on ItemData.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim tb As DataTable
        Dim dr As DataRow = ListPosition()
        tb = AP_DataErr(SessionID, Trans.TransID, dr.Item("BranchID"), dr.Item("DocumentDate"), "", iSave)
        If tb.Rows.Count <= 0 Then Return False

        Dim id As Integer = -1
        dr = ListPosition()
        For Each r2 As DataRow In tb.Rows
            Dim isMarked As Boolean = False
            If r2.Item("iFilter") = 1 Then
                If {"", "ZZZ"}.Contains(CStr(dr.Item("ProjID"))) Then
                    dr.SetColumnError("ProjID", r2.Item("ErrorText"))
                    isMarked = True
                End If
            ElseIf r2.Item("iFilter") = 2 Then
                If {"", "ZZZ"}.Contains(CStr(dr.Item("JobID"))) Then
                    dr.SetColumnError("JobID", r2.Item("ErrorText"))
                    isMarked = True
                End If
            ElseIf r2.Item("iFilter") = 3 Then
                If {"", "ZZZ"}.Contains(CStr(dr.Item("CostID"))) Then
                    dr.SetColumnError("CostID", r2.Item("ErrorText"))
                    isMarked = True
                End If
            End If
            ' Example: iFilter 2 with JobID "J01" is skipped here; with JobID "ZZZ" the header is
            ' marked and the loop still looks for the line.
            If Not isMarked Then
                If r2.Item("iFilter") > 0 Then Continue For
            End If

            ' JS_FindInTable returns an index into ItemData.Rows; a negative value means no line
            ' has this RowID, so the error is dropped.
            id = JS_FindInTable(Me.ItemData, "RowID", r2.Item("RowID"))
            If id < 0 Then
                Continue For
            End If
            With Me.ItemData
                With .Rows(id)
                    .SetColumnError(r2.Item("ColID"), r2.Item("ErrorText"))
                End With
                ' A row-level message is added so grids that show row errors flag the whole line
                ' as well as the cell.
                If .Rows(id).HasErrors Then .Rows(id).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        If Me.ItemData.HasErrors Then Return True
        Return False
    End Function
End Class
