' Manages a sales order's header rows (ListData through ListBind), its item lines (ItemData
' through ItemBind) and its commission rows (ComData), reading and writing them through stored
' procedures on the shared JS_SVR command object. Nearly every header operation works on the row
' returned by ListPosition, the current row of ListBind, so the binding must be positioned before
' those methods are called. SessionID links the item and commission saves, the validation checks,
' the delete, the printing and the header save to one server-side working set. Within this class
' only ListDel assigns SessionID, so callers set it before they load or save temporary data.
' ItemSave and ComSave write under SessionID, and ListSave then posts the header with iSave,
' SessionID and the numbering settings from Code and Trans.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Funs
Public Class SM_clsOrder
    ''' <summary>
    ''' Key of the server-side working set shared by the item, commission, validation, print and
    ''' save calls. Only ListDel assigns it inside this class.
    ''' </summary>
    Property SessionID As String
    ''' <summary>
    ''' Save mode passed to SM_spOrder_Save, AD_spTransCode_Set and the item error check. ListExists
    ''' runs its duplicate check only when the value is 2.
    ''' </summary>
    Property iSave As Byte
    ''' <summary>
    ''' Numbering settings (FixedID, LenNo, IsFront), sent when the header is saved and when an
    ''' order number is requested.
    ''' </summary>
    Property Code As AD_clsTransCode
    ''' <summary>
    ''' Transaction settings. TransID filters and stamps orders, IsAuto and IsApp steer numbering
    ''' and iApp, and iData seeds iSOType on new orders.
    ''' </summary>
    Property Trans As JS_clsTrans
    ''' <summary>
    ''' Header rows. ListLoad replaces the whole table, so ListBind.DataSource is rebound each time.
    ''' </summary>
    Property ListData As DataTable
    Property ListBind As BindingSource
    ''' <summary>
    ''' Item lines. Several loaders replace this table, and each one rebinds ItemBind afterwards.
    ''' </summary>
    Property ItemData As DataTable
    Property ItemBind As BindingSource
    ''' <summary>
    ''' Commission rows. No BindingSource is attached here, and ComLoad and ComSQ_Load replace the
    ''' table.
    ''' </summary>
    Property ComData As DataTable
    ''' <summary>
    ''' Creates empty tables and bindings so no property is Nothing before the first load.
    ''' </summary>
    Public Sub New()
        Code = New AD_clsTransCode
        Code = New AD_clsTransCode
        Trans = New JS_clsTrans
        ListBind = New BindingSource
        ListData = New DataTable
        ItemBind = New BindingSource
        ItemData = New DataTable
        ComData = New DataTable
    End Sub
#Region "List"
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If (isTemp) Then
                Dim dt = .ReturnDataTable
                ' An empty or missing result leaves the current row as it was.
                If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                    JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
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
        Dim dr = ListPosition()
        ' Single quotes in the id are doubled so the value stays inside its SQL string literal.
        ' For example, an id a'b is sent as 'a''b'.
        Dim where As String = " WHERE (S.MRowID='" & Replace(dr("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
        ' The row was changed outside the binding, so ListRead pushes the refreshed values to the
        ' bound controls.
        ListRead()
    End Sub
    ''' <summary>
    ''' Looks up one order by id and returns its first row, or Nothing when none is found. The row
    ''' belongs to a local table, so edits to it never reach ListData.
    ''' </summary>
    Public Function ListGet(_SOID As String) As DataRow
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_Get"
            .SqlParaClear()
            .SqlParaAdd("@SOID", _SOID)
            dt = .ReturnDataTable
        End With
        If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
            Return dt.Rows(0)
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Appends a row with default values, moves the binding to it and refreshes the controls. The
    ''' defaults are today for the order and delivery dates, the default staff, this branch and
    ''' transaction, rate 1 in VND, and iSOType from Trans.iData. iApp is 1 when Trans.IsApp is true
    ''' and 3 otherwise. MRowID and OrderID keep whatever JS_FixNull gave them until ListSave writes
    ''' the server's values back.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr = ListData.NewRow
        JS_FixNull(dr)
        With dr
            .Item("OrderDate") = JS_CurrentDate
            .Item("StaffID") = AP_Shared.DefaultSM.StaffID
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglRate") = 1
            .Item("OrglID") = "VND"
            .Item("DevDateCount") = JS_CurrentDate
            .Item("DevDateShip") = JS_CurrentDate
            .Item("iSOType") = Trans.iData
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    ''' <summary>
    ''' Duplicates only the current order's header as a new row; item lines are not copied by this
    ''' method. The keys are blanked and later filled from the ListSave result. The date resets to
    ''' today, and Memo2 records the source OrderID. Branch, transaction and creator switch to the
    ''' current session, and the closed and colour flags are cleared.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim dr_From = ListPosition()
        Dim dr = ListData.NewRow
        JS_CopyRow(dr_From, dr)
        JS_FixNull(dr)
        With dr
            .Item("MRowID") = ""
            .Item("OrderID") = ""
            .Item("OrderDate") = JS_CurrentDate
            .Item("Memo2") = "Copied from " & dr_From("OrderID")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("iColor") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    ''' <summary>
    ''' Deletes the current order on the server under a freshly generated SessionID and returns the
    ''' procedure's success flag. ListData is not changed here, so the caller must remove or reload
    ''' the row.
    ''' </summary>
    Public Function ListDel() As Boolean
        SessionID = JS_NewID()
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@LoginID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Sends every header field of the current row to SM_spOrder_Save, together with iSave,
    ''' SessionID and the numbering settings from Code and Trans. CreatorID is always the logged-in
    ''' user, not the value stored in the row.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dr = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@OrderID", dr("OrderID"))
            .SqlParaAdd("@OrderDate", dr("OrderDate"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            .SqlParaAdd("@DebtObjID", dr("DebtObjID"))
            .SqlParaAdd("@StaffID", dr("StaffID"))
            .SqlParaAdd("@PaymentID", dr("PaymentID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@TransID", dr("TransID"))
            .SqlParaAdd("@OrglID", dr("OrglID"))
            .SqlParaAdd("@OrglRate", dr("OrglRate"))
            .SqlParaAdd("@DeliverID", dr("DeliverID"))
            .SqlParaAdd("@DevAddrID", dr("DevAddrID"))
            .SqlParaAdd("@DevObjectPO", dr("DevObjectPO"))
            .SqlParaAdd("@DevDateCount", dr("DevDateCount"))
            .SqlParaAdd("@DevDateShip", dr("DevDateShip"))
            .SqlParaAdd("@DevPortID", dr("DevPortID"))
            .SqlParaAdd("@DevShipper", dr("DevShipper"))
            .SqlParaAdd("@DevReceiver", dr("DevReceiver"))
            .SqlParaAdd("@DevDriver", dr("DevDriver"))
            .SqlParaAdd("@DevAddr", dr("DevAddr"))
            .SqlParaAdd("@DevTel", dr("DevTel"))
            .SqlParaAdd("@DevMobile", dr("DevMobile"))
            .SqlParaAdd("@DevRemark", dr("DevRemark"))
            .SqlParaAdd("@ContractNo", dr("ContractNo"))
            .SqlParaAdd("@IsParent", dr("IsParent"))
            .SqlParaAdd("@IsWO", dr("IsWO"))
            .SqlParaAdd("@iSOType", dr("iSOType"))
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
        ' On success the server's MRowID and OrderID are written back, so a new or copied row
        ' receives its keys, and the returned IsReturn value becomes the result. When no row comes
        ' back the method returns False.
        If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
            dr("MRowID") = dt.Rows(0)("MRowID")
            dr("OrderID") = dt.Rows(0)("OrderID")
            ListRead()
            Return dt.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' ListAddr and ListSign share SM_spOrder_Set, and each passes an empty string for the field it
    ''' does not set. After a successful call, ListEdit reloads the row from the server so it shows
    ''' the stored values.
    ''' </summary>
    Public Function ListAddr(devAddrID As String) As Boolean
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_Set"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@DevAddrID", devAddrID)
            .SqlParaAdd("@ObjSignID", "")
            If (.ExecNonTrans) Then
                ListEdit()
                Return True
            Else
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' Makes the same call as ListAddr, with the two id parameters in swapped roles.
    ''' </summary>
    Public Function ListSign(_ObjSignID As String) As Boolean
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_Set"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@DevAddrID", "")
            .SqlParaAdd("@ObjSignID", _ObjSignID)
            If (.ExecNonTrans) Then
                ListEdit()
                Return True
            Else
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' Checks for a duplicate number, but only in save mode 2. It returns True when SM_tblOrder
    ''' already holds a row with the current OrderID; in every other mode it returns False without
    ''' querying. The query does not exclude MRowID, so the current order counts as a match if it is
    ''' already stored under that id.
    ''' </summary>
    Public Function ListExists() As Boolean
        If (iSave <> 2) Then Return False
        Dim dr = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT OrderID FROM SM_tblOrder WHERE (OrderID=@OrderID)"
            .SqlParaClear()
            .SqlParaAdd("@OrderID", dr("OrderID"))
            dt = .ReturnDataTable
        End With
        If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Passes the session, customer ObjectID and OrglID to SM_spOrder_Err. Any returned rows are
    ''' shown in a modal grid and the method returns True, so True means problems were found.
    ''' </summary>
    Public Function ListErrors() As Boolean
        Dim dr = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_Err"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            .SqlParaAdd("@OrglID", dr("OrglID"))
            dt = .ReturnDataTable
        End With
        If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
            With New AP_frmShowData
                .GridID = "SQIHR"
                .Msg = "Các mục: Khách hàng; Nguyên tệ có thể không đúng." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại."
                .Data = dt
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
    Public Sub ListEntrySet()
        Dim dr = ListPosition()
        ' Equals compares the stored value with an empty string, so a DBNull OrderID is not
        ' treated as empty.
        If (dr.Item("OrderID").Equals("")) Then
            Dim EntryID = New SqlClient.SqlParameter
            With EntryID
                .Direction = ParameterDirection.Output
                .SqlDbType = SqlDbType.VarChar
                .ParameterName = "@EntryID"
                ' A size of -1 makes the VarChar output unbounded, so a number of any length fits.
                .Size = -1
            End With
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spTransCode_Set"
                .SqlParaClear()
                .SqlParaAdd("@TransID", Trans.TransID)
                .SqlParaAdd("@FixedID", Code.FixedID)
                .SqlParaAdd("@LenNo", Code.LenNo)
                .SqlParaAdd("@IsFront", Code.IsFront)
                .SqlParaAdd("@IsAutoID", Trans.IsAuto)
                .SqlParaAdd("@Status", iSave)
                .SqlParaAdd("@TblName", "SM_tblOrder")
                .SqlParaAdd("@EntryName", "OrderID")
                .SqlParaAdd("@MRowID", dr("MRowID"))
                .SqlParaAdd(EntryID)
                If (.ExecNonTrans) Then
                    ' The output value is read only after execution succeeds, which is when the
                    ' server has filled it.
                    dr.Item("OrderID") = EntryID.Value
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Copies the customer, staff, payment, currency and delivery fields of a quote, fetched
    ''' through SM_clsQuote.ListGet, onto the current order. The quote's ObjectID fills both
    ''' ObjectID and DebtObjID. An unknown id leaves the order unchanged.
    ''' </summary>
    Public Sub InfoSQ_Get(_SQID As String)
        Dim sqq As New SM_clsQuote
        Dim dr_SQ = sqq.ListGet(_SQID)
        If (dr_SQ Is Nothing) Then Return
        Dim dr As DataRow = ListPosition()
        With dr
            .Item("ObjectID") = dr_SQ("ObjectID")
            .Item("DebtObjID") = dr_SQ("ObjectID")
            .Item("StaffID") = dr_SQ("StaffID")
            .Item("PaymentID") = dr_SQ("PaymentID")
            .Item("OrglID") = dr_SQ("OrglID")
            .Item("OrglRate") = dr_SQ("OrglRate")
            .Item("DevShipper") = dr_SQ("DevShipper")
            .Item("DevReceiver") = dr_SQ("DevReceiver")
            .Item("DevDriver") = dr_SQ("DevDriver")
            .Item("DevAddr") = dr_SQ("DevAddr")
            .Item("DevTel") = dr_SQ("DevTel")
            .Item("DevMobile") = dr_SQ("DevMobile")
            .Item("DevAddrID") = dr_SQ("DevAddrID")
            ' The memo fields are filled only while they are still empty, so text the user has
            ' already entered is kept.
            If (.Item("Memo1").Equals("")) Then .Item("Memo1") = dr_SQ("Memo1")
            If (.Item("Memo2").Equals("")) Then .Item("Memo2") = dr_SQ("Memo2")
        End With
        ListRead()
    End Sub
    ''' <summary>
    ''' Performs the same copy from another sales order fetched by ListGet. Here DebtObjID and
    ''' DeliverID come from the source's own columns.
    ''' </summary>
    Public Sub InfoSO_Get(_SOID As String)
        Dim dr_SQ = ListGet(_SOID)
        If (dr_SQ Is Nothing) Then Return
        Dim dr As DataRow = ListPosition()
        With dr
            .Item("ObjectID") = dr_SQ("ObjectID")
            .Item("DebtObjID") = dr_SQ("DebtObjID")
            .Item("StaffID") = dr_SQ("StaffID")
            .Item("DeliverID") = dr_SQ("DeliverID")
            .Item("PaymentID") = dr_SQ("PaymentID")
            .Item("OrglID") = dr_SQ("OrglID")
            .Item("OrglRate") = dr_SQ("OrglRate")
            .Item("DevShipper") = dr_SQ("DevShipper")
            .Item("DevReceiver") = dr_SQ("DevReceiver")
            .Item("DevDriver") = dr_SQ("DevDriver")
            .Item("DevAddr") = dr_SQ("DevAddr")
            .Item("DevTel") = dr_SQ("DevTel")
            .Item("DevMobile") = dr_SQ("DevMobile")
            .Item("DevAddrID") = dr_SQ("DevAddrID")
            If (.Item("Memo1").Equals("")) Then .Item("Memo1") = dr_SQ("Memo1")
            If (.Item("Memo2").Equals("")) Then .Item("Memo2") = dr_SQ("Memo2")
        End With
        ListRead()
    End Sub
    ''' <summary>
    ''' Returns the row under the binding. With no current position it returns a new row with nulls
    ''' fixed that is never added to ListData, so writes to it are lost. If the current row is
    ''' deleted or detached, AcceptChanges drops pending deletions and the method retries; this also
    ''' commits every other pending change in ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If (ListBind.Position < 0) Then
            dr = ListData.NewRow
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            If (dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached) Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function
    ''' <summary>
    ''' Ends any pending edit, then reloads every bound control from the data. ListWrite does the
    ''' reverse and pushes control values into the data.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bin As Binding In ListBind.CurrencyManager.Bindings
            bin.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bin As Binding In ListBind.CurrencyManager.Bindings
            bin.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If (ListBind Is Nothing) Then Return 0
        Return ListBind.Count
    End Function
    ''' <summary>
    ''' Opens the voucher print form for the current order through the caller's JS_MenuAllow. It
    ''' fills ParaFR with the menu id, both keys and SessionID, and disposes the form after the
    ''' modal dialog closes.
    ''' </summary>
    Public Sub ListPrint(allow As JS_MenuAllow)
        Dim dr As DataRow = ListPosition()
        With New SM_prtVoucherSO
            .MenuAllow = allow
            .MenuAllow.ParaFR.MenuID = Trans.TransID
            .MenuAllow.ParaFR.MRowID = dr("MRowID")
            .MenuAllow.ParaFR.EntryID = dr("OrderID")
            .MenuAllow.ParaFR.SessionID = SessionID
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Asks SM_prtOrderMP to prepare data for the current order under JS_OutputName. If that
    ''' succeeds, report SMMP is shown through ReportShow.
    ''' </summary>
    Public Sub ListCalcMP()
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtOrderMP"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@OutputName", JS_OutputName)
            If (.ExecNonTrans) Then
                Dim para = New JS_ParaFR
                With para
                    .ReportID = "SMMP"
                End With
                FR.FR_MenuFR.ReportShow(para)
            End If
        End With
    End Sub

#End Region
#Region "Item"
    ''' <summary>
    ''' isTemp selects the key: SessionID for the working copy, or the current order's MRowID for
    ''' stored lines. IIf evaluates both arguments, so ListPosition runs even in temp mode. The
    ''' result replaces ItemData and is rebound.
    ''' </summary>
    Public Sub ItemLoad(isTemp As Boolean)
        Dim MRowID As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Unchanged rows are set to Added, so every non-deleted row carries a pending change when
    ''' TableSave receives the table. Deleted rows are skipped and keep their Deleted state. The
    ''' rows go to SM_spOrderTmp_Save under SessionID.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For Each dr As DataRow In ItemData.Rows
            If (dr.RowState = DataRowState.Deleted) Then Continue For
            If (dr.RowState = DataRowState.Unchanged) Then dr.SetAdded()
            ' iRow is the 1-based table position and counts deleted rows still in the table. For
            ' example, rows at indexes 0, 1 (deleted) and 2 get iRow 1 and 3.
            dr("iRow") = ItemData.Rows.IndexOf(dr) + 1
            dr.EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' From here each parameter names a source column that TableSave maps row by row;
            ' @SessionID is the only fixed value.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
            .SqlParaAdd("@SQMRowID", SqlDbType.VarChar, 20, "SQMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")
            .SqlParaAdd("@SQDRowID", SqlDbType.VarChar, 20, "SQDRowID")
            .SqlParaAdd("@DevDate", SqlDbType.DateTime, 15, "DevDate")
            .SqlParaAdd("@LtdDate", SqlDbType.DateTime, 15, "LtdDate")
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
            .SqlParaAdd("@IsReserve", SqlDbType.Bit, 8, "IsReserve")
            .SqlParaAdd("@Label", SqlDbType.VarChar, 20, "Label")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Appends a line with default values: a delivery date of today, and factors of 1. LtdDate is
    ''' today when SetupAD.CZID equals TDP and JS_EndDate otherwise. The row is added to ItemData,
    ''' but ItemBind is not moved to it.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim dr As DataRow = ItemData.NewRow
        JS_FixNull(dr)
        With dr
            .Item("DevDate") = JS_CurrentDate
            If (AP_Shared.SetupAD.CZID.Equals("TDP")) Then
                .Item("LtdDate") = JS_CurrentDate
            Else
                .Item("LtdDate") = JS_EndDate
            End If
            ' Rows.Count includes deleted rows still in the table, so iRow can skip numbers until
            ' ItemSave renumbers the lines.
            .Item("iRow") = ItemData.Rows.Count + 1
            .Item("Factor") = 1
            .Item("Factor1") = 1
            .Item("Factor3") = 1
        End With
        ItemData.Rows.Add(dr)
        Return dr
    End Function
    ''' <summary>
    ''' Checks prices against ranges and returns True without a check when SetupSM.IsUseSPM is off.
    ''' It also returns True when the procedure returns no rows. Otherwise it shows the flagged
    ''' lines and returns False, the opposite sense of ListErrors and ItemLimit.
    ''' </summary>
    Public Function ItemSPR_Get() As Boolean
        If (AP_Shared.SetupSM.IsUseSPM = False) Then Return True
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceRange_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@SellDate", dr("OrderDate"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@OrglID", dr("OrglID"))
            Dim dt = .ReturnDataTable
            If (dt Is Nothing OrElse dt.Rows.Count <= 0) Then
                Return True
            End If
            With New AP_frmShowData
                .GridID = "SPRE"
                .Msg = "Một số mặt hàng có đơn giá bán vượt khung. Anh/Chị vui lòng kiểm tra lại."
                .Data = dt
                .ShowDialog()
            End With
            Return False
        End With
    End Function
    ''' <summary>
    ''' Replaces ItemData with the lines SM_spOrderItem_SPM returns for the session, using the
    ''' order's date, branch, currency and customer. Any unsaved lines are discarded.
    ''' </summary>
    Public Sub SPM_Load()
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_SPM"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@Date", dr("OrderDate"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@OrglID", dr("OrglID"))
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Works like ItemLoad with isTemp true, reloading the session's temporary lines, but it does
    ''' not call ListPosition.
    ''' </summary>
    Public Sub SDM_Load()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MRowID", SessionID)
            .SqlParaAdd("@IsTemp", 1)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Merges lines returned by SM_spOrderItem_GSQ into the existing ItemData. AcceptChanges first
    ''' commits pending edits and drops deleted rows. Columns missing from ItemData are ignored,
    ''' because of MissingSchemaAction.Ignore.
    ''' </summary>
    Public Sub ItemSQ_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_GSQ"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dt = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Uses the same merge pattern as ItemSQ_Get, with lines from SM_spOrderItem_GSO.
    ''' </summary>
    Public Sub ItemSO_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_GSO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dt = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub Inherit_Get(_DataID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_IHR"
            .SqlParaClear()
            .SqlParaAdd("@DataID", _DataID)
            .SqlParaAdd("@EntryID", SessionID)
            Dim dt = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Uses the same merge pattern, with lines that SM_spOrderItem_Imp returns for JS_OutputName.
    ''' </summary>
    Public Sub Excel_Load()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim dt = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Returns True and shows the lines when SM_spOrderItem_Limit reports quantities outside the
    ''' allowed limits. False means no line was reported.
    ''' </summary>
    Public Function ItemLimit() As Boolean
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_Limit"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr("MRowID"))
            Dim dt = .ReturnDataTable
            If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                With New AP_frmShowData
                    .GridID = "SOLMT"
                    .Msg = "Một số mặt hàng lập Đơn hàng ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé."
                    .Data = dt
                    .ShowDialog()
                End With
                Return True
            End If
            Return False
        End With
    End Function
    ''' <summary>
    ''' Gets cell errors for the session from AP_DataErr and attaches each one to the ItemData row
    ''' with the same RowID; ColID names the column. Errors whose RowID is not found are ignored.
    ''' Earlier errors are not cleared here, so the result is True whenever ItemData has any error,
    ''' including one left from a previous call.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim dr = ListPosition()
        Dim dtErr = AP.Func.AP_DataErr(SessionID, Trans.TransID, dr("BranchID"), dr("OrderDate"), "", iSave)
        If (dtErr.Rows.Count <= 0) Then Return False
        Dim pos As Integer = -1
        For Each dr_Err As DataRow In dtErr.Rows
            pos = JS_FindInTable(ItemData, "RowID", dr_Err("RowID"))
            If pos >= 0 Then
                ItemData.Rows(pos).SetColumnError(dr_Err("ColID"), dr_Err("ErrorText"))
                ' An empty ErrorText clears the cell error, so the row message is set only when an
                ' error actually remains.
                If ItemData.Rows(pos).HasErrors Then
                    ItemData.Rows(pos).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End If
        Next
        If (ItemData.HasErrors) Then Return True
        Return False
    End Function

#End Region
#Region "Commission"
    Public Sub ComLoad()
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderCom_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTmp", 0)
            ComData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Uses the same pattern as ItemSave but without renumbering. Unchanged rows become Added, then
    ''' TableSave sends ComData to SM_spOrderCom_Save under SessionID, with each parameter mapped to
    ''' its column.
    ''' </summary>
    Public Function ComSave() As Boolean
        For i = 0 To ComData.Rows.Count - 1
            If (ComData.Rows(i).RowState = DataRowState.Deleted) Then Continue For
            If (ComData.Rows(i).RowState = DataRowState.Unchanged) Then ComData.Rows(i).SetAdded()
            ComData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderCom_Save"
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
    ''' <summary>
    ''' Replaces ComData with the rows SM_spOrderCom_GSQ returns for SessionID.
    ''' </summary>
    Public Sub ComSQ_Load()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderCom_GSQ"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ComData = .ReturnDataTable
        End With
    End Sub
#End Region
End Class
