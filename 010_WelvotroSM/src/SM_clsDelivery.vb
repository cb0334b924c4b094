' Drives one sales delivery voucher screen: a list of voucher headers (ListData through ListBind),
' the item lines of the current voucher (ItemData through ItemBind) and its commission lines
' (ComData). Every server call goes through the shared JS_SVR command object, which is cleared and
' refilled for each stored procedure or SQL text. Most methods work on the header row returned by
' ListPosition, so the binding's current position decides which voucher is read, saved, checked or
' printed. SessionID keys the server-side staging: ItemSave and ComSave stage rows under it, and
' ListSave, the limit and error checks and the loaders send the same value. ListRead and ListWrite
' move values between the current row and the controls bound to ListBind.
Option Compare Text
Imports System.Windows.Forms
Imports Welvotro.AP
Imports Welvotro.Libs

''' <summary>
''' Keeps no state of its own beyond these properties, so callers must set SessionID, iSave and
''' Trans before any call that sends them.
''' </summary>
Public Class SM_clsDelivery

    ''' <summary>
    ''' Key for staged item, commission and error rows on the server; ListDel replaces it with a
    ''' fresh id, and every other method only reads it.
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Save mode passed to SM_spDelivery_Save and AP_DataErr; ListExists only runs its duplicate
    ''' check when this is 2.
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' Supplies FixedID, LenNo and IsFront to ListSave, which sends them with Trans.IsAuto for
    ''' document numbering.
    ''' </summary>
    Public Property Code As New AD_clsTransCode
    ''' <summary>
    ''' Its TransID picks the print form and is sent to most procedures; IsApp, IsAuto and iData
    ''' seed new headers and saves.
    ''' </summary>
    Public Property Trans As JS_clsTrans

    ''' <summary>
    ''' ListLoad and SPM_Load-style loaders replace these tables outright, so each one rebinds its
    ''' BindingSource to the new object.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable
    Public Property ItemBind As New BindingSource
    Public Property ComData As New DataTable

    ''' <summary>
    ''' With isTemp False the whole header table is replaced and rebound; with isTemp True only the
    ''' first returned row is merged into the current row, matched on MRowID, leaving other headers
    ''' untouched.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDelivery_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dt As DataTable = .ReturnDataTable
                ' An empty or missing result leaves the current row exactly as it was.
                If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Return
                JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reloads the full header list for the given WHERE text; the binding position starts again on
    ''' the new table.
    ''' </summary>
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    ''' <summary>
    ''' Re-reads just the current header from the server and shows it, without reloading the list.
    ''' </summary>
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' The id is put into the WHERE text as a literal with quotes doubled, so an MRowID of O'1
        ' becomes 'O''1'.
        ListQuery(" WHERE (G.MRowID='" & dr.Item("MRowID").ToString().Replace("'", "''") & "')", True)
        ListRead()
    End Sub

    ''' <summary>
    ''' Builds a new header filled from the shared setup defaults, adds it, makes it current and
    ''' shows it; returns the added row.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dr)
        With dr
            ' When entry time is on, DocumentDate and EntryTime come from the server clock,
            ' otherwise from the local current date.
            If AP_Shared.SetupIM.IsEntryTime Then
                !DocumentDate = AP.Func.AP_SvrDate()
                !EntryTime = AP.Func.AP_SvrDate()
            Else
                !DocumentDate = JS_CurrentDate
                !EntryTime = JS_CurrentDate
            End If
            !DebtDate = JS_CurrentDate

            !StaffID = AP_Shared.DefaultSM.StaffID
            !DebtAcctID = AP_Shared.DefaultSM.DebtAcctID1
            !VatAcctID = AP_Shared.DefaultSM.VatAcctID
            !CostAcctID = AP_Shared.DefaultSM.CostAcctID
            !ProjID = AP_Shared.DefaultSM.ProjID
            !JobID = AP_Shared.DefaultSM.JobID
            !CostID = AP_Shared.DefaultSM.CostID

            !BranchID = JS_Common.JS_BranchID
            !TransID = Trans.TransID

            !OrglRate = 1
            !OrglID = "VND"

            !InvForm = AP_Shared.SetupAD.InvForm
            !InvSeri = AP_Shared.SetupAD.InvSeri
            !InvDate = JS_Common.JS_CurrentDate
            !InvMode = "CK/TM"
            !InvRemark = AP_Shared.DefaultSM.InvRemark
            !CusDate = JS_Common.JS_CurrentDate

            !iData = Trans.iData
            !IsST = IIf(Trans.TransID.Equals("ST"), 1, 0)
            !IsNoneVat = AP_Shared.DefaultSM.IsNoneVat
            !iApp = IIf(Trans.IsApp, 1, 3)
            !CreatorID = JS_Common.JS_LoginID

        End With
        ' The row must be in ListData before MoveLast so that the binding can move onto it and
        ' ListRead shows it.
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr

    End Function

    ''' <summary>
    ''' Duplicates the current header into a new row, then resets the fields that identify or lock a
    ''' saved voucher so the copy saves as new.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim dr As DataRow = ListPosition()
        Dim dr2 As DataRow = ListData.NewRow
        JS_Data.JS_CopyRow(dr, dr2)
        JS_Data.JS_FixNull(dr2)
        ' MRowID, DocumentID, InvNo and SysID are blanked so the server assigns fresh ones; Memo2
        ' records the source DocumentID, for example "Copied from X1".
        With dr2
            !MRowID = ""
            !DocumentID = ""
            !DocumentDate = JS_CurrentDate
            !EntryTime = IIf(AP_Shared.SetupIM.IsEntryTime, AP.Func.AP_SvrDate(), JS_CurrentDate)
            !DebtDate = JS_CurrentDate
            !Memo2 = "Copied from " & dr("DocumentID")
            !BranchID = JS_Common.JS_BranchID
            !TransID = Trans.TransID
            !InvDate = JS_Common.JS_CurrentDate
            !InvNo = ""
            !DevWeigh = ""
            !iApp = IIf(Trans.IsApp, 1, 3)
            !Inherited = 0
            !iClosed = 0
            !SysID = ""
            !CreatorID = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(dr2)
        ListBind.MoveLast()
        ListRead()
        Return dr2

    End Function

    ''' <summary>
    ''' Xóa chứng từ
    ''' </summary>
    Public Function ListDel() As Boolean
        ' A new SessionID is made for every delete, so staged rows under the old id are no longer
        ' referenced by later calls.
        SessionID = JS_Funs.JS_NewID
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDelivery_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
            ' Returns whatever ExecNonTrans reports; the row stays in ListData, so the caller must
            ' remove or reload it.
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Lưu chứng từ
    ''' </summary>
    Public Function ListSave() As Boolean
        ' Sends every header field of the current row plus the numbering settings and SessionID;
        ' the server is expected to pick up staged items under that SessionID.
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDelivery_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            .SqlParaAdd("@DocumentID", dr.Item("DocumentID"))
            .SqlParaAdd("@DocumentDate", dr.Item("DocumentDate"))
            .SqlParaAdd("@EntryTime", dr.Item("EntryTime"))
            .SqlParaAdd("@Memo1", dr.Item("Memo1"))
            .SqlParaAdd("@Memo2", dr.Item("Memo2"))
            .SqlParaAdd("@ObjectID", dr.Item("ObjectID"))
            .SqlParaAdd("@BranchID", dr.Item("BranchID"))
            .SqlParaAdd("@TransID", dr.Item("TransID"))
            .SqlParaAdd("@OrglID", dr.Item("OrglID"))
            .SqlParaAdd("@OrglRate", dr.Item("OrglRate"))
            .SqlParaAdd("@iData", dr.Item("iData"))
            .SqlParaAdd("@iApp", dr.Item("iApp"))
            .SqlParaAdd("@DebtDate", dr.Item("DebtDate"))
            .SqlParaAdd("@DebtObjID", dr.Item("DebtObjID"))
            .SqlParaAdd("@DebtAcctID", dr.Item("DebtAcctID"))
            .SqlParaAdd("@PaymentID", dr.Item("PaymentID"))
            .SqlParaAdd("@StaffID", dr.Item("StaffID"))
            .SqlParaAdd("@DeliverID", dr.Item("DeliverID"))
            .SqlParaAdd("@VatAcctID", dr.Item("VatAcctID"))
            .SqlParaAdd("@CostAcctID", dr.Item("CostAcctID"))
            .SqlParaAdd("@ProjID", dr.Item("ProjID"))
            .SqlParaAdd("@JobID", dr.Item("JobID"))
            .SqlParaAdd("@CostID", dr.Item("CostID"))
            .SqlParaAdd("@IsST", dr.Item("IsST"))
            .SqlParaAdd("@IsNoneVat", dr.Item("IsNoneVat"))
            .SqlParaAdd("@IsVatCost", dr.Item("IsVatCost"))
            .SqlParaAdd("@DebtID", dr.Item("DebtID"))
            ' CreatorID is always the current login, not the value stored in the row.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)

            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
        End With

        ' With no result the row keeps its old MRowID and DocumentID and the save counts as
        ' failed.
        If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Return False

        ' Server-assigned ids are written back so later calls such as ItemLoad, ComLoad and
        ' ListEdit address the saved voucher.
        dr.Item("MRowID") = dt.Rows(0).Item("MRowID")
        dr.Item("DocumentID") = dt.Rows(0).Item("DocumentID")
        ListRead()
        ' Success is taken from the IsReturn column, so a returned row can still mean failure.
        Return CBool(dt.Rows(0).Item("IsReturn"))
    End Function

    ''' <summary>
    ''' Fills the current header from a sales order, delivery book or sales invoice id; only the
    ''' first returned row is used.
    ''' </summary>
    Public Sub ListInfo(_SOID As String, _RSID As String, _SIID As String)
        'Gọi từ lệnh xuất bán, sổ giao hàng
        Dim dt As DataTable
        Dim dr2 As DataRow
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDelivery_Info"
            .SqlParaClear()
            .SqlParaAdd("@SOID", _SOID)
            .SqlParaAdd("@RSID", _RSID)
            .SqlParaAdd("@SIID", _SIID)

            dt = .ReturnDataTable
        End With
        ' Nothing found leaves the header unchanged and skips ListRead.
        If dt Is Nothing Then Return
        If dt.Rows.Count <= 0 Then Return
        dr2 = dt.Rows(0)
        '---------------------------------------------------
        Dim dr As DataRow = ListPosition()

        With dr
            !ObjectID = dr2!ObjectID
            !DebtObjID = dr2!DebtObjID
            ' Staff, deliverer and payment stay as they are where the source holds none (NULL: an IS).
            If Not IsDBNull(dr2!StaffID) Then !StaffID = dr2!StaffID
            If Not IsDBNull(dr2!DeliverID) Then !DeliverID = dr2!DeliverID
            If Not IsDBNull(dr2!PaymentID) Then !PaymentID = dr2!PaymentID
            !OrglID = dr2!OrglID
            !OrglRate = dr2!OrglRate

            !DevTruckID = dr2!DevTruckID
            !DevAddrID = dr2!DevAddrID
            !DevRemark = dr2!DevRemark
            !DevShipper = dr2!DevShipper
            !DevReceiver = dr2!DevReceiver
            !DevDriver = dr2!DevDriver
            !DevAddr = dr2!DevAddr
            !DevTel = dr2!DevTel

            ' VAT flags are copied only when a sales invoice id was given; for the other two
            ' sources the header keeps its own flags.
            If Not _SIID.Equals("") Then
                !IsNoneVat = dr2!IsNoneVat
                !IsVatCost = dr2!IsVatCost
            End If
            ' Memos are filled only when empty, so text the user already typed is kept.
            If !Memo1.Equals("") Then !Memo1 = dr2!Memo1
            If !Memo2.Equals("") Then !Memo2 = dr2!Memo2

            ' Under Option Compare Text this match ignores case; only those two CZID values copy
            ' the receiver into InvBuyer.
            Select Case AP_Shared.SetupAD.CZID
                Case "HNP", "HNF"
                    !InvBuyer = dr2!DevReceiver
            End Select
        End With

        ' Pushes the filled values to the bound controls.
        ListRead()
    End Sub

    ''' <summary>
    ''' Reports whether the current DocumentID already exists in GA_tblEntry; any iSave other than 2
    ''' returns False without querying.
    ''' </summary>
    Public Function ListExists() As Boolean
        If Not iSave = 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' The id goes in as a parameter, so no quoting is needed here.
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", dr.Item("DocumentID"))
            dt = .ReturnDataTable
        End With

        If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Return False
        Return True

    End Function

    ''' <summary>
    ''' Runs the deny procedure with an empty ObjectID; nothing is read back and no result is
    ''' returned.
    ''' </summary>
    Public Sub Object_Deny()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDelivery_Deny"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", "")
            .ExecNonTrans()
        End With
    End Sub

    ''' <summary>
    ''' Returns True when the server reports mismatched dealing object, invoice object or currency,
    ''' after showing those rows in a modal grid; False means no mismatch.
    ''' </summary>
    Public Function ListErrors() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDelivery_Err"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@DealObjID", dr.Item("ObjectID"))
            .SqlParaAdd("@DebtObjID", dr.Item("DebtObjID"))
            .SqlParaAdd("@OrglID", dr.Item("OrglID"))
            dt = .ReturnDataTable
        End With

        ' An empty result means the header passed and no window opens.
        If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Return False
        Dim fShow As New AP_frmShowData
        With fShow
            .GridID = "SOIHR"
            .Msg = "Các mục: Đối tượng giao dịch; đối tượng hóa đơn; Nguyên tệ có thể không đúng." & vbCrLf & _
                "Anh/Chị vui lòng kiểm tra lại."
            .Data = dt
            .ShowDialog()
        End With
        Return True
    End Function


    ''' <summary>
    ''' Returns True when item quantities fall outside the sales order limits, after showing them;
    ''' headers with iData above 1 skip the check and return False.
    ''' </summary>
    Public Function ItemLimitSO() As Boolean
        Dim dr As DataRow = ListPosition()
        ' For example iData 2 returns False at once; only values up to 1 reach the server.
        If dr.Item("iData") > 1 Then Return False

        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_LimitSO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            dt = .ReturnDataTable
        End With

        ' No rows returned means all items are within limits.
        If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Return False
        Dim fShow As New AP_frmShowData
        With fShow
            .GridID = "SILMT"
            .Msg = "Một số mặt hàng nhập/xuất ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều (SO))." & vbCrLf & _
            "Anh/Chị vui lòng kiểm tra lại nhé."
            .Data = dt
            .ShowDialog()
        End With
        Return True

    End Function

    ''' <summary>
    ''' Same check as ItemLimitSO against the RS limits, sharing the SILMT grid layout.
    ''' </summary>
    Public Function ItemLimitRS() As Boolean
        Dim dr As DataRow = ListPosition()
        If dr.Item("iData") > 1 Then Return False

        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_LimitRS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            dt = .ReturnDataTable
        End With

        If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Return False
        Dim fShow As New AP_frmShowData
        With fShow
            .GridID = "SILMT"
            .Msg = "Một số mặt hàng nhập/xuất ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều (RS))." & vbCrLf & _
                   "Anh/Chị vui lòng kiểm tra lại nhé."
            .Data = dt
            .ShowDialog()
        End With
        Return True

    End Function

    ''' <summary>
    ''' Every header operation starts here to get the row under the binding's current position.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        ' With no current row, for example an empty list, a detached blank row is returned; it is
        ' not added to ListData, so values set on it stay out of the table.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_Data.JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' A current row that is deleted or detached is flushed by AcceptChanges, which removes
            ' deleted rows, and the lookup is repeated on whatever the binding then points to.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function
    '-------------------------------------------------------------

    '-------------------------------------------------------------
    Public Sub ListRead()
        ' EndEdit commits the pending row edit first, then each binding reloads its control from
        ' the row.
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' Pushes control values into the current row; call it before ListSave so edits typed on
        ' the form are in the row it reads.
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub

    '---------------------------------------------------------------------
    Public Function ListCount() As Integer
        ' Returns 0 if the binding was cleared, otherwise the number of rows it exposes.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    ''' <summary>
    ''' Opens the print form that matches Trans.TransID, filling the passed menu settings with the
    ''' current voucher's ids and SessionID.
    ''' </summary>
    Public Sub ListPrint(ByVal allow As JS_MenuAllow)
        Dim dr As DataRow = ListPosition()
        ' Compared under Option Compare Text; any id other than SI or ST prints nothing.
        Select Case Trans.TransID
            Case "SI"
                With New SM_prtVoucherSI
                    .MenuAllow = allow
                    .MenuAllow.ParaFR.MenuID = Trans.TransID
                    .MenuAllow.ParaFR.MRowID = CStr(dr.Item("MRowID"))
                    .MenuAllow.ParaFR.EntryID = CStr(dr("DocumentID"))
                    ' Only the SI form receives the no-VAT flag, through IsChecked.
                    .MenuAllow.ParaFR.IsChecked = CBool(dr("IsNoneVat"))
                    .MenuAllow.ParaFR.SessionID = SessionID
                    .ShowDialog()
                    ' Each form is modal, so it is disposed only after the user closes it.
                    .Dispose()
                End With

            Case "ST"
                With New SM_prtVoucherST
                    .MenuAllow = allow
                    .MenuAllow.ParaFR.MenuID = Trans.TransID
                    .MenuAllow.ParaFR.MRowID = CStr(dr.Item("MRowID"))
                    .MenuAllow.ParaFR.EntryID = CStr(dr("DocumentID"))
                    .MenuAllow.ParaFR.SessionID = SessionID
                    .ShowDialog()
                    .Dispose()
                End With
        End Select
    End Sub

    '----------------------------------------------------------------
    Public Sub ItemLoad(isTemp As Boolean)
        ' isTemp True loads staged lines under SessionID, otherwise the saved lines of the current
        ' header; IIf evaluates both branches, so ListPosition runs either way.
        Dim Field As String = CStr(IIf(isTemp, SessionID, ListPosition.Item("MRowID")))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", Field)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Stages all item lines under SessionID and returns the result of TableSave.
    ''' </summary>
    Public Function ItemSave() As Boolean
        Dim dr As DataRow
        For Each dr In ItemData.Rows
            ' Deleted rows are left alone; every other row is sent as an insert.
            If dr.RowState = DataRowState.Deleted Then
            Else
                ' Unchanged rows are marked Added so that the staging save sends the whole grid,
                ' not only edited lines.
                If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
                ' iRow follows the row's index in the collection, which still holds deleted rows:
                ' rows at indexes 0 and 2 with index 1 deleted get iRow 1 and 3.
                dr.Item("iRow") = ItemData.Rows.IndexOf(dr) + 1
                dr.EndEdit()
            End If
        Next

        '--------------------------------------------------
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' In this four-argument form the last argument names the ItemData column that feeds
            ' the parameter for each row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")

            .SqlParaAdd("@IRSRowID", SqlDbType.VarChar, 20, "IRSRowID")
            .SqlParaAdd("@SIMRowID", SqlDbType.VarChar, 20, "SIMRowID")

            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 25, "LotID")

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

            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")

            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@SaleAcctID", SqlDbType.VarChar, 20, "SaleAcctID")
            .SqlParaAdd("@DisAcctID", SqlDbType.VarChar, 20, "DisAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")

            .SqlParaAdd("@SignalID", SqlDbType.VarChar, 20, "SignalID")
            .SqlParaAdd("@IdentityID", SqlDbType.VarChar, 20, "IdentityID")
            .SqlParaAdd("@RdRowID", SqlDbType.VarChar, 20, "RdRowID")

            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@Label", SqlDbType.VarChar, 20, "Label")
            .SqlParaAdd("@IsScale", SqlDbType.Bit, 2, "IsScale")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 2, "IsFixed")
            .SqlParaAdd("@IsGift", SqlDbType.Bit, 2, "IsGift")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")

            Return .TableSave(ItemData)

        End With
    End Function


    '------------------------------------------------------------------
    Public Function ItemNew() As DataRow
        Dim dr As DataRow = ItemData.NewRow
        JS_Data.JS_FixNull(dr)
        With dr
            !iRow = ItemData.Rows.Count + 1
            ![Factor] = 1
            ![Factor1] = 1
            ![Factor3] = 1
        End With
        ItemData.Rows.Add(dr)
        ' AcceptChanges covers the whole table, turning every row Unchanged and dropping rows
        ' pending deletion; ItemSave later re-marks the rest as Added.
        ItemData.AcceptChanges()
        Return dr
    End Function

    ''' <summary>
    ''' Returns True when price ranges are not in use or every price is within range; False follows
    ''' the error grid, the opposite sense from ListErrors.
    ''' </summary>
    Public Function ItemSPR_Get() As Boolean
        If Not AP_Shared.SetupSM.IsUseSPM Then Return True

        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceRange_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@SellDate", dr.Item("DocumentDate"))
            .SqlParaAdd("@BranchID", dr.Item("BranchID"))
            .SqlParaAdd("@OrglID", dr.Item("OrglID"))

            Dim dt As DataTable = .ReturnDataTable
            ' An empty result means no price is out of range.
            If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Return True '...no Error
            '...show grid error
            Dim fShow As New AP_frmShowData
            With fShow
                .GridID = "SPRE"
                .Msg = "Một số mặt hàng có đơn giá bán vượt khung. Anh/Chị vui lòng kiểm tra lại."
                .Data = dt
                .ShowDialog()
            End With
            Return False
        End With
    End Function

    ''' <summary>
    ''' Merges lines fetched for SessionID into ItemData and returns the first row of ItemData
    ''' itself, not of the fetched table, or Nothing when ItemData is empty.
    ''' </summary>
    Public Function ItemSS_Get() As DataRow
        Dim dr2 As DataRow = Nothing
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_GSS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            Dim dtData As DataTable = .ReturnDataTable
            ' Pending changes are committed first so the merged rows enter a table with no pending
            ' edits or deletions.
            ItemData.AcceptChanges()
            ' Merge with preserveChanges True keeps current values of matched rows; columns
            ' missing from ItemData are ignored.
            ItemData.Merge(dtData, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
            If ItemData.Rows.Count > 0 Then dr2 = ItemData.Rows(0)
        End With

        Return dr2
    End Function

    ''' <summary>
    ''' Merges sales order lines staged under SessionID and returns the first fetched row, which
    ''' belongs to the fetched table, not to ItemData.
    ''' </summary>
    Public Function ItemSO_Get() As DataRow
        Dim cDr As DataRow = Nothing
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_GSO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@IsLoad", 1)
            Dim cDt As DataTable = .ReturnDataTable
            If cDt.Rows.Count > 0 Then cDr = cDt.Rows(0)
            ItemData.AcceptChanges()
            ItemData.Merge(cDt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        Return cDr
    End Function

    ''' <summary>
    ''' Same merge as ItemSO_Get for sales invoice lines; this procedure is sent no TransID.
    ''' </summary>
    Public Function ItemSI_Get() As DataRow
        Dim cDr As DataRow = Nothing
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_GSI"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim cDt As DataTable = .ReturnDataTable
            If cDt.Rows.Count > 0 Then cDr = cDt.Rows(0)
            ItemData.AcceptChanges()
            ItemData.Merge(cDt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        Return cDr

    End Function

    ''' <summary>
    ''' Same merge as ItemSI_Get using the IS procedure.
    ''' </summary>
    Public Function ItemIS_Get() As DataRow
        Dim cDr As DataRow = Nothing
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_GIS"
            .SqlParaClear()

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim cDt As DataTable = .ReturnDataTable
            If cDt.Rows.Count > 0 Then cDr = cDt.Rows(0)
            ItemData.AcceptChanges()
            ItemData.Merge(cDt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        Return cDr
    End Function


    ''' <summary>
    ''' Same merge as ItemSI_Get using the IR procedure.
    ''' </summary>
    Public Function ItemIR_Get() As DataRow
        Dim cDr As DataRow = Nothing
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_GIR"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim cDt As DataTable = .ReturnDataTable
            If cDt.Rows.Count > 0 Then cDr = cDt.Rows(0)
            ItemData.AcceptChanges()
            ItemData.Merge(cDt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        Return cDr

    End Function

    ''' <summary>
    ''' Merges lines inherited from the given document into ItemData; SessionID is sent as the entry
    ''' id.
    ''' </summary>
    Public Sub Inherit_Get(_DataID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_IHR"
            .SqlParaClear()
            .SqlParaAdd("@DataID", _DataID)
            .SqlParaAdd("@EntryID", SessionID)
            .SqlParaAdd("@TransID2", Trans.TransID)
            Dim cDt As DataTable = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(cDt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData

        End With
    End Sub

    ''' <summary>
    ''' Merges rows imported under the shared output name into ItemData.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Dim dt As DataTable = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With

    End Sub

    '---------------------------------------------------
    Public Sub SPM_Load()
        ' Loads lines for the current header's date, branch, currency and object, replacing
        ' ItemData, so unsaved line edits are dropped.
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_SPM"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Date", dr.Item("DocumentDate"))
            .SqlParaAdd("@BranchID", dr.Item("BranchID"))
            .SqlParaAdd("@OrglID", dr.Item("OrglID"))
            .SqlParaAdd("@ObjectID", dr.Item("ObjectID"))

            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub

    '-------------------------------------------------------------------
    Public Sub SDM_Load()
        ' Loads the staged lines under SessionID, as ItemLoad(True) does, replacing ItemData.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", SessionID)
            .SqlParaAdd("@IsTemp", 1)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With

    End Sub
    '---------------------------------------------------------------------
    Public Function ItemErrors() As Boolean
        ' Marks item cells named by AP_DataErr and returns True when ItemData then has any row
        ' errors.
        Dim dr As DataRow = ListPosition()
        Dim dt As DataTable = AP.Func.AP_DataErr(SessionID, Trans.TransID, CStr(dr.Item("BranchID")), CDate(dr.Item("DocumentDate")), "", iSave)
        ' No reported errors returns False without touching ItemData.
        If dt.Rows.Count <= 0 Then Return False

        Dim iPos As Integer = -1
        For Each dr2 As DataRow In dt.Rows
            '---------------------------------------------------------
            If dr2.Item("iFilter") = 1 Then
                ' Errors with iFilter 1 are skipped when the header has a DebtID and its
                ' DebtAcctID2 equals the error's CellText; otherwise they are applied.
                If Not (ListPosition.Item("DebtID").Equals("") OrElse
                   Not ListPosition.Item("DebtAcctID2").Equals(dr2.Item("CellText"))) Then
                    Continue For
                End If
            End If
            '---------------------------------------------------
            iPos = JS_Data.JS_FindInTable(ItemData, "RowID", dr2!RowID)
            If iPos < 0 Then Continue For

            ' The cell error goes on the named column, and the row also gets a row-level message
            ' so the grid flags the whole line.
            ItemData.Rows(iPos).SetColumnError(dr2!ColID, dr2!ErrorText)
            If ItemData.Rows(iPos).HasErrors Then
                ItemData.Rows(iPos).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next

        ' The check covers the whole table, and nothing here clears errors, so errors set by an
        ' earlier call also count.
        If ItemData.HasErrors Then Return True
        Return False
    End Function

    '------------------------------------------------------------------
    Public Sub ComLoad()
        ' Loads the saved commission lines of the current header; IsTmp 0 selects saved rather
        ' than staged rows.
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryCom_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            .SqlParaAdd("@IsTmp", 0)

            ComData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Stages commission lines under SessionID with the same rule as ItemSave: deleted rows
    ''' skipped, Unchanged rows re-marked Added.
    ''' </summary>
    Public Function ComSave() As Boolean
        Dim dr As DataRow
        For Each dr In ComData.Rows
            If dr.RowState = DataRowState.Deleted Then
            Else
                If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
                dr.EndEdit()
            End If
        Next

        '--------------------------------------------------
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryCom_Save"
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
    ''' Replaces ComData with commissions worked out from the staged sales order data, using the
    ''' given commission type.
    ''' </summary>
    Public Sub ComSO_Calc(ComType As Byte)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryCom_GSO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ComType", ComType)
            ComData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Replaces ComData with the commission lines staged under SessionID from the sales invoice
    ''' procedure.
    ''' </summary>
    Public Sub ComSI_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryCom_GSI"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ComData = .ReturnDataTable
        End With
    End Sub
    '----------------------------------------------------------------------
End Class
