' Edits a purchase order: the header fields are bound to List.ListBind, and the detail rows are
' bound to List.ItemBind, which both the item grid and the tax grid show. DataFind and ItemLoad
' reload the data and point the grids and action bar at the same binding sources, so moving to a
' row in the list moves every bound control with it. Before saving, BefSave runs the header
' checks, then IsCheckDetail, then settles the document number through SetAutoID or a duplicate
' check. Option Compare Text makes string = and <> comparisons in this file case-insensitive,
' while .Equals calls stay exact.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports Welvotro.AP
Imports Welvotro.Libs
Imports System.Data.SqlClient

Partial Public Class PM_frmOrder
    Inherits Libs.JS_Form

#Region "Databind"
    ''' <summary>
    ''' Adds one binding per header control with formatting enabled. There is no guard here, so it
    ''' must run only once per form, because WinForms rejects a second binding to the same control
    ''' property.
    ''' </summary>
    Private Sub DataBind()
        ' The hidden row key is read back from this text box by SetActionBar.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))

        txtOrderID.DataBindings.Add(New Binding("Text", List.ListBind, "OrderID", True))
        cldOrderDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "OrderDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))

        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        slkDebtObjID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtObjID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))

        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        ' IsParent also decides the Custom flag that SetAutoID passes to the numbering routine.
        chkIsParent.DataBindings.Add(New Binding("Checked", List.ListBind, "IsParent", True))
        chkIsOSS.DataBindings.Add(New Binding("Checked", List.ListBind, "IsOSS", True))
        prgPO.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrPO", True))

        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtQuotationNo.DataBindings.Add(New Binding("Text", List.ListBind, "QuotationNo", True))
        txtContractNo.DataBindings.Add(New Binding("Text", List.ListBind, "ContractNo", True))

        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevMobile.DataBindings.Add(New Binding("Text", List.ListBind, "DevMobile", True))
    End Sub
#End Region

#Region "Xu ly tren luoi"
    ''' <summary>
    ''' Reloads the header list with the given filter, then repoints the list grid and the action
    ''' bar at the refreshed binding source.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        ' The grid shares ListBind with the controls bound in DataBind, so the focused grid row
        ' drives what the header controls show.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region

#Region "Set Form"
    ''' <summary>
    ''' Reads key, branch and date from the bound controls, so it must run after the current record
    ''' is positioned; iSave mirrors the form's current status.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldOrderDate.DateTime
            .ActionBarGet()
        End With
    End Sub

#End Region

#Region "Get Code"
    ''' <summary>
    ''' With isGetID True, it fetches the next number and shows it in txtOrderID; otherwise it only
    ''' fetches the fixed number and keeps it on List.Code for comparison at save.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim Code As New AD_clsTransCode()
        With Code
            .TransID = MenuAllow.MenuID
            .EntryDate = CDate(cldOrderDate.Text)
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            ' Passes "1" for a parent order and "0" otherwise.
            .Custom = IIf(chkIsParent.Checked = True, "1", "0")

            If (isGetID = True) Then
                .GetNextID()
                txtOrderID.Text = Code.NextID
                ' Pushes the new number from the text box into the list's current record.
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = Code
            End If
        End With
    End Sub

#End Region

#Region "Kiem tra khi luu"
    ''' <summary>
    ''' Returns True when the order may be saved. iStep 1 checks only customer, currency and branch;
    ''' any other step runs the full header, date, detail and numbering checks.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        Dim bSave As Boolean = False
        JS_ErrorPro.Clear()

        ' Writes pending control values into List first, so the checks and ListExists see the
        ' latest edits.
        List.ListWrite()
        List.iSave = iStatus
        ' Or does not short-circuit, so all three checks run even when the first already fails.
        If JS_ErrorValidate(slkObjectID, "") Or JS_ErrorValidate(cmbOrglID, "") Or JS_ErrorValidate(cmbBranchID, "") Then GoTo InvalidSave

        If (iStep = 1) Then
            GoTo Saving
        End If

        txtMemo2.Focus()
        If JS_ErrorValidate(txtMemo1, "") Or JS_ErrorValidate(slkDebtObjID, "") Or JS_ErrorValidate(slkStaffID, "") _
            Or JS_ErrorValidate(cmbPaymentID, "") Then GoTo InvalidSave

        ' Past dates pass, but at most three days ahead is allowed: with today the 10th, the 13th
        ' gives 3 and passes, while the 14th gives 4 and is rejected.
        If DateDiff(DateInterval.Day, Today, cldOrderDate.DateTime) > 3 Then
            JS_ErrorPro.SetError(cldOrderDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo InvalidSave
        End If

        'TH002 : Neu khong nhap du lieu chi tiet thi khong cho save
        If IsCheckDetail() = False Then GoTo InvalidSave

        '10. Autoload ID
        If (List.Trans.IsAuto = True) AndAlso iStatus = 2 Then
            SetAutoID(False)  'get dinh khoan de so sanh voi thang ma tuong no dang go 
        Else
            ' For manual numbering the order number must be filled and must not already exist in
            ' the list.
            If JS_ErrorValidate(txtOrderID, "") Then GoTo InvalidSave
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtOrderID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtOrderID, "Số chứng từ bị trùng.")
                GoTo InvalidSave
            End If
        End If

' Step 1 jumps straight here. Every failure jumps past it to InvalidSave, which raises the shared
' error alert only when bSave is still False.
Saving:
        bSave = True
InvalidSave:
        If Not bSave Then Func.AP_ShowAlertPanel("ErrorSave")

        Return bSave
    End Function
#End Region

#Region "Item"
    ''' <summary>
    ''' Sets up the detail item grid: docking, cell hints, the saved column layout, in-place editing
    ''' with cell multi-select, and column rules from the PM setup.
    ''' </summary>
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        Dim mBandLayout As New JS_BandLayout
        With mBandLayout
            ' The "I" suffix keeps this grid's saved layout apart from the tax grid's "X" under
            ' the same menu.
            .GridID = MenuAllow.MenuID & "I"
            .BandGrid = dgbItem
            .Layout()
        End With

        With dgbItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsView.ShowAutoFilterRow = True

            .Columns("ItemID").MinWidth = 150
            ' When price locking is on, cost and amount columns are editable only if
            ' MenuAllow.IsRL is True.
            If AP_Shared.SetupPM.IsLockPPM = True Then
                .Columns("CostUM").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("OrglAmt").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("BaseAmt").OptionsColumn.AllowEdit = MenuAllow.IsRL
            End If

            ' In quantity-only mode every money column is hidden, leaving a quantity-only order.
            If AP_Shared.DefaultPM.IsOnlyQty = True Then
                .Columns("CostUM").Visible = False
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False

                .Columns("OrglAmtBefVat").Visible = False
                .Columns("BaseAmtBefVat").Visible = False
                .Columns("OrglAmtVat").Visible = False
                .Columns("BaseAmtVat").Visible = False
                .Columns("OrglAmtAftVat").Visible = False
                .Columns("BaseAmtAftVat").Visible = False
            End If
        End With
    End Sub
#End Region

#Region "Thue"
    ''' <summary>
    ''' Configures the tax grid the same way as GridItem and hides its discount, tax and Ecs amount
    ''' columns in quantity-only mode.
    ''' </summary>
    Private Sub GridTax()
        dgcTax.Dock = DockStyle.Fill

        Dim mBandLayout As New JS_BandLayout
        With mBandLayout
            .GridID = MenuAllow.MenuID & "X"
            .BandGrid = dgbTax
            .Layout()
        End With

        With dgbTax
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsView.ShowAutoFilterRow = True

            If AP_Shared.DefaultPM.IsOnlyQty = True Then
                .Columns("PercentDis").Visible = False
                .Columns("OrglAmtDis").Visible = False
                .Columns("BaseAmtDis").Visible = False

                .Columns("OrglAmtTax").Visible = False
                .Columns("BaseAmtTax").Visible = False

                .Columns("OrglAmtEcs").Visible = False
                .Columns("BaseAmtEcs").Visible = False
            End If
        End With
    End Sub
#End Region

#Region "Ghi vao bien dataset"
    Private Sub ItemBind()
        ' ItemBind is re-entered on every ItemLoad, so an existing binding on txtItemID means the
        ' set is already in place.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub

        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID", True))

        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))

        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
        nudFactor3.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor3", True))
    End Sub

    Private Sub ItemLoad(ByVal isTemp As Boolean)
        ' Does nothing until the form has been shown.
        If Not IsShowed Then Exit Sub
        List.ItemLoad(isTemp)
        ItemBind()

        dgcItem.DataSource = List.ItemBind
        ' Both grids use the same ItemBind source, so a detail row edited in either grid is the
        ' same DataRow.
        dgcTax.DataSource = List.ItemBind

        ' Clears the calculation flag once loading ends, so later cell edits are recalculated.
        Calc.IsCalculating = False
    End Sub
#End Region

#Region "Add Detail"
    ''' <summary>
    ''' Appends a detail row unless the status is 1 or lower, a filter is active, the PO1 action is
    ''' disabled or no item data is loaded. _Step 1 skips the last-row checks.
    ''' </summary>
    Private Sub DetailAdd(Optional ByVal _Step As Byte = 0)
        If iStatus <= 1 Then GoTo NoAdd
        If dgbItem.ActiveFilter.Count > 0 Then GoTo NoAdd

        If Frw.IsDisable("PO1") Then GoTo NoAdd
        If List.ItemData Is Nothing Then GoTo NoAdd

        ' Commits pending row edits before reading row counts and cell values.
        List.ItemData.AcceptChanges()
        If (_Step = 1) Then GoTo Adding 'OK Voi nhung Row da them vao
        If dgbItem.RowCount > 0 Then
            'CHi cho phep Them khi Row dang o la Row cuoi va ItemID <> ""
            If dgbItem.FocusedRowHandle < dgbItem.RowCount - 1 Then GoTo NoAdd
            ' The focused last row must also have an ItemID, which stops blank rows from piling
            ' up.
            If dgbItem.GetRowCellValue(dgbItem.FocusedRowHandle, "ItemID").Equals("") Then GoTo NoAdd
        End If

Adding:
        Dim dr As DataRow = List.ItemNew()
        ' Each new row starts with the default store from the PM defaults.
        dr("StoreID") = AP_Shared.DefaultPM.StoreID

NoAdd:
    End Sub
#End Region

#Region "Kiem tra"
    ''' <summary>
    ''' Returns False for an empty detail list, a currency mismatch or any row with cell errors.
    ''' Errors are placed on the DataRows so the grids can mark the failing cells.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim bOK As Boolean = True
        dgbItem.ErrorReset()

        List.ItemData.AcceptChanges()

        'TH1: Số dòng bằng 0 , thi chua nhap du lieu
        If dgbItem.RowCount <= 0 Then
            ' With no rows, the message goes through the action bar instead of a cell error.
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With

            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        'TH2 : Tong tien (trong Foreign currency) phai bang Tong Tien Nhan * Rate
        Dim OrglAmt As Decimal = dgbItem.Columns("OrglAmtBefVat").SummaryItem.SummaryValue
        Dim BaseAmt As Decimal = dgbItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue

        ' For VND the foreign and base totals before VAT must match exactly.
        If cmbOrglID.Text.Equals("VND") AndAlso OrglAmt <> BaseAmt Then
            JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If
        ' A tolerance of 1000 is allowed: 100 × 23,000 = 2,300,000 passes against a base of
        ' 2,300,800 (gap 800) but fails against 2,301,500 (gap 1500).
        If Math.Abs((OrglAmt * nudOrglRate.Value) - BaseAmt) > 1000 Then
            JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If

        'Can lien ket giua Master va Detail
        For Each dr As DataRow In List.ItemData.Rows
            dr.ClearErrors()
            ' A row with no ItemID and zero quantity counts as blank and is skipped without
            ' errors.
            If dr.Item("ItemID").Equals("") AndAlso dr.Item("QtyUM") = 0 Then GoTo NextDr   'Trong row nay khong co du lieu

            'Cell_Validating : Kiem tra theo tung Cell
            If dr.Item("ItemID").Equals("") Then
                dr.SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                ' Each failing column is made visible so its error icon can be seen even if the
                ' user hid it.
                dgbItem.Columns("ItemID").Visible = True
            End If
            If dr.Item("StoreID").Equals("") Then
                dr.SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                dgbItem.Columns("StoreID").Visible = True
            End If
            If dr.Item("VatID").Equals("") Then
                dr.SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                dgbItem.Columns("VatID").Visible = True
            End If

            'DVT mua phai la 1 trong 3 DVT ton kho.
            If dr.Item("UMID").Equals("") Then
                dr.SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                dgbItem.Columns("UMID").Visible = True
            End If

            ' For rows with iItem above 0, the purchase unit must equal one of the three stock
            ' units.
            If dr.Item("iItem") > 0 Then
                If New Object() {dr.Item("UMID1"), dr.Item("UMID2"), dr.Item("UMID3")}.Contains(dr.Item("UMID")) = False Then
                    dr.SetColumnError("UMID", "Đvt Mua phải là 1 trong 3 Đvt tồn kho.")
                    dgbItem.Columns("UMID").Visible = True
                End If
            End If

            ' Whichever stock unit equals the purchase unit must carry the same quantity as QtyUM.
            If dr.Item("UMID").Equals(dr.Item("UMID1")) Then
                If dr.Item("QtyUM") <> dr.Item("QtyUM1") Then
                    dr.SetColumnError("QtyUM", "Số lượng Đvt bán <> Số lượng Đvt 1.")
                    dr.SetColumnError("QtyUM1", "Số lượng Đvt bán <> Số lượng Đvt 1.")
                    dgbItem.Columns("QtyUM").Visible = True
                    dgbItem.Columns("QtyUM1").Visible = True
                End If
            End If
            If dr.Item("UMID").Equals(dr.Item("UMID2")) Then
                If dr.Item("QtyUM") <> dr.Item("QtyUM2") Then
                    dr.SetColumnError("QtyUM", "Số lượng Đvt bán <> Số lượng Đvt 2.")
                    dr.SetColumnError("QtyUM2", "Số lượng Đvt bán <> Số lượng Đvt 2.")
                    dgbItem.Columns("QtyUM").Visible = True
                    dgbItem.Columns("QtyUM2").Visible = True
                End If
            End If
            If dr.Item("UMID").Equals(dr.Item("UMID3")) Then
                If dr.Item("QtyUM") <> dr.Item("QtyUM3") Then
                    dr.SetColumnError("QtyUM", "Số lượng Đvt bán <> Số lượng Đvt 3.")
                    dr.SetColumnError("QtyUM3", "Số lượng Đvt bán <> Số lượng Đvt 3.")
                    dgbItem.Columns("QtyUM").Visible = True
                    dgbItem.Columns("QtyUM3").Visible = True
                End If
            End If
            ' A negative product means opposite signs, for example 5 × -2 = -10, so both
            ' quantities are flagged.
            If dr.Item("QtyUM1") * dr.Item("QtyUM2") < 0 Then
                dr.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                dr.SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
            End If
            If dr.Item("QtyUM1") * dr.Item("QtyUM3") < 0 Then
                dr.SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                dr.SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
            End If
            If dr.Item("QtyUM2") * dr.Item("QtyUM3") < 0 Then
                dr.SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                dr.SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
            End If

            'DevDate >= OrderDate
            If DateDiff(DateInterval.Day, cldOrderDate.DateTime, dr.Item("DevDate")) < 0 Then
                dr.SetColumnError("DevDate", "Ngày nhận hàng phải >= Ngày đơn đặt hàng.")
                dgbTax.Columns("DevDate").Visible = True
            End If

            ' A row-level message is added so the grid marks the whole row as well as its cells.
            If dr.HasErrors Then
                dr.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
NextDr:
        Next dr

        ' The loop never stops early, so every row gets its marks before the table's HasErrors
        ' decides the result.
        If List.ItemData.HasErrors Then bOK = False
        Return bOK 'End - Kiem tra
    End Function
#End Region

End Class
