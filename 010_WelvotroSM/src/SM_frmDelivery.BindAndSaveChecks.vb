' Binds the delivery document's header controls to List.ListBind, loads records into the list grid
' and the action bar, and runs staged checks before saving. BefSave writes the bound controls back
' to the current row, then validates in widening steps: step 1 checks the key header fields, step
' 2 adds accounting, date, invoice, detail and business-rule checks, and any later step also fills
' defaults and settles the document number. ListErrors returns True when it finds a problem, the
' reverse of BefSave's result. ControlLock, LockInvoiced and LockInherit enable or disable editing
' according to iStatus and flags on the current row.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class SM_frmDelivery
    Inherits JS_Form

    ''' <summary>
    ''' Every binding has formatting enabled, so bound values are converted to and from the column
    ''' types. WinForms throws if a second binding is added for the same control property, so this
    ''' must run only once per form instance.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))

        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        cldDebtDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DebtDate", True))
        slkDebtObjID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtObjID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        slkDeliverID.DataBindings.Add(New Binding("Text", List.ListBind, "DeliverID", True))

        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        cmbDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        cmbVatAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatAcctID", True))
        cmbCostAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "CostAcctID", True))

        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        slkJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        slkCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))

        chkiHadSV.DataBindings.Add(New Binding("Checked", List.ListBind, "iHadSV", True))
        chkIsNoneVat.DataBindings.Add(New Binding("Checked", List.ListBind, "IsNoneVat", True))
        chkIsVatCost.DataBindings.Add(New Binding("Checked", List.ListBind, "IsVatCost", True))

        txtInvoice.DataBindings.Add(New Binding("Text", List.ListBind, "Invoice", True))
        txtInvForm.DataBindings.Add(New Binding("Text", List.ListBind, "InvForm", True))
        txtInvSeri.DataBindings.Add(New Binding("Text", List.ListBind, "InvSeri", True))
        txtInvNo.DataBindings.Add(New Binding("Text", List.ListBind, "InvNo", True))
        cldInvDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "InvDate", True))
        txtInvName.DataBindings.Add(New Binding("Text", List.ListBind, "InvName", True))
        txtInvAddr.DataBindings.Add(New Binding("Text", List.ListBind, "InvAddr", True))
        txtInvCode.DataBindings.Add(New Binding("Text", List.ListBind, "InvCode", True))
        txtInvIDNo.DataBindings.Add(New Binding("Text", List.ListBind, "InvIDNo", True))
        txtInvBuyer.DataBindings.Add(New Binding("Text", List.ListBind, "InvBuyer", True))
        txtInvMode.DataBindings.Add(New Binding("Text", List.ListBind, "InvMode", True))
        txtInvRemark.DataBindings.Add(New Binding("Text", List.ListBind, "InvRemark", True))

        cmbCusNationID.DataBindings.Add(New Binding("Text", List.ListBind, "CusNationID", True))
        txtCusNo.DataBindings.Add(New Binding("Text", List.ListBind, "CusNo", True))
        cldCusDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "CusDate", True))
        txtCusText.DataBindings.Add(New Binding("Text", List.ListBind, "CusText", True))
        txtCusItem.DataBindings.Add(New Binding("Text", List.ListBind, "CusItem", True))
        txtCusTruck.DataBindings.Add(New Binding("Text", List.ListBind, "CusTruck", True))

        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevTruck.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruck", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))
        txtDevRemark.DataBindings.Add(New Binding("Text", List.ListBind, "DevRemark", True))

        txtDevAddrID.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddrID", True))
        txtDebtID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtID", True))
        txtRefID.DataBindings.Add(New Binding("Text", List.ListBind, "RefID", True))
        ' txtDebtAcctID is bound to DebtAcctID2, a different column from the one cmbDebtAcctID
        ' shows.
        txtDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID2", True))
    End Sub
    ''' <summary>
    ''' The grid and the action bar are both pointed at the same List.ListBind the header controls
    ''' use, so moving in either one moves the bound controls to the same row.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Values are read from the bound controls, so this reflects whichever row is current and must
    ''' run after DataBind. ActionBarGet is called last, once all of the Info fields are filled.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' With isGetID True, the next number is put into txtDocumentID and ListWrite pushes it into
    ''' the bound row. With False, the text box is left unchanged and the code object is kept on
    ''' List.Code instead.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim CodeClass As New AP.AD_clsTransCode
        With CodeClass
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            ' CByte throws on empty, non-numeric or out-of-range text. BefSave validates cmbiData
            ' in step 1, before this is reached.
            .DataID = CByte(cmbiData.Text)
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""
            If isGetID = True Then
                .GetNextID()
                txtDocumentID.Text = CodeClass.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = CodeClass
            End If
        End With
    End Sub
    ''' <summary>
    ''' All five buttons are disabled first, so any iStatus other than 1, 2 or 3 leaves them all
    ''' off.
    ''' </summary>
    Private Sub ControlLock()
        'Khóa GroupControl Edit
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False
        btnAddr.Enabled = False
        btnContent.Enabled = False
        btnBank.Enabled = False
        Select Case iStatus
            Case 1
                Dim dr As DataRow
                dr = List.ListPosition()
                ' AutoID (and, through it, Bank, Addr and Content) is enabled only when the
                ' current row is not closed and the branch's IsEdit column allows it.
                btnAutoID.Enabled = (dr.Item("iClosed") = 0 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0))
                btnWeigh.Enabled = (cmbBranchID.GetColumnValue("IsAdd", 0) OrElse cmbBranchID.GetColumnValue("IsEdit", 0))
                btnBank.Enabled = btnAutoID.Enabled
                btnAddr.Enabled = btnAutoID.Enabled
                btnContent.Enabled = btnAutoID.Enabled
            Case 2
                btnAutoID.Enabled = True
                btnAddr.Enabled = True
            Case 3
                btnAddr.Enabled = True
        End Select
    End Sub
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        ' Pending edits are written to the row before validation, so the checks and the duplicate
        ' test see what is on screen.
        Me.List.ListWrite()
        List.iSave = iStatus
        ' The result starts False. Every failure jumps to ErrSave, which shows the alert; the
        ' early Return True exits skip the alert.
        BefSave = False
        ' Or rather than OrElse makes every validator run, so each empty field is marked at once
        ' instead of only the first one.
        If JS_Funs.JS_ErrorValidate(cldDocumentDate, "") Or JS_Funs.JS_ErrorValidate(slkObjectID, "") Or JS_Funs.JS_ErrorValidate(cmbOrglID, "") Or JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(cmbiData, "") Then GoTo ErrSave
        If _Step = 1 Then Return True
        txtMemo2.Focus()
        If JS_Funs.JS_ErrorValidate(txtMemo1, "") Or JS_Funs.JS_ErrorValidate(cldDebtDate, "") Or JS_Funs.JS_ErrorValidate(slkDebtObjID, "") Or JS_Funs.JS_ErrorValidate(slkStaffID, "") Or JS_Funs.JS_ErrorValidate(cmbPaymentID, "") Or JS_Funs.JS_ErrorValidate(cmbDebtAcctID, "") Or JS_Funs.JS_ErrorValidate(cmbCostAcctID, "") Or JS_Funs.JS_ErrorValidate(cmbVatAcctID, "") Then GoTo ErrSave
        ' DateDiff counts days from today to the document date. If today is the 1st, a date of the
        ' 8th gives 7 and passes, while the 9th gives 8 and fails. Past dates give negative values
        ' and always pass.
        If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
            JS_Common.JS_ErrorPro.SetError(Me.cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo ErrSave
        End If
        If SetupSM.IsMonSVI = False Then
            ' DateDiff by month counts calendar-month boundaries. The 31st of one month against
            ' the 1st of the next gives 1 and is rejected, while the 1st and the 31st of the same
            ' month give 0.
            If chkIsNoneVat.Checked = False AndAlso DateDiff(DateInterval.Month, cldDocumentDate.DateTime, cldInvDate.DateTime) <> 0 Then
                JS_Common.JS_ErrorPro.SetError(Me.cldInvDate, "Ngày chứng từ và Ngày hóa đơn phải cùng tháng.")
                GoTo ErrSave
            End If
        End If
        If SetupAD.CZID.Equals("HNF") = True Then
            If JS_Funs.JS_ErrorValidate(slkDevTruckID, "") Then
                ' The delivery tab is brought forward so the error mark on the truck field is
                ' visible.
                tabEntry.SelectedTabPage = pageDev
                GoTo ErrSave
            End If
        End If
        ' ListErrors signals failure with True, while IsCheckDetail and IsCheckCom signal it with
        ' False.
        If ListErrors() = True Then GoTo ErrSave
        If IsCheckDetail() = False Then GoTo ErrSave
        If IsCheckCom() = False Then GoTo ErrSave
        ' Step 2 stops here, before the invoice-remark default and the document-number checks.
        If _Step = 2 Then Return True
        ' The first detail row's ItemName1 becomes the default remark. ListErrors has already
        ' rejected an empty detail grid.
        If txtInvRemark.Text.Equals("") Then txtInvRemark.Text = List.ItemData.Rows(0)("ItemName1")
        ' Under automatic numbering with status 2, only the fixed code is prepared. The number and
        ' duplicate checks below are skipped.
        If List.Trans.IsAuto = True AndAlso iStatus = 2 Then
            SetAutoID(False)
            Return True
        End If
        'Kiểm tra số chứng từ
        If JS_Funs.JS_ErrorValidate(txtDocumentID, "") Then GoTo ErrSave
        ' ListExists returning True means the number is already in use, and it is reported on
        ' txtDocumentID.
        If List.ListExists() = True Then
            JS_Common.JS_ErrorPro.SetIconAlignment(Me.txtDocumentID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(Me.txtDocumentID, "Số chứng từ bị trùng.")
            GoTo ErrSave
        End If
        BefSave = True
ErrSave:
        ' The label is reached both by falling through with True and by GoTo with False, so the
        ' alert fires only on failure.
        If BefSave = False Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function
    Private Function ListErrors() As Boolean
        If dgvItem.RowCount <= 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            JS_Common.JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return True
        End If
        ' A document with iData 0 must have a VAT summary of 0. Any nonzero BaseAmtVat total is
        ' treated as an error.
        If CByte(cmbiData.Text) = 0 AndAlso dgvItem.Columns("BaseAmtVat").SummaryItem.SummaryValue <> 0 Then
            JS_ActionBar1.MsgSet = "Có gì đó sai sai ở đây: Phiếu lớp 0, mà lại có thuế GTGT."
            Return True
        End If
        'Kiểm tra TK nợ Có Vụ việc hay không: Bắt buộc có slkProjID
        If cmbDebtAcctID.GetColumnValue("IsProj", 0) = 1 AndAlso JS_Funs.JS_ErrorValidate(slkProjID, "") Then Return True
        'Kiểm tra TK Nợ có Job hay không, Bắt buộc có slkJobID
        If cmbDebtAcctID.GetColumnValue("IsJob", 0) = 1 AndAlso JS_Funs.JS_ErrorValidate(slkJobID, "") Then Return True
        ' When VAT is booked as cost, the cost account's IsProj, IsJob and IsCost flags require
        ' the matching project, job and cost fields.
        If chkIsVatCost.Checked Then
            If cmbCostAcctID.GetColumnValue("IsProj", 0) = 1 AndAlso JS_Funs.JS_ErrorValidate(slkProjID, "") Then Return True
            If cmbCostAcctID.GetColumnValue("IsJob", 0) = 1 AndAlso JS_Funs.JS_ErrorValidate(slkJobID, "") Then Return True
            If cmbCostAcctID.GetColumnValue("IsCost", 0) = 1 AndAlso JS_Funs.JS_ErrorValidate(slkCostID, "") Then Return True
        End If
        ' A True result from InvCheck2 is passed through as an error.
        If SetupSM.InvCheck2(txtInvSeri.Text, txtInvNo.Text, iStatus) Then Return True
        '------------- Check Busines
        If Frw.cFarDueDebt() = 0 Then Return False
        ' A cFarDueDebt of 0 has already returned above, so no check was made. A Nothing row means
        ' the customer is not denied and the save goes ahead.
        Dim dr As DataRow = IsDenySelling(slkDebtObjID.Text)
        If dr Is Nothing Then Return False
        ' Values below 2 show a Yes/No prompt: any answer other than Yes returns False and lets
        ' the save proceed, while Yes falls through and blocks it. Values of 2 or more block
        ' without asking.
        If Frw.cFarDueDebt() < 2 Then
            JS_Common.JS_Msg.Msg1 = "Mã khách hàng này đang bị cấm bán."
            JS_Common.JS_Msg.Msg1 = JS_Common.JS_Msg.Msg1 & vbCrLf
            JS_Common.JS_Msg.Msg1 = JS_Common.JS_Msg.Msg1 & "Nếu nhấn Bỏ qua, anh chị vẫn sẽ lưu được Phiếu bán hàng"
            JS_Common.JS_Msg.Msg1 = JS_Common.JS_Msg.Msg1 & vbCrLf
            JS_Common.JS_Msg.Msg1 = JS_Common.JS_Msg.Msg1 & "Click [Đồng ý] để kiểm tra lại (không lưu)."
            JS_Common.JS_Msg.Msg1 = JS_Common.JS_Msg.Msg1 & vbCrLf
            JS_Common.JS_Msg.Msg1 = JS_Common.JS_Msg.Msg1 & "Click [bỏ qua] để bỏ qua lỗi và tiếp tục (lưu)."
            If JS_Funs.JS_MsgBox(JS_Common.JS_Msg.Msg, vbYesNo, JS_MsgImage.Question, JS_MsgButton.Button1) <> DialogResult.Yes Then Return False
        End If
        JS_Common.JS_ErrorPro.SetError(Me.slkDebtObjID, "Mã khách hàng này đang bị cấm bán.")
        Return True
    End Function

    ''' <summary>
    ''' The row flags are read only when iStatus is above 2; otherwise _Locked stays False and
    ''' everything below is enabled. A row is locked when iInvoiced is 1 or iHadSV is above 0.
    ''' </summary>
    Private Sub LockInvoiced()
        Dim _Locked As Boolean = False
        If (iStatus > 2) Then
            Dim dr As DataRow
            dr = List.ListPosition()
            If dr.Item("iInvoiced") = 1 Then _Locked = True
            If dr.Item("iHadSV") > 0 Then _Locked = True
            Call LockInherit()
        End If
        ' The invoice page is disabled only when the row is locked and the setup's iInvVatE is 1.
        ' A locked row still keeps the page editable when iInvVatE has any other value.
        If _Locked AndAlso JS_Common.JS_SetupAP.iInvVatE = 1 Then
            Me.pageInv.PageEnabled = False
        Else
            Me.pageInv.PageEnabled = True
        End If
        Me.dgcItem.Enabled = Not _Locked
        Me.grbTool.Enabled = Not _Locked
        Me.grbInherits.Enabled = Not _Locked
        'Ẩn không cho phép nhập/sửa
        If _Locked = True Then
            Me.slkObjectID.Enabled = False
            Me.slkDebtObjID.Enabled = False
            Me.cmbOrglID.Enabled = False
            Me.nudOrglRate.Enabled = False
            Me.btnRate.Enabled = False
            Me.btnCalc.Enabled = False
            Me.cmbiData.Enabled = False
            Me.chkIsNoneVat.Enabled = False
            Me.dgvAcct.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            Me.dgvAcct.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
        End If
    End Sub
    ''' <summary>
    ''' If the account grid's FrameID summary has no value or only empty text, nothing is locked.
    ''' Otherwise slkObjectID and cmbOrglID are disabled.
    ''' </summary>
    Private Sub LockInherit()
        '0. Khóa sửa dữ liệu kế thừa
        dgvAcct.UpdateSummary()
        If dgvAcct.Columns("FrameID").SummaryItem.HasValue = False Then Exit Sub
        If dgvAcct.Columns("FrameID").SummaryText.Equals("") Then Exit Sub
        slkObjectID.Enabled = False
        cmbOrglID.Enabled = False
    End Sub
End Class
