' Manages a sales-return document form: it binds its editors to List.ListBind, loads records, sets
' up the action bar, assigns document numbers, switches controls on and off by state, and checks
' input before saving. DataFind loads and attaches the list, DataBind ties each control to a
' column, and ControlLock, LockInvoiced and LockInherit then adjust what can be edited. BefSave
' runs the checks in stages, calling ListErrors, IsCheckDetail, IsCheckCom and SetAutoID. The
' methods share iStatus, CanClose and the List object.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.AP
Imports Welvotro.Libs
Partial Public Class SM_frmReturn : Inherits Libs.JS_Form


#Region "--DATA--"


    ''' <summary>
    ''' Each binding uses formatting, so typed values such as dates, decimals and flags convert to
    ''' and from the column types. WinForms throws if the same control property is bound twice, so
    ''' this should run only once per form.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add("Text", List.ListBind, "MRowID", True)
        txtDocumentID.DataBindings.Add("Text", List.ListBind, "DocumentID", True)
        cldDocumentDate.DataBindings.Add("DateTime", List.ListBind, "DocumentDate", True)
        cldEntryTime.DataBindings.Add("Time", List.ListBind, "EntryTime", True)
        cmbBranchID.DataBindings.Add("Text", List.ListBind, "BranchID", True)
        slkObjectID.DataBindings.Add("Text", List.ListBind, "ObjectID", True)
        cmbOrglID.DataBindings.Add("Text", List.ListBind, "OrglID", True)
        nudOrglRate.DataBindings.Add("Value", List.ListBind, "OrglRate", True)
        txtMemo1.DataBindings.Add("Text", List.ListBind, "Memo1", True)
        txtMemo2.DataBindings.Add("Text", List.ListBind, "Memo2", True)
        cmbiData.DataBindings.Add("Text", List.ListBind, "iData", True)
        cmbiApp.DataBindings.Add("Text", List.ListBind, "iApp", True)
        cmbiClosed.DataBindings.Add("Text", List.ListBind, "iClosed", True)
        cldDebtDate.DataBindings.Add("DateTime", List.ListBind, "DebtDate", True)
        slkDebtObjID.DataBindings.Add("Text", List.ListBind, "DebtObjID", True)
        slkStaffID.DataBindings.Add("Text", List.ListBind, "StaffID", True)
        slkDeliverID.DataBindings.Add("Text", List.ListBind, "DeliverID", True)
        cmbPaymentID.DataBindings.Add("Text", List.ListBind, "PaymentID", True)
        cmbDebtAcctID.DataBindings.Add("Text", List.ListBind, "DebtAcctID", True)
        cmbVatAcctID.DataBindings.Add("Text", List.ListBind, "VatAcctID", True)
        cmbCostAcctID.DataBindings.Add("Text", List.ListBind, "CostAcctID", True)
        slkProjID.DataBindings.Add("Text", List.ListBind, "ProjID", True)
        slkJobID.DataBindings.Add("Text", List.ListBind, "JobID", True)
        slkCostID.DataBindings.Add("Text", List.ListBind, "CostID", True)
        ' Check boxes bind their Checked property, so these three columns act as Boolean flags.
        chkiHadSV.DataBindings.Add("Checked", List.ListBind, "iHadSV", True)
        chkIsNoneVat.DataBindings.Add("Checked", List.ListBind, "IsNoneVat", True)
        chkIsVatCost.DataBindings.Add("Checked", List.ListBind, "IsVatCost", True)

        txtInvForm.DataBindings.Add("Text", List.ListBind, "InvForm", True)
        txtInvSeri.DataBindings.Add("Text", List.ListBind, "InvSeri", True)
        txtInvNo.DataBindings.Add("Text", List.ListBind, "InvNo", True)
        cldInvDate.DataBindings.Add("DateTime", List.ListBind, "InvDate", True)
        txtInvName.DataBindings.Add("Text", List.ListBind, "InvName", True)
        txtInvAddr.DataBindings.Add("Text", List.ListBind, "InvAddr", True)
        txtInvCode.DataBindings.Add("Text", List.ListBind, "InvCode", True)
        txtInvBuyer.DataBindings.Add("Text", List.ListBind, "InvBuyer", True)
        txtInvMode.DataBindings.Add("Text", List.ListBind, "InvMode", True)
        txtInvRemark.DataBindings.Add("Text", List.ListBind, "InvRemark", True)

        cmbCusNationID.DataBindings.Add("Text", List.ListBind, "CusNationID", True)
        txtCusNo.DataBindings.Add("Text", List.ListBind, "CusNo", True)
        cldCusDate.DataBindings.Add("DateTime", List.ListBind, "CusDate", True)
        txtCusText.DataBindings.Add("Text", List.ListBind, "CusText", True)
        txtCusItem.DataBindings.Add("Text", List.ListBind, "CusItem", True)
        txtCusTruck.DataBindings.Add("Text", List.ListBind, "CusTruck", True)

        slkDevTruckID.DataBindings.Add("Text", List.ListBind, "DevTruckID", True)
        txtDevShipper.DataBindings.Add("Text", List.ListBind, "DevShipper", True)
        txtDevReceiver.DataBindings.Add("Text", List.ListBind, "DevReceiver", True)
        txtDevDriver.DataBindings.Add("Text", List.ListBind, "DevDriver", True)
        txtDevAddr.DataBindings.Add("Text", List.ListBind, "DevAddr", True)
        txtDevTel.DataBindings.Add("Text", List.ListBind, "DevTel", True)
        txtDevWeigh.DataBindings.Add("Text", List.ListBind, "DevWeigh", True)

        txtDebtID.DataBindings.Add("Text", List.ListBind, "DebtID", True)
        txtRefID.DataBindings.Add("Text", List.ListBind, "RefID", True)

        ' txtDebtAcctID shows the DebtAcctID2 column, which is separate from the DebtAcctID column
        ' bound to cmbDebtAcctID.
        txtDebtAcctID.DataBindings.Add("Text", List.ListBind, "DebtAcctID2", True)

    End Sub

    ''' <summary>
    ''' Loads rows matching the where filter. It then points the grid and the action bar at the same
    ''' ListBind source that DataBind attached the editors to.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region
#Region "--Menu--"


    ''' <summary>
    ''' Shows the document tab, then gives the action bar the current state, menu ID, row ID, branch
    ''' and date before ActionBarGet reads them.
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
    ''' With isGetID True, the next number goes straight into txtDocumentID and ListWrite pushes it
    ''' to the list. With False, the fixed code object is handed to List instead. BefSave uses this
    ''' path for auto-numbered new documents.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim Code As New AD_clsTransCode
        With Code
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""

            If isGetID Then
                .GetNextID()
                txtDocumentID.Text = Code.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = Code
            End If
        End With
    End Sub

    ''' <summary>
    ''' Both buttons start disabled, so the Edit state, which sets nothing, leaves them off.
    ''' CanClose True (browsing) enables the find bar and list grid and disables the editing
    ''' buttons; False does the reverse.
    ''' </summary>
    Private Sub ControlLock()
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False

        txtDevAddr.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        btnCom1.Enabled = Not CanClose
        btnCom2.Enabled = Not CanClose
        btnRate.Enabled = Not CanClose

        BarScan1.EntryID = ""
        dgcList.Enabled = CanClose

        If JS_SetupAP.IsDual = False Then cmbiData.Enabled = False
        If SetupIM.IsEntryTime = False Then cldEntryTime.Enabled = False

        ' The rate is editable only for a currency other than VND while editing. For example, USD
        ' while editing is enabled, and VND is always disabled.
        nudOrglRate.Enabled = cmbOrglID.Text.Equals("VND") = False AndAlso CanClose = False

        Select Case iStatus
            Case ENI_State.Find
                Dim r As DataRow = List.ListPosition

                ' In Find state, AutoID needs an unclosed record and a branch whose IsEdit value
                ' is set. GetColumnValue falls back to 0 when no value exists.
                btnAutoID.Enabled = (r!iClosed = 0 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0))
                btnWeigh.Enabled = cmbBranchID.GetColumnValue("IsAdd", 0) OrElse cmbBranchID.GetColumnValue("IsEdit", 0)

            Case ENI_State.Add
                btnAutoID.Enabled = True

            Case ENI_State.Edit

        End Select
    End Sub

    ''' <summary>
    ''' A _Step of 1 checks only the header keys. A _Step of 2 runs every content check but skips
    ''' the document number. Any other value also settles the number. VB's Or does not
    ''' short-circuit, so every listed field is validated and all empty fields get their error marks
    ''' at once.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_ErrorPro.Clear()
        ' Writes control values to the list first, so later checks and List.ListExists see the
        ' current input.
        List.ListWrite()
        List.iSave = iStatus

        If JS_ErrorValidate(slkObjectID, "") _
            Or JS_ErrorValidate(slkDebtObjID, "") _
              Or JS_ErrorValidate(cmbOrglID, "") _
                Or JS_ErrorValidate(cmbBranchID, "") _
                  Or JS_ErrorValidate(cmbiData, "") Then

        ElseIf _Step = 1 Then
            BefSave = True

        Else
            txtMemo2.Focus()

            If JS_ErrorValidate(txtMemo1, "") _
                Or JS_ErrorValidate(slkStaffID, "") _
                Or JS_ErrorValidate(cmbPaymentID, "") _
                Or JS_ErrorValidate(cmbDebtAcctID, "") _
                Or JS_ErrorValidate(cmbCostAcctID, "") _
                Or JS_ErrorValidate(cmbVatAcctID, "") Then

            ElseIf DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
                ' Rejects dates more than 7 days ahead. For example, today plus 8 gives 8 > 7, an
                ' error, while today plus 7 passes. Past dates are not limited here.
                JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")

            Else
                ' DateDiff by month counts month boundaries crossed. So 31 Jan against 1 Feb gives
                ' 1 and fails, while 1 Jan against 31 Jan gives 0 and passes. The check is skipped
                ' when IsMonSVI is set or the document has no VAT.
                If SetupSM.IsMonSVI = False AndAlso chkIsNoneVat.Checked = False AndAlso DateDiff(DateInterval.Month, cldDocumentDate.DateTime, cldInvDate.DateTime) <> 0 Then
                    JS_ErrorPro.SetError(cldInvDate, "Ngày chứng từ và Ngày hóa đơn phải cùng tháng.")

                ElseIf ListErrors() Then

                ElseIf Not IsCheckDetail() Then

                ElseIf Not IsCheckCom() Then

                Else
                    ' An empty invoice remark takes ItemName1 from the first detail row.
                    If txtInvRemark.Text.Equals("") Then txtInvRemark.Text = List.ItemData.Rows(0)("ItemName1")

                    If _Step = 2 Then
                        BefSave = True

                    ElseIf List.Trans.IsAuto AndAlso iStatus = ENI_State.Add Then
                        ' Auto-numbered new documents skip the empty-number and duplicate checks.
                        ' Their number comes from the fixed code set on List.
                        SetAutoID(False)
                        BefSave = True

                    ElseIf JS_ErrorValidate(txtDocumentID, "") Then

                    ElseIf List.ListExists Then
                        ' The duplicate message sits to the left of the document number box.
                        JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                        JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")

                    Else
                        BefSave = True
                    End If
                End If
            End If
        End If

        ' Every failing branch leaves BefSave False, so a single ErrorSave alert covers them all.
        If BefSave = False Then Func.AP_ShowAlertPanel("ErrorSave")
    End Function

    ''' <summary>
    ''' Returns True to block the save. Checks run in order, and the first failing one ends the
    ''' function.
    ''' </summary>
    Private Function ListErrors() As Boolean
        Dim r As DataRow

        If dgvItem.RowCount <= 0 Then
            JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Msg
            Return True

        ElseIf CByte(cmbiData.Text) = 0 AndAlso dgvItem.Columns("BaseAmtVat").SummaryItem.SummaryValue <> 0 Then
            ' A document of data class 0 may not carry VAT. Any nonzero BaseAmtVat total fails.
            JS_ActionBar1.MsgSet = "Có gì đó sai sai ở đây: Phiếu lớp 0, mà lại có thuế GTGT."
            Return True

        ElseIf cmbDebtAcctID.GetColumnValue("IsProj", 0) = 1 AndAlso JS_ErrorValidate(slkProjID, "") Then
            ' AndAlso short-circuits, so a project is demanded only when the debt account's IsProj
            ' flag is 1. The job check follows the same pattern.
            Return True

        ElseIf cmbDebtAcctID.GetColumnValue("IsJob", 0) = 1 AndAlso JS_ErrorValidate(slkJobID, "") Then
            Return True

        ElseIf chkIsVatCost.Checked _
            AndAlso cmbCostAcctID.GetColumnValue("IsProj", 0) = 1 _
            AndAlso JS_ErrorValidate(slkProjID, "") Then
            ' The cost-account checks for project, job and cost apply only when the VAT-cost box
            ' is ticked.
            Return True

        ElseIf chkIsVatCost.Checked _
            AndAlso cmbCostAcctID.GetColumnValue("IsJob", 0) = 1 _
            AndAlso JS_ErrorValidate(slkJobID, "") Then
            Return True

        ElseIf chkIsVatCost.Checked _
            AndAlso cmbCostAcctID.GetColumnValue("IsCost", 0) = 1 _
            AndAlso JS_ErrorValidate(slkCostID, "") Then
            Return True

        ElseIf SetupSM.InvCheck2(txtInvSeri.Text, txtInvNo.Text, iStatus) Then
            ' SetupSM.InvCheck2 receives the invoice series, number and state, and a True result
            ' blocks the save.
            Return True
        End If


        '--Công nợ--

        If Frw.cFarDueDebt() = 0 Then Return False

        ' A cFarDueDebt of 0 has already skipped the debt check. A non-Nothing row here means the
        ' debt customer is barred from sales.
        r = IsDenySelling(slkDebtObjID.Text)

        If r IsNot Nothing Then
            ' A setting below 2 lets the user choose. Any answer other than Yes returns False, so
            ' the save goes ahead. A Yes answer, or a setting of 2 or more, marks the field and
            ' blocks the save.
            If Frw.cFarDueDebt() < 2 Then
                JS_Msg.Msg1 = "Mã khách hàng này đang bị cấm bán."
                JS_Msg.Msg1 &= vbNewLine & "Nếu nhấn Bỏ qua, anh chị vẫn sẽ lưu được Phiếu trả hàng"
                JS_Msg.Msg1 &= vbNewLine & "Click [Đồng ý] để kiểm tra lại (không lưu)."
                JS_Msg.Msg1 &= vbNewLine & "Click [bỏ qua] để bỏ qua lỗi và tiếp tục (lưu)."

                If JS_MsgBox(JS_Msg.Msg, MsgBoxStyle.YesNo, JS_MsgImage.Errors, JS_MsgButton.Button1) <> DialogResult.Yes Then Return False
            End If

            JS_ErrorPro.SetError(slkDebtObjID, "Mã khách hàng này đang bị cấm bán.")
            Return True
        End If

        Return False
    End Function

#End Region
#Region "--ACTION--"
    ''' <summary>
    ''' Applies only to states numerically above Add. A record is locked when its iInvoiced is 1 or
    ''' its iHadSV is above 0. LockInherit runs for those states whether or not the record is
    ''' locked.
    ''' </summary>
    Private Sub LockInvoiced()
        Dim locked As Boolean = False

        If iStatus > ENI_State.Add Then
            Dim r = List.ListPosition

            If r!iInvoiced = 1 Then locked = True
            If r!iHadSV > 0 Then locked = True

            LockInherit()
        End If

        ' The invoice page is disabled only when the record is locked and iInvVatE is 1. Otherwise
        ' it is re-enabled.
        If locked AndAlso JS_SetupAP.iInvVatE = 1 Then
            pageInv.PageEnabled = False
        Else
            pageInv.PageEnabled = True
        End If

        ' The second = is a comparison, so these groups are enabled exactly when the record is not
        ' locked.
        dgcItem.Enabled = locked = False
        grbTool.Enabled = locked = False
        grbInherits.Enabled = locked = False

        ' The header controls are only switched off here. Nothing in this method turns them back
        ' on.
        If locked Then
            slkObjectID.Enabled = False
            slkDebtObjID.Enabled = False
            cmbOrglID.Enabled = False
            nudOrglRate.Enabled = False
            btnRate.Enabled = False
            btnCalc.Enabled = False
            cmbiData.Enabled = False
            chkIsNoneVat.Enabled = False

            dgvAcct.OptionsBehavior.AllowAddRows = DefaultBoolean.False
            dgvAcct.OptionsBehavior.AllowDeleteRows = DefaultBoolean.False

        End If
    End Sub

    ''' <summary>
    ''' Refreshes the account grid summary. If the FrameID column's summary has a value and
    ''' non-empty text, the customer and currency boxes are disabled.
    ''' </summary>
    Private Sub LockInherit()
        dgvAcct.UpdateSummary()

        If dgvAcct.Columns("FrameID").SummaryItem.HasValue = False Then Exit Sub
        If dgvAcct.Columns("FrameID").SummaryText.Equals("") Then Exit Sub

        slkObjectID.Enabled = False
        cmbOrglID.Enabled = False
    End Sub
#End Region
End Class
