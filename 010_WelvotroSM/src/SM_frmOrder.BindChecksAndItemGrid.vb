' Binds the sales order header controls to the current row of List.ListBind, loads rows into the
' list grid and action bar, assigns order numbers, enables buttons by form status, checks an order
' before saving and sets up the item grid. The grid, the action bar and every bound control share
' the one List.ListBind source, so moving to another row refreshes all of them together. BefSave
' runs its checks in an order set by _Step and may call SetAutoID and ListErrors on the way.
' Option Compare Text makes the "=" string tests below ignore case; the .Equals call does not.
Option Compare Text

Imports Welvotro.AP.Func
Imports Welvotro.AP.AP_Shared
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Linq
Imports Welvotro.CL

Partial Public Class SM_frmOrder
    Inherits JS_Form

#Region "Init form"
    ''' <summary>
    ''' Each control property is bound with formatting enabled to a column of the current
    ''' List.ListBind row. A second call would throw, since WinForms rejects a second binding on a
    ''' property that is already bound.
    ''' </summary>
    Private Sub ListBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))

        txtOrderID.DataBindings.Add(New Binding("Text", List.ListBind, "OrderID", True))
        cldOrderDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "OrderDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))

        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        slkDebtObjID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtObjID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        slkDeliverID.DataBindings.Add(New Binding("Text", List.ListBind, "DeliverID", True))
        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))

        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        chkIsParent.DataBindings.Add(New Binding("Checked", List.ListBind, "IsParent", True))

        chkIsWO.DataBindings.Add(New Binding("Checked", List.ListBind, "IsWO", True))
        cmbiSOType.DataBindings.Add(New Binding("Text", List.ListBind, "iSOType", True))

        prgSO.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrSO", True))
        prgMP.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrMP", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        txtDevObjectPO.DataBindings.Add(New Binding("Text", List.ListBind, "DevObjectPO", True))

        cldDevDateCount.DataBindings.Add(New Binding("DateTime", List.ListBind, "DevDateCount", True))
        cldDevDateShip.DataBindings.Add(New Binding("DateTime", List.ListBind, "DevDateShip", True))
        cmbDevPortID.DataBindings.Add(New Binding("Text", List.ListBind, "DevPortID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))

        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevMobile.DataBindings.Add(New Binding("Text", List.ListBind, "DevMobile", True))
        txtDevRemark.DataBindings.Add(New Binding("Text", List.ListBind, "DevRemark", True))
        txtContractNo.DataBindings.Add(New Binding("Text", List.ListBind, "ContractNo", True))

        txtSNSigner.DataBindings.Add(New Binding("Text", List.ListBind, "SNSigner", True))

        txtNationID.DataBindings.Add(New Binding("Text", List.ListBind, "NationID", True))
        txtDevAddrID.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddrID", True))
    End Sub

    ''' <summary>
    ''' where is passed straight to ListLoad. The list grid and the action bar then take the same
    ''' binding source the header controls use, so all of them follow one current row.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Every Info value is set from the current controls before ActionBarGet runs, so the bar works
    ''' from this row's status, ID, branch and date.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True

            .Info.iSave = (Me.iStatus)
            .Info.Trans.TransID = (Me.MenuAllow.MenuID)
            .Info.MRowID = (txtMRowID.Text)

            .Info.BranchID = (cmbBranchID.Text)
            .Info.DocumentDate = (cldOrderDate.DateTime)
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' With isGetID True the next number goes into txtOrderID and ListWrite pushes it to the row at
    ''' once. With False, GetFixedID is called and the whole code object is kept on List.Code.
    ''' BefSave uses the False path for auto-numbered new orders.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim clsCode As New AD_clsTransCode
        With clsCode
            .TransID = (Me.MenuAllow.MenuID)
            .EntryDate = (cldOrderDate.Text)
            .DataID = (1)
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            ' The Custom key is "1" when the parent box is ticked and "0" otherwise.
            .Custom = IIf(chkIsParent.Checked, "1", "0")

            If isGetID Then
                .GetNextID()
                txtOrderID.Text = .NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = clsCode
            End If
        End With
    End Sub

    Private Sub ControlLock()

        Dim Row As DataRow = List.ListPosition
        ' All six buttons start disabled, and only the status cases below turn any back on. Any
        ' status other than 1, 2 or 3 leaves all six off.
        btnAutoID.Enabled = False
        btnObjSign.Enabled = False
        btnAddr.Enabled = False
        btnContent.Enabled = False
        btnObjID1.Enabled = False
        btnObjID2.Enabled = False

        Select Case Me.iStatus
            Case 1
                ' Status 1 needs the row's iClosed to be 0 and the branch's IsEdit column to be
                ' true. When no IsEdit value is found, the default 0 gives False.
                btnAutoID.Enabled = (CBool(Row("iClosed") = 0) AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0)))
                btnObjSign.Enabled = btnAutoID.Enabled
                btnAddr.Enabled = btnAutoID.Enabled
                btnContent.Enabled = btnAutoID.Enabled
                btnObjID1.Enabled = (CBool(Row("iClosed") = 0) AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0)))
                btnObjID2.Enabled = (CBool(Row("iClosed") = 0) AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0)))
            Case 2
                ' Status 2 turns on only the auto-ID and address buttons, and status 3 only the
                ' address button.
                btnAutoID.Enabled = True
                btnAddr.Enabled = True

            Case 3
                btnAddr.Enabled = True
        End Select
    End Sub
#End Region

#Region "Error and Coordinates"
    ''' <summary>
    ''' Returns True only through one of the success branches. _Step 1 checks just the three header
    ''' keys. _Step 2 adds the memo, type, debt object, staff and payment checks, the date limit,
    ''' ListErrors and the detail checks. A later step adds the delivery fields, numbering and the
    ''' duplicate check.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_ErrorPro.Clear()

        ' Control values are written into the list first, so the checks below see what is on
        ' screen.
        List.ListWrite()
        List.iSave = Me.iStatus

        ' Or, unlike OrElse, calls every JS_ErrorValidate in the chain even after one returns
        ' True.
        If JS_ErrorValidate(slkObjectID, "") Or JS_ErrorValidate(cmbOrglID, "") Or JS_ErrorValidate(cmbBranchID, "") Then

        ElseIf _Step = 1 Then
            BefSave = True
        Else
            txtMemo2.Focus()
            If JS_ErrorValidate(txtMemo1, "") Or JS_ErrorValidate(cmbiSOType, "") Or JS_ErrorValidate(slkDebtObjID, "") Or JS_ErrorValidate(slkStaffID, "") Or JS_ErrorValidate(cmbPaymentID, "") Then

            ElseIf DateDiff(DateInterval.Day, Today, cldOrderDate.DateTime) > 3 Then
                ' DateDiff counts days from today to the order date. An order dated 4 days ahead
                ' gives 4 > 3 and is refused, 3 days ahead passes, and past dates are never
                ' refused here.
                JS_ErrorPro.SetError(cldOrderDate, ("Ngày sai sai: Bạn đi đến tương lai xa quá rồi."))
            ElseIf SetupAD.CZID.Equals("HNF") AndAlso JS_ErrorValidate(slkDeliverID, "") Then

            ElseIf ListErrors() Then
            ElseIf Not IsCheckDetail() Then
            ElseIf Not IsCheckCom() Then

            ElseIf _Step = 2 Then
                ' _Step 2 stops here and skips the delivery, numbering and duplicate checks.
                BefSave = True
            ElseIf (SetupAD.CZID = "HNF" OrElse SetupAD.CZID = "KXO" OrElse SetupAD.CZID = "KXP") _
                AndAlso (JS_ErrorValidate(txtDevAddrID, "") _
                Or JS_ErrorValidate(txtDevAddr, "") _
                Or JS_ErrorValidate(txtDevReceiver, "")) Then

                ' For HNF, KXO or KXP, an empty delivery address ID, address or receiver opens the
                ' delivery tab.
                tabEntry.SelectedTabPage = pageDev

            ElseIf List.Trans.IsAuto AndAlso Me.iStatus = 2 Then
                ' A new entry (status 2) under auto-numbering gets its fixed ID here and skips the
                ' empty and duplicate order number checks.
                SetAutoID(False)
                BefSave = True
            ElseIf JS_ErrorValidate(txtOrderID, "") Then
            ElseIf List.ListExists Then
                JS_ErrorPro.SetIconAlignment(txtOrderID, ErrorIconAlignment.MiddleLeft)
                ' ListExists being True marks the entered order number as taken.
                JS_ErrorPro.SetError(txtOrderID, ("Số Đơn hàng bị trùng."))
            Else
                BefSave = True
            End If
        End If
        ' Only a failed check reaches the alert panel.
        If BefSave Then Exit Function
        Call Welvotro.AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function

    ''' <summary>
    ''' True means the save is blocked. cmbiSOType has already passed its empty check in BefSave
    ''' before this runs.
    ''' </summary>
    Private Function ListErrors() As Boolean
        If chkIsWO.Checked AndAlso (CByte(cmbiSOType.Text) <> 1) Then
            JS_Msg.Msg1 = ("Chỉ đơn hàng SX khách đặt (loại 1) mới được tick Đơn hàng GC.")
            JS_Msg.Msg2 = ("Only use for Processing orders")
            JS_ErrorPro.SetError(chkIsWO, JS_Msg.Msg)

            Return True
        ElseIf Frw.cFarDueDebt = 0 Then
            Return False
        Else
            ' A non-Nothing row is treated as the customer being barred from sales.
            Dim rowObj As DataRow = IsDenySelling(slkObjectID.Text)
            Dim iChk As Boolean = True
            If rowObj IsNot Nothing Then
                If Frw.cFarDueDebt < 2 Then
                    JS_Msg.Msg1 = ("Mã khách hàng này đang bị cấm bán.")
                    JS_Msg.Msg1 &= vbCrLf & ("Nếu nhấn Bỏ qua, anh chị vẫn sẽ lưu được Đơn hàng")
                    JS_Msg.Msg1 &= vbCrLf & ("Click [Đồng ý] để kiểm tra lại (không lưu).")
                    JS_Msg.Msg1 &= vbCrLf & ("Click [bỏ qua] để bỏ qua lỗi và tiếp tục (lưu).")
                    ' Yes means the user wants to recheck, so the error is set and the save stops.
                    ' No leaves iChk False, and the save goes on.
                    iChk = (JS_MsgBox(JS_Msg.Msg, MsgBoxStyle.YesNo, JS_MsgImage.Question, JS_MsgButton.Button1) = Windows.Forms.DialogResult.Yes)
                End If

                If iChk Then
                    JS_ErrorPro.SetError(slkObjectID, ("Mã khách hàng này đang bị cấm bán."))
                    Return True
                End If
            End If
        End If

        Return False
    End Function
#End Region

#Region "Custom"
    Private Sub GridItem()
        With dgcItem
            .Dock = Windows.Forms.DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        ' The saved band layout is looked up by the menu ID with "I" added, so menu X uses layout
        ' XI.
        With New JS_BandLayout
            .GridID = Me.MenuAllow.MenuID & "I"
            .BandGrid = dgbItem
            .Layout()
        End With


        With dgbItem
            .MenuID = "MN"
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True

            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            .Columns("ItemID").MinWidth = 150

            ' The lock flags only make columns read-only. IsOnlyQty, checked on its own, hides the
            ' price, discount and VAT amount columns entirely.
            If DefaultSM.IsLockSPM Then
                .Columns("UnitUM").OptionsColumn.AllowEdit = False

                .Columns("OrglAmt").OptionsColumn.AllowEdit = False
                .Columns("BaseAmt").OptionsColumn.AllowEdit = False
            End If

            If DefaultSM.IsLockSPD Then
                .Columns("PercentDis").OptionsColumn.AllowEdit = False
                .Columns("OrglAmtDis").OptionsColumn.AllowEdit = False
                .Columns("BaseAmtDis").OptionsColumn.AllowEdit = False
            End If

            If DefaultSM.IsOnlyQty Then
                .Columns("UnitUM").Visible = False

                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False

                .Columns("PercentDis").Visible = False
                .Columns("OrglAmtDis").Visible = False
                .Columns("BaseAmtDis").Visible = False

                .Columns("OrglAmtBefVat").Visible = False
                .Columns("BaseAmtBefVat").Visible = False
                .Columns("OrglAmtVat").Visible = False
                .Columns("BaseAmtVat").Visible = False
                .Columns("OrglAmtAftVat").Visible = False
                .Columns("BaseAmtAftVat").Visible = False
            End If

        End With

        'gọi vào thôi nên ko cần có array
        Dim ctr As JS_ComboX
        Dim cls As CL_cmbItemUM

        ' TryCast yields Nothing when the UMID column editor is not a JS_ComboX.
        ctr = TryCast(CType(dgbItem.Columns("UMID"), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, Welvotro.Libs.JS_ComboX)
        cls = New CL_cmbItemUM
        With cls
            .ComboX = (ctr)
            ' The combo gets a copy of the unit table, so changes to its rows leave JS_dtUnit
            ' untouched.
            .DataSet(JS_dtUnit.Copy)
        End With

        Dim ctrVat As JS_ComboX
        Dim clsVat As CL_cmbVatList
        ctrVat = TryCast(CType(dgbItem.Columns("VatID"), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, Welvotro.Libs.JS_ComboX)
        clsVat = New CL_cmbVatList
        With clsVat
            .ComboX = (ctrVat)
            ' Only VAT rows with IsOutput true are offered. Field(Of Boolean) throws on a DBNull
            ' IsOutput value.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtVat Where row.Field(Of Boolean)("IsOutput") Select row), JS_dtVat))
        End With
    End Sub
#End Region

End Class
