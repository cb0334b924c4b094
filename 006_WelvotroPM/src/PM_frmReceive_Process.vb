' Validates a receipt document before it is saved, locks editing on records already marked as
' invoiced, and sets up the item and tax grids with their lookup editors. ItemLoad points both
' grids at the same List.ItemBind source and binds the item text boxes once through ItemBind.
' BefSave clears the shared error provider, writes the form into List, and then runs header
' checks. Unless _Step is 1, it also runs the detail checks, and any failure jumps to L0, which
' shows the ErrorSave alert and returns False. ItemAdd appends a row through ItemNew only when the
' grid is in a state that allows it.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.CL

Imports System.Windows.Forms

Partial Public Class PM_frmReceive
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' _Step 1 checks only the header controls, and any other value also runs every detail check.
    ''' List.iSave takes iStatus before any validation happens, so it is set even when the save is
    ''' rejected.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        Dim _Value As Boolean = False

        ' Or is used instead of OrElse, so every validator runs and all invalid header controls
        ' get their error marks at once, not just the first one.
        If JS_Funs.JS_ErrorValidate(cldDocumentDate, "") Or JS_Funs.JS_ErrorValidate(slkObjectID, "") Or JS_Funs.JS_ErrorValidate(cmbOrglID, "") _
            Or JS_Funs.JS_ErrorValidate(cmbBranchID, "") _
            Or JS_Funs.JS_ErrorValidate(cmbiData, "") Then GoTo L0

        If _Step = 1 Then
        Else
            txtMemo2.Focus()
            If JS_Funs.JS_ErrorValidate(txtMemo1, "") Or JS_Funs.JS_ErrorValidate(cldDebtDate, "") Or JS_Funs.JS_ErrorValidate(slkDebtObjID, "") _
                        Or JS_Funs.JS_ErrorValidate(slkStaffID, "") _
                        Or JS_Funs.JS_ErrorValidate(cmbDebtAcctID, "") _
                        Or JS_Funs.JS_ErrorValidate(cmbPaymentID, "") _
                        Or JS_Funs.JS_ErrorValidate(cmbTaxImpAcctID, "") Or JS_Funs.JS_ErrorValidate(cmbVatImpAcctID, "") Or JS_Funs.JS_ErrorValidate(cmbEcsAcctID, "") _
                        Or JS_Funs.JS_ErrorValidate(cmbVatAcctID, "") Then GoTo L0

            ' DateDiff by day from today rejects document dates more than a week ahead. Today plus
            ' 8 days gives 8 and fails, today plus 7 passes, and any past date gives a negative
            ' value and passes.
            If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
                JS_Common.JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
                GoTo L0
            End If
            If Not SetupPM.IsMonPVI Then
                If Not chkIsNoneVat.Checked Then
                    ' DateDiff by month counts calendar boundaries crossed, so a document on 31
                    ' Jan and an invoice on 1 Feb give 1 and fail. The check is skipped when
                    ' IsMonPVI is set or chkIsNoneVat is checked.
                    If DateDiff(DateInterval.Month, cldDocumentDate.DateTime, cldInvDate.DateTime) <> 0 Then JS_Common.JS_ErrorPro.SetError(cldInvDate, "Ngày chứng từ và Ngày hóa đơn phải cùng tháng.") : GoTo L0
                End If
            End If
            ' Project and job become required only when the selected debt account has its IsProj
            ' or IsJob column set.
            If cmbDebtAcctID.GetColumnValue("IsProj", 0) Then If JS_Funs.JS_ErrorValidate(slkProjID, "") Then GoTo L0
            If cmbDebtAcctID.GetColumnValue("IsJob", 0) Then If JS_Funs.JS_ErrorValidate(slkJobID, "") Then GoTo L0
            If Not dgvItem.RowCount > 0 Then
                With JS_Common.JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                    .Msg2 = "Please input detail"
                End With
                JS_Actionbar1.Msg = JS_Common.JS_Msg
                GoTo L0
            End If
            ' An empty invoice remark defaults to the first item's ItemName1. AcceptChanges
            ' commits pending row edits first, and the earlier row-count check means a first row
            ' is expected to exist.
            If CStr(txtInvRemark.Text).Equals("") Then
                List.ItemData.AcceptChanges()
                List.ListSet("InvRemark", List.ItemData.Rows(0)("ItemName1"))
            End If
            If Not IsCheckDetail() Then GoTo L0

            ' A nonzero import tax total forces IsImport on, both on the checkbox and in List.
            If dgvTax.Columns("BaseAmtTax").SummaryItem.SummaryValue <> 0 Then
                chkIsImport.Checked = True
                List.ListSet("IsImport", 1)
            End If

            ' A document whose cmbiData value is 0 must carry no VAT amount in the item grid.
            If CByte(cmbiData.Text) = 0 Then
                If dgvItem.Columns("BaseAmtVat").SummaryItem.SummaryValue <> 0 Then
                    JS_Actionbar1.MsgSet = "Có gì đó sai sai ở đây: Phiếu lớp 0, mà lại có thuế GTGT." : GoTo L0
                End If
            End If

            ' Auto-numbered transactions in status 2 get a fresh ID from SetAutoID. Otherwise the
            ' typed ID is required and must not already exist according to List.ListExists.
            If List.Trans.IsAuto And iStatus = 2 Then
                SetAutoID(False)
            Else
                If JS_Funs.JS_ErrorValidate(txtDocumentID, "") Then GoTo L0
                If List.ListExists() Then
                    JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                    JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.") : GoTo L0
                End If
            End If
        End If
        _Value = True
' L0 is the single exit point. Every GoTo reaches it with _Value still False, and only the
' fall-through path sets it to True.
L0:
        If Not _Value Then AP_ShowAlertPanel("ErrorSave")
        BefSave = _Value
    End Function

    ''' <summary>
    ''' Records are checked only when iStatus is above 2, using the current List row. An iInvoiced
    ''' value of 1 or an iHadPV above 0 locks the grids and the key header fields. LockInherit runs
    ''' for every such status, whether or not the record is invoiced.
    ''' </summary>
    Private Sub LockInvoiced()
        Dim _RowInvoiced As Boolean = False
        If iStatus > 2 Then
            Dim _List As DataRow = List.ListPosition()
            If _List("iInvoiced") = 1 Then _RowInvoiced = True
            If _List("iHadPV") > 0 Then _RowInvoiced = True
            LockInherit()
        End If

        ' These three are set in both directions, so moving to a record that is not invoiced
        ' enables them again.
        dgcItem.Enabled = Not _RowInvoiced
        grbTool.Enabled = Not _RowInvoiced
        grbInherits.Enabled = Not _RowInvoiced

        ' The header controls below are only ever disabled here and are never re-enabled by this
        ' method.
        If _RowInvoiced Then
            slkObjectID.Enabled = False : slkDebtObjID.Enabled = False : cmbOrglID.Enabled = False : nudOrglRate.Enabled = False
            btnRate.Enabled = False
            btnCalc.Enabled = False
            cmbiData.Enabled = False
            chkIsNoneVat.Enabled = False
            dgvTax.OptionsBehavior.AllowAddRows = DefaultBoolean.False
            dgvTax.OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
        End If
    End Sub
    ''' <summary>
    ''' Reads the FrameID summary that GridTax creates with CreateMax. UpdateSummary runs first so
    ''' the summary reflects the current tax rows. Object and currency are locked only when that
    ''' summary text is present, not empty and not "PA".
    ''' </summary>
    Private Sub LockInherit()
        dgvTax.UpdateSummary()
        If Not dgvTax.Columns("FrameID").SummaryItem.HasValue Then Exit Sub
        If CStr(dgvTax.Columns("FrameID").SummaryText).Equals("") Then Exit Sub
        If CStr(dgvTax.Columns("FrameID").SummaryText).Equals("PA") Then Exit Sub

        slkObjectID.Enabled = False : cmbOrglID.Enabled = False
    End Sub
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint" : .CellHintCol2 = "ItemName1"
        End With
        ' The layout key is MenuID plus "I". The tax grid uses "X", so the two grids keep separate
        ' saved layouts.
        Dim _Layout As New JS_GridLayout With {.GridID = MenuAllow.MenuID & "I", .GridView = dgvItem} : _Layout.Layout()
        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True : .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect : .OptionsSelection.MultiSelect = True
            .OptionsView.ShowAutoFilterRow = True
            .Columns("IdentityID").Visible = SetupIM.IsStoredSS
            ' When IsLockPPM is on, the price and amount columns are editable only if
            ' MenuAllow.IsRL is true.
            If SetupPM.IsLockPPM Then
                .Columns("CostUM").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("OrglAmt").OptionsColumn.AllowEdit = MenuAllow.IsRL
                .Columns("BaseAmt").OptionsColumn.AllowEdit = MenuAllow.IsRL
            End If

            ' Quantity-only mode hides every price, amount and VAT column.
            If AP_Shared.DefaultPM.IsOnlyQty Then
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
        Dim CL1 As New CL_cmbStoreList
        Dim CL8 As JS_ComboX = TryCast(dgvItem.Columns("StoreID").ColumnEdit, JS_ComboX)
        ' The store lookup offers only rows whose iStore value is 0, 1, 6, 8 or 9.
        CL1.IsAllow = True : CL1.ComboX = CL8 : CL1.DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtStore Where {0, 1, 6, 8, 9}.Contains(row.Field(Of Byte)("iStore")) Select row), JS_Common.JS_dtStore))

        ' The unit lookup gets a copy of the shared unit table, so changes made through this combo
        ' do not reach JS_dtUnit.
        Dim CL2 As JS_ComboX = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX) : Dim CL6 As New CL_cmbItemUM With {.ComboX = CL2} : CL6.DataSet(JS_Common.JS_dtUnit.Copy())

        Dim CL3 As JS_ComboX = TryCast(dgvItem.Columns("VatID").ColumnEdit, JS_ComboX) : Dim CL7 As New CL_cmbVatList
        ' The VAT lookup offers only rows whose IsOutput value is False.
        CL7.ComboX = CL3 : CL7.DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtVat Where row.Field(Of Boolean)("IsOutput") = False Select row), JS_Common.JS_dtVat))

        Dim CL4 As New CL_cmbAccountList

        Dim CL5 As JS_ComboX = TryCast(dgvItem.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
        ' The account lookup keeps iAccount types 0, 5 and 7 and drops accounts whose ID starts
        ' with "242".
        CL4.ComboX = CL5 : CL4.DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where {0, 5, 7}.Contains(row.Field(Of Byte)("iAccount")) AndAlso Not row.Field(Of String)("AccountID").StartsWith("242") Select row), JS_Common.JS_dtAcct))
    End Sub

    Private Sub GridTax()
        dgcTax.Dock = DockStyle.Fill

        Dim _Layout As New JS_GridLayout With {.GridID = MenuAllow.MenuID & "X", .GridView = dgvTax} : _Layout.Layout()
        ' This creates the FrameID summary that LockInherit reads to decide on locking.
        _Layout.CreateMax("FrameID")
        With dgvTax
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True : .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True : .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsView.ShowAutoFilterRow = True

            If AP_Shared.DefaultPM.IsOnlyQty Then
                .Columns("PercentDis").Visible = False
                .Columns("OrglAmtDis").Visible = False
                .Columns("BaseAmtDis").Visible = False
                .Columns("OrglAmtTax").Visible = False
                .Columns("BaseAmtTax").Visible = False
                .Columns("OrglAmtEcs").Visible = False
                .Columns("BaseAmtEcs").Visible = False
            End If
        End With

        Dim CL1 As JS_ComboX = TryCast(dgvTax.Columns("SignalID").ColumnEdit, JS_ComboX) : Dim CL9 As New CL_cmbSignal
        ' The signal lookup loads only rows where IsLocked is 0.
        CL9.ComboX = CL1 : CL9.Where = " WHERE (IsLocked=0)" : CL9.DataLoad()
    End Sub

    Private Sub ItemBind()
        ' Bindings are added only once. A second call would try to bind the same properties again,
        ' which WinForms rejects.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub
    Private Sub ItemLoad(ByVal IsTemp As Boolean)
        ' Does nothing until the form has been shown.
        If Not IsShowed Then Exit Sub

        List.ItemLoad(IsTemp)
        ' Both grids use the same binding source, so the item and tax views show the same rows and
        ' move together.
        dgcItem.DataSource = List.ItemBind : dgcTax.DataSource = List.ItemBind
        ItemBind()
    End Sub
    Private Sub ItemAdd(Optional ByVal _Step As Byte = 0)
        ' Rows are added only when iStatus is above 1, no grid filter is active, PI1 is not
        ' disabled, and item data exists.
        If Not iStatus > 1 Then Exit Sub
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        If Frw.IsDisable("PI1") Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub

        List.ItemData.AcceptChanges() : dgvItem.UpdateTotalSummary()
        ' _Step 1 skips the last-row check and always adds a row.
        If _Step = 1 Then
        Else
            If dgvItem.RowCount > 0 Then
                ' Otherwise a row is added only from the last row when that row has an ItemID.
                ' With 3 rows, focus on handle 2 passes, while a blank last row stops the call, so
                ' empty rows never stack up.
                If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
                If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
            End If
        End If
        ItemNew()
    End Sub
    Private Function ItemNew() As DataRow
        ' Each new row starts with the default StoreID from DefaultPM.
        Dim dr As DataRow = List.ItemNew()
        dr("StoreID") = DefaultPM.StoreID
        Return dr
    End Function
End Class
