' Holds the data behind one document entry screen: a list of header rows, the current header
' chosen through ListBind, and two detail tables, ItemFData and ItemMData, which are loaded,
' recalculated, merged and saved through stored procedures keyed by SessionID and the header's
' MRowID. ListPosition is the hub, because most methods read or write the header row it returns,
' so ListBind must point at the intended row before they are called. ItemFData feeds three
' filtered views, and ItemFSplit rebuilds those views after a method replaces or merges the table.
' BindRead pushes code-made header changes out to bound controls, and BindWrite pulls control
' edits back into the row.
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class MM_clsProduct
    Property SessionID As String
    Property iSave As Byte
    ''' <summary>
    ''' Supplies TransID, iData, IsApp and IsAuto, which drive new-row defaults, procedure filters
    ''' and the choice of print form.
    ''' </summary>
    Property Trans As JS_clsTrans
    ''' <summary>
    ''' FixedID, LenNo and IsFront from this object are sent, together with Trans.IsAuto, as the
    ''' last four parameters of ListSave.
    ''' </summary>
    Property Code As AP.AD_clsTransCode = New AP.AD_clsTransCode
    'List
    Property ListData As DataTable
    ''' <summary>
    ''' Wraps ListData. Its Current item is the row ListPosition returns, and its CurrencyManager
    ''' bindings are the ones BindRead and BindWrite walk.
    ''' </summary>
    Property ListBind As BindingSource
    'Item F, S, V (Du lieu goc)
    Property ItemFData As DataTable
    ''' <summary>
    ''' Replaced on every ItemFSplit call, so these initial empty views are only placeholders until
    ''' the first split.
    ''' </summary>
    Private Property ItemFView() As DataView = New DataView
    Private Property ItemSView() As DataView = New DataView
    Private Property ItemVView() As DataView = New DataView
    'Item M (M1, M2, M3: Vat Tu)
    Property ItemMData As DataTable
    ''' <summary>
    ''' Only the DataSource of these sources is reassigned later, never the objects themselves, so
    ''' controls bound to them once stay attached across reloads.
    ''' </summary>
    Property ItemFBind() As BindingSource = New BindingSource
    Property ItemSBind() As BindingSource = New BindingSource
    Property ItemVBind() As BindingSource = New BindingSource
    Property ItemMBind() As BindingSource = New BindingSource
    'Trang thai du lieu sua
    Property IsChangeF As Boolean = False
    Property IsChangeM As Boolean = False
    'Khoi tao gia tri cho cac thuoc tinh
    Sub New()
        ' These assignments re-create the objects the property initializers already made, so a new
        ' instance starts with empty, unbound tables and sources.
        ListData = New DataTable
        ListBind = New BindingSource
        ItemFData = New DataTable
        ItemFView = New DataView
        ItemSView = New DataView
        ItemVView = New DataView
        ItemMData = New DataTable
        ItemFBind = New BindingSource
        ItemSBind = New BindingSource
        ItemVBind = New BindingSource
        ItemMBind = New BindingSource
    End Sub

    ''' <summary>
    ''' Chuoi truy van danh sach du lieu phieu
    ''' </summary>
    ''' <param name="_Where"></param>
    ''' <param name="IsTemp"></param>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        ' With IsTemp True, only the first returned row is used: it is passed to JS_UpdateRow with
        ' the current list row and the key name MRowID, and ListData and ListBind stay as they
        ' are. With IsTemp False, ListData is replaced by the full result and rebound.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProduct_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp = True Then
                Dim _dt = New DataTable
                _dt = .ReturnDataTable
                If (_dt IsNot Nothing AndAlso _dt.Rows.Count > 0) Then JS_UpdateRow(_dt.Rows(0), ListPosition, "MRowID")
            Else
                ' Rebinding the existing ListBind to the new table keeps header controls attached,
                ' but its current position follows the new table.
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    ''' <summary>
    ''' Load danh sach phieu
    ''' </summary>
    ''' <param name="_Where">Dieu kien loc du lieu</param>
    Sub ListLoad(_Where As String)
        ' The filter text is passed through unchanged, so the caller supplies a complete clause
        ' such as the " WHERE (...)" form that ListEdit builds.
        ListQuery(_Where, False)
    End Sub
    ''' <summary>
    ''' Load lai du lieu de hien thi doi tuong ma dang sua
    ''' </summary>
    Sub ListEdit()
        With ListPosition()
            ' Single quotes are doubled so the key stays inside the SQL string literal: an MRowID
            ' of A'1 becomes 'A''1'. The filter names alias G, so it only matches a query in
            ' MM_spProduct_Find that uses that alias.
            Dim _Where = " WHERE (G.MRowID='" & .Item("MRowID").ToString().Replace("'", "''") & "')"
            ListQuery(_Where, True)
        End With
    End Sub
    ''' <summary>
    ''' Lay thong tin dang ky, dung de in ra bao cao
    ''' </summary>
    ''' <param name="_MFID"></param>
    ''' <returns></returns>
    Function ListGet(_MFID As String) As DataRow
        ' Returns the first matching row, or Nothing when the procedure returns no rows, so
        ' callers must test for Nothing.
        Dim _dt = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProduct_Get"
            .SqlParaClear()
            .SqlParaAdd("@MFID", _MFID)
            _dt = .ReturnDataTable
        End With
        If _dt.Rows.Count > 0 Then Return _dt.Rows(0) Else Return Nothing
    End Function

    ''' <summary>
    ''' Builds a blank header row with default accounts and dates, appends it, makes it current and
    ''' refreshes the controls. MRowID stays empty until ListSave copies back the key returned by
    ''' the server. ListData must already carry every column named here, or the Item lookups throw.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim _nRow = ListData.NewRow
        With _nRow
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("EntryTime") = JS_CurrentDate
            .Item("DebtDate") = JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("PaymentID") = ""
            .Item("DebtAcctID") = AP_Shared.DefaultOM.DebtAcctID1
            .Item("VatAcctID") = AP_Shared.DefaultOM.VatAcctID
            .Item("ExpAcctID") = AP_Shared.DefaultOM.ExpAcctID
            .Item("ProjID") = ""
            .Item("JobID") = ""
            .Item("CostID") = ""
            .Item("MachineID") = ""
            .Item("ShiftID") = ""
            .Item("RunHour") = 0
            .Item("StopHour") = 0
            .Item("IEModeID") = AP_Shared.DefaultMM.IEModeID2
            .Item("StageID") = ""

            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("InvForm") = ""
            .Item("InvSeri") = ""
            .Item("InvNo") = ""
            .Item("InvDate") = JS_CurrentDate
            .Item("InvName") = ""
            .Item("InvAddr") = ""
            .Item("InvCode") = ""
            .Item("InvBuyer") = ""
            .Item("InvMode") = ""
            .Item("InvRemark") = AP_Shared.DefaultOM.InvRemark
            .Item("DevTruckID") = ""
            .Item("DevShipper") = ""
            .Item("DevReceiver") = ""
            .Item("DevDriver") = ""
            .Item("DevAddr") = ""
            .Item("DevTel") = ""
            .Item("DevMobile") = ""

            .Item("IsWrap") = 0
            ' String.Equals is case-sensitive, so IsOT is 1 only for a TransID of exactly "OT".
            .Item("IsOT") = IIf(Trans.TransID.Equals("OT"), 1, 0)
            .Item("iHadOV") = 0
            .Item("IsNoneVat") = 0
            .Item("IsNoneCost") = 0
            .Item("iData") = Trans.iData
            ' Gets 1 when Trans.IsApp is True, otherwise 3.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("iSource") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ' The row is added before MoveLast. With an unsorted ListBind the new row is then the last
        ' item, so it becomes the current row that ListPosition and BindRead use.
        ListData.Rows.Add(_nRow)
        ListBind.MoveLast()
        BindRead()
        Return _nRow
    End Function
    Function ListCopy() As DataRow
        ' Read before the new row is added, because MoveLast below changes what ListPosition would
        ' return.
        Dim _oRow = ListPosition()
        Dim _nRow = ListData.NewRow
        With _nRow
            ' Keys, dates and InvNo are reset, and the status flags go back to 0. Other
            ' descriptive fields, and iData, are taken from the source row instead of from Trans.
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("DebtDate") = JS_CurrentDate
            .Item("Memo1") = _oRow.Item("Memo1")
            .Item("Memo2") = _oRow.Item("Memo2")
            .Item("ObjectID") = _oRow.Item("ObjectID")
            .Item("PaymentID") = _oRow.Item("PaymentID")
            .Item("DebtAcctID") = _oRow.Item("DebtAcctID")
            .Item("VatAcctID") = _oRow.Item("VatAcctID")
            .Item("ExpAcctID") = _oRow.Item("ExpAcctID")
            .Item("ProjID") = _oRow.Item("ProjID")
            .Item("JobID") = _oRow.Item("JobID")
            .Item("CostID") = _oRow.Item("CostID")
            .Item("MachineID") = _oRow.Item("MachineID")
            .Item("ShiftID") = _oRow.Item("ShiftID")
            .Item("RunHour") = _oRow.Item("RunHour")
            .Item("StopHour") = _oRow.Item("StopHour")
            .Item("IEModeID") = _oRow.Item("IEModeID")
            .Item("StageID") = _oRow.Item("StageID")

            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("InvForm") = _oRow.Item("InvForm")
            .Item("InvSeri") = _oRow.Item("InvSeri")
            .Item("InvNo") = ""
            .Item("InvDate") = JS_CurrentDate
            .Item("InvName") = _oRow.Item("InvName")
            .Item("InvAddr") = _oRow.Item("InvAddr")
            .Item("InvCode") = _oRow.Item("InvCode")
            .Item("InvBuyer") = _oRow.Item("InvBuyer")
            .Item("InvMode") = _oRow.Item("InvMode")
            .Item("InvRemark") = _oRow.Item("InvRemark")
            .Item("DevTruckID") = _oRow.Item("DevTruckID")
            .Item("DevShipper") = _oRow.Item("DevShipper")
            .Item("DevReceiver") = _oRow.Item("DevReceiver")
            .Item("DevDriver") = _oRow.Item("DevDriver")
            .Item("DevAddr") = _oRow.Item("DevAddr")
            .Item("DevTel") = _oRow.Item("DevTel")
            .Item("DevMobile") = _oRow.Item("DevMobile")

            .Item("IsWrap") = _oRow.Item("IsWrap")
            .Item("IsOT") = IIf(Trans.TransID.Equals("OT"), 1, 0)
            .Item("iHadOV") = 0
            .Item("IsNoneVat") = 0
            .Item("IsNoneCost") = 0
            .Item("iData") = _oRow.Item("iData")
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("iSource") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(_nRow)
        ListBind.MoveLast()
        BindRead()
        Return _nRow
    End Function

    ''' <summary>
    ''' Deletes the current document on the server by its MRowID and returns the ExecNonQuery
    ''' result. The row itself is left in ListData.
    ''' </summary>
    Function ListDel() As Boolean
        With ListPosition()
            JS_SVR.SqlCmdType = CommandType.StoredProcedure
            JS_SVR.SqlText = "MM_spProduct_Del"
            JS_SVR.SqlParaClear()
            JS_SVR.SqlParaAdd("@MRowID", .Item("MRowID"))
            Return JS_SVR.ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends the current header's fields plus iSave, SessionID and the numbering settings. Values
    ''' typed into controls reach the row only after BindWrite, so callers that need on-screen edits
    ''' saved run it first. With no result row the method returns False.
    ''' </summary>
    Function ListSave() As Boolean
        Dim _dt As New DataTable
        With ListPosition()
            JS_SVR.SqlCmdType = CommandType.StoredProcedure
            JS_SVR.SqlText = "MM_spProduct_Save"
            JS_SVR.SqlParaClear()
            JS_SVR.SqlParaAdd("@MRowID", .Item("MRowID"))
            JS_SVR.SqlParaAdd("@DocumentID", .Item("DocumentID"))
            JS_SVR.SqlParaAdd("@DocumentDate", .Item("DocumentDate"))
            JS_SVR.SqlParaAdd("@Memo1", .Item("Memo1"))
            JS_SVR.SqlParaAdd("@Memo2", .Item("Memo2"))
            JS_SVR.SqlParaAdd("@ObjectID", .Item("ObjectID"))
            JS_SVR.SqlParaAdd("@BranchID", .Item("BranchID"))
            JS_SVR.SqlParaAdd("@TransID", .Item("TransID"))
            JS_SVR.SqlParaAdd("@iData", .Item("iData"))
            JS_SVR.SqlParaAdd("@iApp", .Item("iApp"))

            JS_SVR.SqlParaAdd("@DebtDate", .Item("DocumentDate"))
            JS_SVR.SqlParaAdd("@DebtAcctID", .Item("DebtAcctID"))
            JS_SVR.SqlParaAdd("@PaymentID", .Item("PaymentID"))
            JS_SVR.SqlParaAdd("@VatAcctID", .Item("VatAcctID"))
            JS_SVR.SqlParaAdd("@ExpAcctID", .Item("ExpAcctID"))
            JS_SVR.SqlParaAdd("@ProjID", .Item("ProjID"))
            JS_SVR.SqlParaAdd("@JobID", .Item("JobID"))
            JS_SVR.SqlParaAdd("@CostID", .Item("CostID"))
            JS_SVR.SqlParaAdd("@IEModeID", .Item("IEModeID"))
            JS_SVR.SqlParaAdd("@StageID", .Item("StageID"))
            JS_SVR.SqlParaAdd("@MachineID", .Item("MachineID"))
            JS_SVR.SqlParaAdd("@ShiftID", .Item("ShiftID"))
            JS_SVR.SqlParaAdd("@RunHour", .Item("RunHour"))
            JS_SVR.SqlParaAdd("@StopHour", .Item("StopHour"))

            JS_SVR.SqlParaAdd("@IsWrap", .Item("IsWrap"))
            JS_SVR.SqlParaAdd("@IsOT", .Item("IsOT"))
            JS_SVR.SqlParaAdd("@IsNoneVat", .Item("IsNoneVat"))
            JS_SVR.SqlParaAdd("@IsNoneCost", .Item("IsNoneCost"))
            JS_SVR.SqlParaAdd("@iSource", .Item("iSource"))
            ' The current login is sent rather than the row's CreatorID column, so the user who
            ' saves is the one recorded.
            JS_SVR.SqlParaAdd("@CreatorID", JS_LoginID)
            JS_SVR.SqlParaAdd("@iSave", iSave)
            JS_SVR.SqlParaAdd("@SessionID", SessionID)
            JS_SVR.SqlParaAdd("@FixedID", Code.FixedID) : JS_SVR.SqlParaAdd("@LenNo", Code.LenNo) : JS_SVR.SqlParaAdd("@IsFront", Code.IsFront) : JS_SVR.SqlParaAdd("@IsAutoID", Trans.IsAuto)

            _dt = JS_SVR.ReturnDataTable
            If _dt.Rows.Count > 0 Then
                ' Writing the returned key into the row lets a new row, whose MRowID was empty, be
                ' addressed by later calls such as ItemFLoad(False) and ListDel.
                .Item("MRowID") = _dt.Rows(0)("MRowID")
                BindRead()
                Return _dt.Rows(0)("IsReturn")  'IsReturn: 0: Luu thanh cong. 1: Luu khong thanh cong.
            Else
                Return False    'Truong hop Luu khong thanh cong.
            End If
        End With
    End Function


    'iSave: 1: Save, 2: SaveAs
    Function ListExists() As Boolean
        ' For any iSave other than 2 the method returns False without querying, so no duplicate
        ' check is made.
        If iSave <> 2 Then Return False 'Truong hop Luu binh thuong, bo qua viec kiem tra trung du lieu
        Dim _oRow = ListPosition()
        Dim _dt = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' DocumentID is bound as a parameter rather than concatenated. Any row found in
            ' GA_tblEntry makes the method return True.
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", _oRow.Item("DocumentID"))
            _dt = .ReturnDataTable
        End With
        If _dt.Rows.Count > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Every header read and write goes through here. With no rows it returns a fresh detached row,
    ''' so callers do not fail, but values written to that row are never added to ListData.
    ''' </summary>
    Function ListPosition() As DataRow
        'Truong hop chua co du lieu danng ky
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim _getRow = CType(ListBind.Current, DataRowView).Row
        'Neu dong danh sach la da xoa hoac bi tach roi (bang sua sai, loi) -> Chap nhan entry de -> Truy van lai de lay dong (quay de quy) -> Cho den khi lay duoc du lieu
        If _getRow.RowState = DataRowState.Deleted OrElse _getRow.RowState = DataRowState.Detached Then
            ListData.AcceptChanges() 'Bat buoc de lay dung vi tri trong truong hop dong bi xoa -> else khong dung
            Return ListPosition()
        End If
        Return _getRow
    End Function
    ''' <summary>
    ''' EndEdit commits any pending edit first. Each header binding then re-reads its value from the
    ''' row into its control, which is needed after code changes row values directly. Detail grids
    ''' bound through the Item sources are not refreshed by this.
    ''' </summary>
    Sub BindRead()
        ListBind.EndEdit()
        For Each _Bind As Binding In ListBind.CurrencyManager.Bindings
            _Bind.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The reverse of BindRead: each header control's value is written into the current row, so the
    ''' row reflects the screen before ListSave reads it.
    ''' </summary>
    Sub BindWrite()
        ListBind.EndEdit()
        For Each _Bind As Binding In ListBind.CurrencyManager.Bindings
            _Bind.WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        ' Returns 0 when ListBind is Nothing; otherwise it counts the items visible through the
        ' binding source, not the raw ListData rows.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    ''' <summary>
    ''' In phieu nhap kho
    ''' </summary>
    Sub ListPrint()
        'Du lieu dang ky
        Dim _oRow = ListPosition()
        ' Chooses the print form by TransID, "MF", "OF" or "OT", and passes each the same four
        ' values before showing it modally. Any other TransID prints nothing.
        If Trans.TransID.Equals("MF") Then
            With New MM_prtVoucherMF()
                .ParaFR.MenuID = Trans.TransID
                .ParaFR.MRowID = _oRow.Item("MRowID")
                .ParaFR.EntryID = _oRow.Item("DocumentID")
                .ParaFR.SessionID = SessionID
                .ShowDialog()
            End With
        ElseIf Trans.TransID.Equals("OF") Then
            With New OM_prtVoucherOF()
                .ParaFR.MenuID = Trans.TransID
                .ParaFR.MRowID = _oRow.Item("MRowID")
                .ParaFR.EntryID = _oRow.Item("DocumentID")
                .ParaFR.SessionID = SessionID
                .ShowDialog()
            End With
        ElseIf Trans.TransID.Equals("OT") Then
            With New OM_prtVoucherOT()
                .ParaFR.MenuID = Trans.TransID
                .ParaFR.MRowID = _oRow.Item("MRowID")
                .ParaFR.EntryID = _oRow.Item("DocumentID")
                .ParaFR.SessionID = SessionID
                .ShowDialog()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Fills the current header from the order returned by MM_clsOrder.ListGet, and does nothing
    ''' when no order is found. iSource is set to 1 so the header records that it came from an
    ''' order.
    ''' </summary>
    Sub InfoMO_Get(_MOID As String)
        Dim _clsMO = New MM_clsOrder()
        Dim _nRow = _clsMO.ListGet(_MOID)
        If _nRow Is Nothing Then Exit Sub
        With ListPosition()
            .Item("ObjectID") = _nRow("ObjectID")
            .Item("StageID") = _nRow("StageID")
            .Item("IsWrap") = _nRow("IsWrap")
            .Item("DevShipper") = _nRow("DevShipper")
            .Item("DevReceiver") = _nRow("DevReceiver")
            .Item("DevDriver") = _nRow("DevDriver")
            .Item("DevAddr") = _nRow("DevAddr")
            .Item("DevTel") = _nRow("DevTel")
            .Item("DevMobile") = _nRow("DevMobile")

            .Item("iSource") = 1
            ' Memo fields are filled only when the user has left them as an empty string. A DBNull
            ' value does not equal "", so it is left unchanged.
            If .Item("Memo1").Equals("") Then .Item("Memo1") = _nRow("Memo1")
            If .Item("Memo2").Equals("") Then .Item("Memo2") = _nRow("Memo2")
        End With
        BindRead()
    End Sub
    ''' <summary>
    ''' Works like InfoMO_Get but sets iSource to 2, and it returns without touching the header when
    ''' IM_spRequire_Get returns no rows.
    ''' </summary>
    Sub InfoIR_Get(_IRID As String, _MOID As String)
        'Du lieu thong tin y/c cap phat
        Dim _dt = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRequire_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@ISRID", _IRID)
            .SqlParaAdd("@OrderID", _MOID)
            _dt = .ReturnDataTable
        End With
        If _dt.Rows.Count <= 0 Then Exit Sub
        Dim _iRow = _dt.Rows(0)

        With ListPosition()
            .Item("ObjectID") = _iRow("ObjectID")
            ' StageID is overwritten only when the source value is non-empty, whereas InfoMO_Get
            ' copies it unconditionally.
            If Not _iRow("StageID").Equals("") Then .Item("StageID") = _iRow("StageID")
            .Item("IsWrap") = _iRow("IsWrap")
            .Item("DevShipper") = _iRow("DevShipper")
            .Item("DevReceiver") = _iRow("DevReceiver")
            .Item("DevDriver") = _iRow("DevDriver")
            .Item("DevAddr") = _iRow("DevAddr")
            .Item("DevTel") = _iRow("DevTel")
            .Item("DevMobile") = _iRow("DevMobile")

            .Item("iSource") = 2
            If .Item("Memo1").Equals("") Then .Item("Memo1") = _iRow("Memo1")
            If .Item("Memo2").Equals("") Then .Item("Memo2") = _iRow("Memo2")
        End With
        BindRead()
    End Sub

    '-----ITEM F,S,V: Thanh pham, san pham,phe pham (Du lieu mau-khong phai cua AMIS) (Du lieu goc)-------------------------------------------------
    Sub ItemFLoad(IsTemp As Boolean)
        ' With IsTemp True the SessionID is sent as @MRowID; otherwise the saved header key is
        ' sent. ItemFData is replaced, re-split into its three views, and marked unchanged.
        ' JS_FixNull is not applied here, unlike the calc methods.
        With ListPosition()
            JS_SVR.SqlCmdType = CommandType.StoredProcedure
            JS_SVR.SqlText = "MM_spProductF_Load"
            JS_SVR.SqlParaClear()
            If IsTemp = True Then
                JS_SVR.SqlParaAdd("@MRowID", SessionID)
            Else
                JS_SVR.SqlParaAdd("@MRowID", .Item("MRowID"))
            End If
            JS_SVR.SqlParaAdd("@IsTemp", IsTemp)
            ItemFData = JS_SVR.ReturnDataTable
            ItemFSplit()
            IsChangeF = False
        End With
    End Sub
    Sub ItemSCalc()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductS_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OffAcctID", AP_Shared.DefaultMM.ExpAcctID)
            ItemFData = .ReturnDataTable
            JS_FixNull(ItemFData)
            ItemFSplit()
        End With
    End Sub
    ''' <summary>
    ''' Same flow as ItemSCalc, but calls MM_spProductV_Calc and sends no account parameter.
    ''' </summary>
    Sub ItemVCalc()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductV_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ItemFData = .ReturnDataTable
            JS_FixNull(ItemFData)
            ItemFSplit()
        End With
    End Sub
    ''' <summary>
    ''' Tach Du lieu goc thanh du lieu (F)inish good, (S)emi, (V)ice
    ''' </summary>
    Sub ItemFSplit()
        'Dua phu thuoc vao ItemFData nen phai dong bo du lieu giua chung
        ItemFData.AcceptChanges()
        'Phan theo LOAI
        Dim _query = From row In ItemFData Where Not row.Field(Of Boolean)("IsScrap") AndAlso row.Field(Of Byte)("iItem") > 0
        ' Each row goes to one view: iItem above 0 with IsScrap False goes to F, iItem above 0
        ' with IsScrap True goes to S, and iItem 0 goes to V. For example, iItem 2 with IsScrap
        ' True lands in S. Field(Of Boolean) and Field(Of Byte) throw on DBNull or a differently
        ' typed column, so every row needs a Boolean IsScrap and a Byte iItem. The AcceptChanges
        ' above removes rows marked Deleted before filtering.
        Dim _select = From row In _query Select row
        ' New views are built on each call, which is why methods that replace or merge ItemFData
        ' call ItemFSplit afterwards.
        ItemFView = _select.AsDataView
        ItemFBind.DataSource = ItemFView

        _query = From row In ItemFData Where row.Field(Of Boolean)("IsScrap") AndAlso row.Field(Of Byte)("iItem") > 0
        _select = From row In _query Select row
        ItemSView = _select.AsDataView
        ItemSBind.DataSource = ItemSView

        _query = From row In ItemFData Where row.Field(Of Byte)("iItem") = 0
        _select = From row In _query Select row
        ItemVView = _select.AsDataView
        ItemVBind.DataSource = ItemVView
    End Sub
    ''' <summary>
    ''' After AcceptChanges every row is Unchanged, so each one is switched to Added and numbered in
    ''' table order before TableSave sends the table under SessionID. For example, three rows get
    ''' iRow 1, 2 and 3. The last argument of each row-level parameter below matches an ItemFData
    ''' column name.
    ''' </summary>
    Function ItemFSave() As Boolean
        ItemFData.AcceptChanges()
        For iRow = 0 To ItemFData.Rows.Count - 1
            If ItemFData.Rows(iRow).RowState = DataRowState.Deleted Then Continue For
            ' SetAdded is only allowed on an Unchanged row, hence the state test before calling
            ' it.
            If ItemFData.Rows(iRow).RowState = DataRowState.Unchanged Then ItemFData.Rows(iRow).SetAdded()
            ItemFData.Rows(iRow).Item("iRow") = iRow + 1
            ItemFData.Rows(iRow).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductF_Save"
            .SqlParaClear()
            'Thong tin chung
            .SqlParaAdd("@SessionID", SessionID)
            '----------------------------------------------
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 15, "MPMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 15, "MOMRowID")
            .SqlParaAdd("@IRSRowID", SqlDbType.VarChar, 15, "IRSRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")

            .SqlParaAdd("@FItemID", SqlDbType.VarChar, 25, "FItemID")
            .SqlParaAdd("@FColorID", SqlDbType.VarChar, 25, "FColorID")
            .SqlParaAdd("@FSizeID", SqlDbType.VarChar, 25, "FSizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 25, "LotID")

            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")

            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@CostOM", SqlDbType.Decimal, 18, "CostOM")
            .SqlParaAdd("@AmtBefVat", SqlDbType.Decimal, 18, "AmtBefVat")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 20, "VatID")
            .SqlParaAdd("@AmtOfVat", SqlDbType.Decimal, 18, "AmtOfVat")
            .SqlParaAdd("@IsScrap", SqlDbType.Bit, 2, "IsScrap")

            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 15, "ViewF3ID")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")

            Return .TableSave(ItemFData)
        End With
    End Function
    ''' <summary>
    ''' Merges rows from MM_spProductF_GMO into ItemFData instead of replacing the table.
    ''' MissingSchemaAction.Ignore drops result columns ItemFData lacks. If the table has a primary
    ''' key, rows with a matching key are updated and local edits are kept because preserveChanges
    ''' is True. Without a key, every row is appended.
    ''' </summary>
    Sub ItemMOF_Get()
        Dim _oRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductF_GMO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", _oRow.Item("TransID"))
            .SqlParaAdd("@MRowID", _oRow.Item("MRowID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim _dt As DataTable = .ReturnDataTable
            ItemFData.Merge(_dt, True, MissingSchemaAction.Ignore)

            JS_FixNull(ItemFData)
            ItemFSplit()
            IsChangeF = True
        End With
    End Sub
    ''' <summary>
    ''' Lay du lieu tu Phieu y/c cap phat
    ''' </summary>
    ''' <returns></returns>
    Function ItemIR_Get() As String
        Dim _MoID As String = ""
        Dim _oRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductF_GIR"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@MRowID", _oRow.Item("MRowID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim _dt As DataTable = .ReturnDataTable
            ItemFData.Merge(_dt, True, MissingSchemaAction.Ignore)
            JS_FixNull(ItemFData)
            ItemFSplit()
            IsChangeF = True
            If ItemFData.Rows.Count > 0 Then _MoID = ItemFData.Rows(ItemFData.Rows.Count - 1).Item("MOID")
        End With

        Return _MoID
    End Function
    ''' <summary>
    ''' Lay Du lieu tu Phieu yeu cau san xuat
    ''' </summary>
    ''' <returns></returns>
    Function ItemIS_Get() As String
        Dim _MoID As String = ""
        Dim _oRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductF_GIS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@MRowID", _oRow.Item("MRowID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim _dt As DataTable = .ReturnDataTable
            ItemFData.Merge(_dt, True, MissingSchemaAction.Ignore)
            JS_FixNull(ItemFData)
            ItemFSplit()
            IsChangeF = True
            If ItemFData.Rows.Count > 0 Then _MoID = ItemFData.Rows(ItemFData.Rows.Count - 1).Item("MOID")
        End With

        Return _MoID
    End Function
    ''' <summary>
    ''' Lay du lieu tu phien quet ma (SessionID cua hop quet)
    ''' </summary>
    Function ItemSS_Get() As String
        Dim _MoID As String = ""
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductF_GSS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            Dim _dt As DataTable = .ReturnDataTable
            ItemFData.Merge(_dt, True, MissingSchemaAction.Ignore)
            JS_FixNull(ItemFData)
            ItemFSplit()
            IsChangeF = True
            If ItemFData.Rows.Count > 0 Then _MoID = ItemFData.Rows(ItemFData.Rows.Count - 1).Item("MOID")
        End With
        Return _MoID
    End Function
    ''' <summary>
    ''' Replaces ItemFData and binds ItemFBind straight to the whole table rather than calling
    ''' ItemFSplit. ItemSBind and ItemVBind therefore keep showing views of the previous table until
    ''' ItemFSplit runs.
    ''' </summary>
    Sub ItemOP_Get()
        With ListPosition()
            JS_SVR.SqlCmdType = CommandType.StoredProcedure
            JS_SVR.SqlText = "OM_spOutsidePrice_Set2"
            JS_SVR.SqlParaClear()
            JS_SVR.SqlParaAdd("@SessionID", SessionID)
            JS_SVR.SqlParaAdd("@Date", .Item("DocumentDate"))
            JS_SVR.SqlParaAdd("@BranchID", .Item("BranchID"))
            JS_SVR.SqlParaAdd("@ObjectID", .Item("ObjectID"))
            ItemFData = JS_SVR.ReturnDataTable
            ItemFBind.DataSource = ItemFData
            JS_FixNull(ItemFData)
        End With
    End Sub

    ''' <summary>
    ''' Kiem tra vuot qua so luong san xuat theo Don hang: vuot qua dinh muc
    ''' </summary>
    ''' <returns></returns>
    Function IsOverFB() As Boolean
        Dim _oRow = ListPosition()
        Dim _dt = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductF_Over"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", _oRow.Item("MRowID"))
            _dt = .ReturnDataTable()
        End With

        If _dt.Rows.Count <= 0 Then Return False
        With New AP_frmShowData
            .GridID = "OverFB"
            .Msg = "Một số sản phẩm nhập kho quá số lượng yêu cầu (LSX/LGC). Anh/Chị vui lòng kiểm tra lại."
            .Data = _dt
            .ShowDialog()
        End With
        Return True
    End Function
    ''' <summary>
    ''' Fetches errors for the key TransID plus "F", so "MF" becomes "MFF". Each error is attached
    ''' to the ItemFData row with the same RowID, and errors without a matching row are skipped.
    ''' Errors are not cleared first, so HasErrors also counts marks set by an earlier call.
    ''' </summary>
    Function ItemErrorsF() As Boolean
        With ListPosition()
            Dim _dt As DataTable = AP_DataErr(SessionID, Trans.TransID & "F", .Item("BranchID"), .Item("DocumentDate"))
            If _dt.Rows.Count <= 0 Then Return False
            Dim _find = -1
            For Each _nRow As DataRow In _dt.Rows
                _find = JS_FindInTable(ItemFData, "RowID", _nRow.Item("RowID"))
                If _find < 0 Then Continue For
                ItemFData.Rows(_find).SetColumnError(_nRow("ColID"), _nRow("ErrorText"))
                If ItemFData.Rows(_find).HasErrors Then ItemFData.Rows(_find).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If ItemFData.HasErrors Then Return True Else Return False
        End With
    End Function

    '-----ITEM M (Du lieu goc)-------------------------------------------------
    ''' <summary>
    ''' Load du lieu chi tiet M1,M2 (Vat tu vao va da vo)-Du lieu goc
    ''' </summary>
    ''' <param name="IsTemp">Trang thai lay du lieu chua luu (False) hay da luu (True)</param>
    ''' <remarks>Voi IsTemp=True thi khong can truyen ListPosition, False thi phu thuoc vao dong di chuyen -> TemplRow</remarks>
    Sub ItemMLoad(IsTemp As Boolean)
        With ListPosition()
            JS_SVR.SqlCmdType = CommandType.StoredProcedure
            JS_SVR.SqlText = "MM_spProductM_Load"
            JS_SVR.SqlParaClear()
            If IsTemp = True Then
                JS_SVR.SqlParaAdd("@MRowID", SessionID)
            Else
                JS_SVR.SqlParaAdd("@MRowID", .Item("MRowID"))
            End If
            JS_SVR.SqlParaAdd("@IsTemp", IsTemp)
            ItemMData = JS_SVR.ReturnDataTable
            ItemMBind.DataSource = ItemMData
            IsChangeM = False
        End With
    End Sub
    ''' <summary>
    ''' Replaces ItemMData with the server's calculation for the given store and the default expense
    ''' account, then runs JS_FixNull and clears IsChangeM.
    ''' </summary>
    Sub ItemMCalc(_StoreID As String)
        With ListPosition()
            JS_SVR.SqlCmdType = CommandType.StoredProcedure
            JS_SVR.SqlText = "MM_spProductM_Calc"
            JS_SVR.SqlParaClear()
            JS_SVR.SqlParaAdd("@SessionID", SessionID)
            JS_SVR.SqlParaAdd("@TransID", .Item("TransID"))
            JS_SVR.SqlParaAdd("@MRowID", .Item("MRowID"))
            JS_SVR.SqlParaAdd("@StoreID", _StoreID)
            JS_SVR.SqlParaAdd("@OffAcctID", AP_Shared.DefaultMM.ExpAcctID)
            ItemMData = JS_SVR.ReturnDataTable
            ItemMBind.DataSource = ItemMData
            JS_FixNull(ItemMData)
            IsChangeM = False
        End With
    End Sub
    ''' <summary>
    ''' Replaces ItemMData with the result of MM_spProductM_Clear for the given store and account
    ''' and clears IsChangeM. JS_FixNull is not applied here.
    ''' </summary>
    Sub ItemMClear(_StoreID As String, _OffAcctID As String)
        With ListPosition()
            JS_SVR.SqlCmdType = CommandType.StoredProcedure
            JS_SVR.SqlText = "MM_spProductM_Clear"
            JS_SVR.SqlParaClear()
            JS_SVR.SqlParaAdd("@SessionID", SessionID)
            JS_SVR.SqlParaAdd("@MRowID", .Item("MRowID"))
            JS_SVR.SqlParaAdd("@StoreID", _StoreID)
            JS_SVR.SqlParaAdd("@OffAcctID", _OffAcctID)
            ItemMData = JS_SVR.ReturnDataTable
            ItemMBind.DataSource = ItemMData
            IsChangeM = False
        End With
    End Sub
    ''' <summary>
    ''' Same all-rows-as-inserts scheme as ItemFSave, with iRow renumbered from 1. The M table sends
    ''' IsWrap where the F table sends IsScrap, and it has no IRSRowID parameter.
    ''' </summary>
    Function ItemMSave() As Boolean
        ItemMData.AcceptChanges()
        For iRow = 0 To ItemMData.Rows.Count - 1
            If ItemMData.Rows(iRow).RowState = DataRowState.Deleted Then Continue For
            If ItemMData.Rows(iRow).RowState = DataRowState.Unchanged Then ItemMData.Rows(iRow).SetAdded()
            ItemMData.Rows(iRow).Item("iRow") = iRow + 1
            ItemMData.Rows(iRow).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductM_Save"
            .SqlParaClear()
            'Thong tin chung
            .SqlParaAdd("@SessionID", SessionID)
            '----------------------------------------------
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 15, "MPMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 15, "MOMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")

            .SqlParaAdd("@MItemID", SqlDbType.VarChar, 25, "MItemID")
            .SqlParaAdd("@MColorID", SqlDbType.VarChar, 25, "MColorID")
            .SqlParaAdd("@MSizeID", SqlDbType.VarChar, 25, "MSizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 25, "LotID")

            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@IsWrap", SqlDbType.Bit, 2, "IsWrap")

            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 15, "ViewF3ID")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")

            Return .TableSave(ItemMData)
        End With
    End Function
    ''' <summary>
    ''' Checks the remaining balance of M rows for the current header. Rows returned are shown
    ''' modally and make the method return True.
    ''' </summary>
    Function IsOverMB() As Boolean
        Dim _oRow = ListPosition()
        Dim _dt = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductM_OverB"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", _oRow.Item("MRowID"))
            _dt = .ReturnDataTable()
        End With

        If _dt.Rows.Count <= 0 Then Return False
        With New AP_frmShowData
            .GridID = "OverMB"
            .Msg = "Một số nguyên liệu không còn đủ số dư để giảm trừ. Anh/Chị vui lòng kiểm tra lại."
            .Data = _dt
            .ShowDialog()
        End With
        Return True
    End Function
    ''' <summary>
    ''' Checks M quantities for the session and TransID without a header key. Any rows returned are
    ''' shown modally and make the method return True.
    ''' </summary>
    Function IsOverMR() As Boolean
        Dim _dt = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spProductM_OverR"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            _dt = .ReturnDataTable()
        End With
        If _dt.Rows.Count <= 0 Then Return False
        With New AP_frmShowData
            .GridID = "OverMR"
            .Msg = "Một số nguyên liệu sử dụng Quá ít hoặc Quá nhiều. Anh/Chị vui lòng kiểm tra lại."
            .Data = _dt
            .ShowDialog()
        End With
        Return True
    End Function
    ''' <summary>
    ''' Mirrors ItemErrorsF on ItemMData, using the key TransID plus "M". Errors without a matching
    ''' RowID are skipped, and marks from earlier calls also count toward HasErrors.
    ''' </summary>
    Function ItemErrorsM() As Boolean
        With ListPosition()
            Dim _dt As DataTable = AP_DataErr(SessionID, Trans.TransID & "M", .Item("BranchID"), .Item("DocumentDate"))
            If _dt.Rows.Count <= 0 Then Return False
            Dim _find = -1
            For Each _nRow As DataRow In _dt.Rows
                _find = JS_FindInTable(ItemMData, "RowID", _nRow.Item("RowID"))
                If _find < 0 Then Continue For
                ItemMData.Rows(_find).SetColumnError(_nRow("ColID"), _nRow("ErrorText"))
                If ItemMData.Rows(_find).HasErrors Then ItemMData.Rows(_find).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If ItemMData.HasErrors Then Return True Else Return False
        End With
    End Function

End Class
