' Handles the order form's status changes and its detail tools popup, whose buttons load, import,
' price, discount, inherit and commission the order's item lines. The status value iStatus and
' CanClose decide what is enabled: grids are editable only when iStatus is above 1, and Copy and
' the WO dialog run only at status 1. Most tool handlers follow one sequence: BefSave(1) must
' pass, flpTools stops closing on outer clicks while a dialog is open, items are saved under a
' fresh List.SessionID, a List loader runs, and each row is recalculated through CalcSM with the
' form's currency and rate. The handlers then rebind dgcItem and dgcOther to List.ItemBind and
' restore the popup option. With Option Compare Text, string comparisons made with = in this file
' ignore case, such as FrameID = "SO2".
Option Compare Text
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.AP
Partial Public Class SM_frmOrder
    Inherits JS_Form
#Region " JS_ACTIONBAR, GRIDING, TOOLS, COM "
    ''' <summary>
    ''' Runs on every action bar status change. It first clears validation errors and closes the
    ''' tools popup, then sets enablement from CanClose and iStatus.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ' The list grid and find bar follow CanClose, while the calc and rate buttons take the
        ' opposite value, so only one of the two groups is usable at a time.
        Me.ControlLock() : dgcList.Enabled = Me.CanClose : JS_FindBar1.Enabled = Me.CanClose
        btnCalc.Enabled = Not Me.CanClose : btnRate.Enabled = Not Me.CanClose
        ' String.Equals is ordinal and case-sensitive, so Option Compare Text does not apply here.
        ' Only the exact text "VND" disables the rate box; any other currency lets it follow Not
        ' CanClose.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not Me.CanClose)
        With dgbItem
            ' The three grids share one rule: read-only at status 1 or below, editable above it.
            ' Their filters and sorting are cleared on each change, and sorting is allowed only
            ' while CanClose is true.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True : .OptionsCustomization.AllowSort = Me.CanClose
            .ActiveFilter.Clear() : .ClearSorting()
        End With

        With dgbOther
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True : .OptionsCustomization.AllowSort = Me.CanClose
            .ActiveFilter.Clear() : .ClearSorting()
        End With

        With dgvCom
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True : .OptionsCustomization.AllowSort = Me.CanClose
            .ActiveFilter.Clear() : .ClearSorting()
        End With

        ' For these CZID values the delivery receiver, address and phone boxes are disabled
        ' whatever the status.
        Select Case AP_Shared.SetupAD.CZID
            Case "HNF", "KXO", "KXP"
                txtDevReceiver.Enabled = False : txtDevAddr.Enabled = False
                txtDevTel.Enabled = False
        End Select
        Select Case (iStatus)
            Case 1
            Case 2
                ' At status 2 the order number is editable only when the transaction is not
                ' auto-numbered. Focus goes to the order number if it is editable, otherwise to
                ' the order date.
                tabList.SelectedTabPage = pageDoc : tabEntry.SelectedTabPage = pageGeneral
                tabDetail.SelectedTabPage = pageItem
                txtOrderID.Enabled = Not List.Trans.IsAuto
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                ' When frame SO3 is disabled, the parent flag is unchecked as well as locked, so a
                ' new order cannot keep it set.
                If Frw.IsDisable(("SO3")) Then
                    chkIsParent.Enabled = False : chkIsParent.Checked = False
                End If
                If txtOrderID.Enabled Then
                    txtOrderID.Focus()
                Else : cldOrderDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc : tabEntry.SelectedTabPage = pageGeneral
                tabDetail.SelectedTabPage = pageItem
                ' At status 3 the current list row is read. Once its ProgrSO is above zero, the
                ' branch, object, currency, parent and WO fields are locked, and the order number
                ' is never editable here.
                Dim dr As DataRow = List.ListPosition
                If dr("ProgrSO") > 0 Then
                    cmbBranchID.Enabled = False : slkObjectID.Enabled = False
                    cmbOrglID.Enabled = False : chkIsParent.Enabled = False
                    chkIsWO.Enabled = False
                End If
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                txtOrderID.Enabled = False : cldOrderDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' Dispatches on the menu item's Tag; any other tag does nothing.
        Select Case Sender.Tag
            Case "Copy" : Copy()
            Case "MP" : List.ListCalcMP()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Ctrl+N goes through Copy, whose own checks decide whether anything happens.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Copies the current document into a new entry. It requires Add to be allowed and status 1,
    ''' and switches to status 2 before List.ListCopy. It then blanks each copied row's RowID and
    ''' sets iLocked per row.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If Not iStatus = 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2 : List.ListCopy()
        Dim iErr As Byte = 0
        For Each dr As DataRow In List.ItemData.Rows
            ' iErr is reset for each row so that one locked row does not lock the rows after it.
            ' For example, a row with FrameID "SO2" gets iLocked 1 when fChangeItem("SO2") returns
            ' 0, while a row with FrameID "SO1" always gets 0.
            iErr = 0
            With dr
                .Item("RowID") = ""
                If .Item("FrameID") = "SO2" Then
                    If Frw.fChangeItem("SO2") = 0 Then : iErr = 1 : End If
                End If
                If .Item("FrameID") = "SO3" Then
                    If Frw.fChangeItem("SO3") = 0 Then : iErr = 1 : End If
                End If
                .Item("iLocked") = iErr : .EndEdit()
            End With
        Next
    End Sub
    Private Sub tabEntry_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        ' The Reload button always reloads the item list. It reloads the color and size lists only
        ' when the shared color or size table has more than one row.
        Select Case e.Button.Tag
            Case "Reload"
                Dim FrwItem As New CL_slkItemList() : FrwItem.DataLoad() : Item_DataLoad()
                If JS_Common.JS_dtColor.Rows.Count > 1 Then
                    Dim FrwColor As New CL_slkItemColor() : FrwColor.DataLoad() : Color_DataLoad()
                End If
                If JS_Common.JS_dtSize.Rows.Count > 1 Then
                    Dim FrwSize As New CL_slkItemSize() : FrwSize.DataLoad() : Size_DataLoad()
                End If
        End Select
    End Sub
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The popup is anchored to whichever detail page is selected. A click while it is open
        ' only closes it and skips the state refresh below.
        flpTools.OwnerControl = tabDetail.SelectedTabPage : flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup() : Exit Sub
        Else : flpTools.ShowPopup()
        End If
        ' Button states are recomputed each time the popup opens. Excel, Multi and Get need status
        ' 2 or more with frame SO1 enabled, and the SQ and SO lookups need frames SO2 and SO3
        ' respectively.
        btnExcel.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("SO1")
        btnMulti.Enabled = btnExcel.Enabled : btnGet.Enabled = btnExcel.Enabled
        txtSQID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("SO2") : btnSQID.Enabled = txtSQID.Enabled
        txtSOID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("SO3") : btnSOID.Enabled = txtSOID.Enabled
        btnItemBal.Enabled = iStatus >= 1 : btnCom1.Enabled = Not Me.CanClose : btnCom2.Enabled = Not Me.CanClose
        ' The WO button needs status 1 and the WO flag checked. Price and discount also need the
        ' matching SetupSM options.
        btnWO.Enabled = iStatus = 1 AndAlso chkIsWO.Checked
        btnPrice.Enabled = Not Me.CanClose AndAlso AP_Shared.SetupSM.IsUseSPM
        btnDis.Enabled = Not Me.CanClose AndAlso AP_Shared.SetupSM.IsUseSPD
    End Sub

    Private Sub btnCom1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCom1.Click
        Com_Calc(1)
    End Sub
    Private Sub btnCom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCom2.Click
        Com_Calc(2)
    End Sub

    Private Sub btnWO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWO.Click
        ' Runs only at status 1. Outer-click closing is switched off while the modal dialog is
        ' open and restored after it returns.
        If Not iStatus = 1 Then : Exit Sub : End If
        flpTools.Options.CloseOnOuterClick = False
        Dim FrmDetail As New WM.WM_frmNormSO()
        With FrmDetail
            .MenuAllow = MenuAllow.Clone : .MenuAllow.MenuID = "WO"
            .SOMRowID = txtMRowID.Text : .SOID = txtOrderID.Text : .SODate = cldOrderDate.DateTime
            .ObjectName = txtObjectName1.Text : .ShowDialog(Me)
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnItemBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemBal.Click
        ' While editing, the unsaved items are saved under a new session ID so the balance view
        ' reads them, and a failed save stops here. Otherwise the saved document's MRowID serves
        ' as the session.
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If Not List.ItemSave Then : Exit Sub : End If
        Else : List.SessionID = txtMRowID.Text
        End If
        flpTools.Options.CloseOnOuterClick = False
        Call AP_ShowItemBal(List.SessionID, Me.MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnDebtBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebtBal.Click
        ' Validation is required only while editing. The debt balance dialog opens view-only for
        ' the debt object at the order date, with "%" passed as the account; its result is not
        ' used.
        If iStatus > 1 Then : If Not BefSave(1) Then : Exit Sub : End If : End If
        flpTools.Options.CloseOnOuterClick = False
        Dim Frm As New AP_frmDebtBal()
        With Frm
            .TransID = Me.MenuAllow.MenuID : .BranchID = cmbBranchID.Text : .iData = 1
            .DebtObjID = slkDebtObjID.Text : .DebtObjName = slkDebtObjID.GetColumnValue("ObjectName1", "")
            .DebtAcctID = "%" : .RefDate = cldOrderDate.DateTime : .IsBal = True : .IsViewOnly = True
            If .ShowDialog() = DialogResult.OK Then

            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnPrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrice.Click
        ' Pricing path. When ItemSave fails, GoTo Finish skips the price load but still restores
        ' the popup option.
        If Not BefSave(1) Then : Exit Sub : End If
        flpTools.Options.CloseOnOuterClick = False
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave Then : GoTo Finish : End If
            .SPM_Load() : End With
        ' Currency and rate are set before the loop so every row is recalculated from UnitUM with
        ' the form's current values.
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
        For Each dr As DataRow In List.ItemData.Rows
            CalcSM.CalcAmt(dr, "UnitUM")
        Next
        dgcItem.DataSource = List.ItemBind
        dgcOther.DataSource = List.ItemBind : flpTools.HidePopup()
Finish:
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnDis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDis.Click
        ' Discount path. It saves items under a new session, then opens the matrix discount dialog
        ' for this branch, customer and date.
        If Not BefSave(1) Then : Exit Sub : End If
        flpTools.Options.CloseOnOuterClick = False
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave Then : GoTo Finish : End If
        End With
        Dim FrmDis As New SM_frmMatrixDisGet()
        With FrmDis
            .TransID = MenuAllow.MenuID : .BranchID = cmbBranchID.Text : .SMDate = cldOrderDate.DateTime
            .ObjectID = slkObjectID.Text : .ObjectName = txtObjectName1.Text
            .SessionID = List.SessionID
            If .ShowDialog = DialogResult.OK Then
                CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
                List.SDM_Load()
                ' After SDM_Load, an item row's BaseAmtDis is zeroed when an unselected C12 row
                ' matches it on ItemID, ColorID and SizeID. For example, item A in red size M,
                ' with the C12 row for A/red/M unselected, gets BaseAmtDis 0. Every row is then
                ' recalculated from BaseAmtDis.
                For Each dr As DataRow In List.ItemData.Rows
                    For Each dr1 As DataRow In FrmDis.DataC12.Rows
                        If dr1.Item("Selected") Then Continue For
                        With dr
                            If .Item("ItemID").Equals(dr1.Item("ItemID")) Then
                                If .Item("ColorID").Equals(dr1.Item("ColorID")) Then
                                    If .Item("SizeID").Equals(dr1.Item("SizeID")) Then
                                        .Item("BaseAmtDis") = 0
                                    End If
                                End If
                            End If
                        End With
                    Next
                    CalcSM.CalcQty(dr, "BaseAmtDis")
                Next
                dgcItem.DataSource = List.ItemBind
                dgcOther.DataSource = List.ItemBind
                ' Rows labelled C03 are removed before the selected C03 discounts are added back
                ' as new lines.
                JS_Data.JS_DelRow(List.ItemData, "Label", "C03", 4)
                Dim iRow As Integer = -1
                For Each dr2 As DataRow In FrmDis.DataC03.Rows
                    If Not dr2.Item("Selected") Then Continue For
                    Dim drNew As DataRow = ItemNew()
                    ' The grid row handle of the new line is looked up; if the line is not shown in
                    ' the grid, the item is set on the row directly.
                    iRow = dgbItem.GetRowHandle(List.ItemData.Rows.IndexOf(drNew))
                    With drNew
                        If iRow >= 0 Then
                            dgbItem.SetRowCellValue(iRow, "ItemID", dr2.Item("ItemID"))
                        Else
                            .Item("ItemID") = dr2.Item("ItemID")
                        End If
                        ' A discount line carries the negated amount, so BaseAmtDis 50 becomes
                        ' BaseAmt -50. The matrix ID is kept in Remark2.
                        .Item("BaseAmt") = -1 * dr2.Item("BaseAmtDis")
                        .Item("Remark2") = dr2.Item("MatrixID")
                        .Item("Label") = "C03"
                    End With
                    CalcSM.CalcQty(drNew, "BaseAmt")
                Next
            End If
        End With
        FrmDis.Dispose()
        flpTools.HidePopup()
Finish:
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then : Exit Sub : End If
        flpTools.Options.CloseOnOuterClick = False
        ' The import template name is the menu ID followed by "D.xlsx".
        Dim FrmImport As New AP_ImportExcel() With {.Excel = MenuAllow.MenuID & "D.xlsx"}
        If FrmImport.ShowDialog() = DialogResult.OK Then
            ' Any error after this point jumps to L0, where the wait form is closed and the error
            ' text is shown. On success Err.Number is 0, so no message appears.
            On Error GoTo L0
            JS_WaitFormShow()
            List.Excel_Load() : CalcSM.OrglCalc.OrglID = cmbOrglID.Text
            CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
            For Each dr As DataRow In List.ItemData.Rows
                ' Each imported row is recalculated from OrglAmt using the currency and rate set
                ' just above.
                CalcSM.CalcQty(dr, "OrglAmt")
            Next
            dgcItem.DataSource = List.ItemBind : dgcOther.DataSource = List.ItemBind
            flpTools.HidePopup()
L0:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MessageBox.Show(Err.Description) : Err.Clear()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Multi-pick offers the CLI list restricted to unlocked items whose iItem is not 3, 4 or 5. No
    ''' BefSave check is made here.
    ''' </summary>
    Private Sub btnMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim FrmImport As New AP_frmItemMulti()
        With FrmImport
            .List.ListID = "CLI" : .List.FilterID = "CLI"
            .List.MenuID = "CLI" : .List.Except = "(IsLocked=0) AND (iItem NOT IN (3,4,5))"
            If .ShowDialog = DialogResult.OK Then
                ' A filter typed in the filter row is cleared first, so that the last row is the
                ' appended one.
                dgbItem.ActiveFilter.Clear()
                Dim iCount As Integer = .SelectedList.Count - 1
                ' Each selected ID gets a newly appended row, and ItemID is set through the grid
                ' at the last table index.
                For i As Integer = 0 To iCount
                    ItemAddRow(1)
                    dgbItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", .SelectedList(i))
                Next
                ' Rows still left with an empty ItemID are removed afterwards.
                JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        If Not BefSave(1) Then : Exit Sub : End If
        ' iErr here marks a confirmed dialog. On OK the entry ID becomes the session ID and the
        ' memo text, and Inherit_Load runs only after the popup option is restored.
        Dim iErr As Boolean = False : flpTools.Options.CloseOnOuterClick = False
        Dim FrmInherit As New AP_frmItemInherit()
        With FrmInherit
            If .ShowDialog(Me) = DialogResult.OK Then
                List.SessionID = .EntryID : txtMemo2.Text = .EntryID : iErr = True
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
        If iErr Then
            Inherit_Load(FrmInherit.DataID)
        End If
    End Sub

    Private Sub btnSQID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSQID.Click
        ' A True result from JS_ErrorValidate on the typed number stops the lookup. Otherwise the
        ' number becomes the session ID that SQ_Load reads.
        If JS_ErrorValidate(txtSQID, "") Then : Exit Sub : End If
        flpTools.Options.CloseOnOuterClick = False : List.SessionID = txtSQID.Text
        SQ_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnSOID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSOID.Click
        If JS_ErrorValidate(txtSOID, "") Then : Exit Sub : End If
        flpTools.Options.CloseOnOuterClick = False : List.SessionID = txtSOID.Text
        SO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtSQID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSQID.KeyDown
        ' Pressing Enter in the number box behaves like clicking its button.
        If e.KeyCode = Keys.Enter Then : btnSQID_Click(btnSQID, New EventArgs()) : End If
    End Sub
    Private Sub txtSOID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSOID.KeyDown
        If e.KeyCode = Keys.Enter Then : btnSOID_Click(btnSOID, New EventArgs()) : End If
    End Sub

    Private Sub txtSQID_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtSQID.ButtonClick
        ' The browse dialog is filtered by customer, currency and order date. On OK it fills the
        ' number box and the session, and SQ_Load runs once the popup option has been restored.
        If Not BefSave(1) Then : Exit Sub : End If
        flpTools.Options.CloseOnOuterClick = False
        Dim FrmSO As New SM_frmOrderGSQ()
        With FrmSO
            .ObjectID = slkObjectID.Text : .OrglID = cmbOrglID.Text : .SQDate = cldOrderDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtSQID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True : If FrmSO.DialogResult = DialogResult.OK Then SQ_Load()
        FrmSO.Dispose()
    End Sub
    Private Sub txtSOID_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        ' Same flow as the SQ browse button, but it loads through SO_Load.
        If Not BefSave(1) Then : Exit Sub : End If
        flpTools.Options.CloseOnOuterClick = False
        Dim FrmSO As New SM_frmOrderGSO()
        With FrmSO
            .ObjectID = slkObjectID.Text : .OrglID = cmbOrglID.Text : .SODate = cldOrderDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtSOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True : If FrmSO.DialogResult = DialogResult.OK Then SO_Load()
        FrmSO.Dispose()
    End Sub

    Private Sub SQ_Load()
        ' The row count is taken before loading so only appended rows are recalculated from
        ' QtyUM1. For example, with 3 rows before and 2 loaded, rows 3 and 4 are recalculated.
        JS_WaitFormShow() : Dim iRow As Integer = List.ItemData.Rows.Count
        ' Besides the items, this loads the quotation's commissions and header info, and the
        ' commission grid is rebound below.
        List.ItemSQ_Get() : List.ComSQ_Load() : List.InfoSQ_Get(txtSQID.Text)
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text : CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
        For i As Integer = iRow To List.ItemData.Rows.Count - 1
            CalcSM.CalcQty(List.ItemData.Rows(i), "QtyUM1")
        Next
        dgcItem.DataSource = List.ItemBind : dgcOther.DataSource = List.ItemBind
        dgcCom.DataSource = List.ComData
        JS_WaitFormClose()
    End Sub
    Private Sub SO_Load()
        ' Uses the same appended-row recalculation as SQ_Load, with no commission load. The parent
        ' flag is locked afterwards.
        JS_WaitFormShow() : Dim iRow As Integer = List.ItemData.Rows.Count
        List.ItemSO_Get() : List.InfoSO_Get(txtSOID.Text)
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text : CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
        For i As Integer = iRow To List.ItemData.Rows.Count - 1
            CalcSM.CalcQty(List.ItemData.Rows(i), "QtyUM1")
        Next
        dgcItem.DataSource = List.ItemBind : dgcOther.DataSource = List.ItemBind
        chkIsParent.Enabled = False
        JS_WaitFormClose()
    End Sub
    Private Sub Inherit_Load(ByVal _DataID As String)
        ' Inherited rows are rebound without any CalcSM recalculation.
        JS_WaitFormShow() : List.Inherit_Get(_DataID)
        dgcItem.DataSource = List.ItemBind : dgcOther.DataSource = List.ItemBind
        JS_WaitFormClose()
    End Sub
    ''' <summary>
    ''' Called with 1 or 2 from the two commission buttons. Items are saved under a new session,
    ''' then SM_ComGet works on List.ItemData and List.ComData with that value. A failed save skips
    ''' straight to restoring the popup option.
    ''' </summary>
    Private Sub Com_Calc(ByVal _iCom As Byte)
        If Not BefSave(1) Then : Exit Sub : End If
        flpTools.Options.CloseOnOuterClick = False
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave Then : GoTo Finish : End If
        End With
        Dim FrmCom As New SM_ComGet()
        With FrmCom
            .ItemData = List.ItemData : .ComData = List.ComData
            .iCom = _iCom : .ComGet()
        End With
        ' The commission grid is rebound and its tab brought forward to show the result.
        dgcCom.DataSource = List.ComData : Me.tabDetail.SelectedTabPage = Me.pageCom
Finish:
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
