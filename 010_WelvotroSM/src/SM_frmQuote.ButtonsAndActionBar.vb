' Handles the quote form's buttons, action bar and detail tools popup: adding, editing, saving,
' deleting, undoing and copying quotes, plus item-level helpers for rate recalculation, pricing,
' discounts, balances and Excel import. Nearly every handler is gated on iStatus, which these
' handlers set to 0 when the list is empty, 1 while a saved record is shown, 2 while adding and 3
' while editing; the StatusChanged handler then locks or unlocks controls and grids. Item
' recalculation always goes through CalcSM: OrglID and OrglRate are first copied from the currency
' controls, then CalcQty is called per row of List.ItemData with the name of the field treated as
' changed. Option Compare Text makes = and Select Case string matches, such as the button Tag
' cases, case-insensitive, while String.Equals calls stay exact.
Option Compare Text
Imports Welvotro.AP.AP_Shared
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Common
Imports Welvotro.CL
Imports Welvotro.AP.Func
Imports Welvotro.AP
Imports Welvotro.Libs
Partial Public Class SM_frmQuote
    Inherits JS_Form
#Region "Việc nhỏ"
    ''' <summary>
    ''' On a saved record (iStatus 1) the dialog renumbers the document and the new number is
    ''' written back only when it returns OK; while adding or editing the form is validated with
    ''' BefSave(1) and SetAutoID(True) generates the number instead.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            With New AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldQuoteDate.DateTime
                .EntryID1 = txtQuoteID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog = Windows.Forms.DialogResult.OK Then txtQuoteID.Text = .EntryID2
                .Dispose()
            End With
        Else
            If Not BefSave(1) Then Return
            SetAutoID(True)
        End If
    End Sub
    ''' <summary>
    ''' Only while adding or editing. Each row is recalculated as if OrglAmt changed, so a new
    ''' nudOrglRate value reaches every line; IsCalculating is raised and lowered around each single
    ''' row here, unlike btnCalc, which holds it for the whole loop.
    ''' </summary>
    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        If iStatus < 2 Then Return
        ' Commits pending item edits, so every item row is marked unchanged before the
        ' recalculation loop runs.
        List.ItemData.AcceptChanges()
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
        For Each R As DataRow In List.ItemData.Rows
            CalcSM.IsCalculating = True
            CalcSM.CalcQty(R, "OrglAmt")
            CalcSM.IsCalculating = False
        Next
    End Sub
    ''' <summary>
    ''' Only on a saved record: a signer is picked for the customer, and txtSNSigner shows it only
    ''' if List.ListSign accepts the chosen row's RowID.
    ''' </summary>
    Private Sub btnObjSign_Click(sender As Object, e As EventArgs) Handles btnObjSign.Click
        If iStatus <> 1 Then Return
        Dim R As DataRow = AP_ObjSigner(slkObjectID.Text, txtObjectName1.Text, True)
        If Not R Is Nothing Then
            With List
                If .ListSign(R("RowID")) Then txtSNSigner.Text = R("SNSigner")
            End With
        End If
    End Sub
    ''' <summary>
    ''' Any state except an empty list fills the delivery fields from the picked address;
    ''' List.ListAddr runs only for a saved record, so while adding or editing only the form fields
    ''' change.
    ''' </summary>
    Private Sub btnAddr_Click(sender As Object, e As EventArgs) Handles btnAddr.Click
        If iStatus < 1 Then Return
        Dim R As DataRow = AP_ObjAddr(slkObjectID.Text, txtObjectName1.Text, True)
        If R Is Nothing Then Return
        txtDevAddr.Text = R("Addr")
        txtDevReceiver.Text = R("Name")
        txtDevTel.Text = R("Tel")
        txtDevAddrID.Text = R("MRowID")
        If iStatus <> 1 Then Return
        List.ListAddr(R("MRowID"))
    End Sub
    Private Sub btnContent_Click(sender As Object, e As EventArgs) Handles btnContent.Click
        If iStatus <> 1 Then Return
        With New AP_frmContent
            .MenuAllow = MenuAllow.Clone
            .Content.TransID = MenuAllow.MenuID
            .Content.MRowID = txtMRowID.Text
            .Content.DocID = txtQuoteID.Text
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Recalculates every item row as if QtyUM1 changed, keeping IsCalculating true across the
    ''' whole loop, then refreshes the grid's summary totals, which the per-row calls do not do.
    ''' </summary>
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus < 2 Then Return
        List.ItemData.AcceptChanges()
        CalcSM.IsCalculating = True
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
        For Each R As DataRow In List.ItemData.Rows
            CalcSM.CalcQty(R, "QtyUM1")
        Next
        CalcSM.IsCalculating = False
        dgbItem.UpdateSummary()
    End Sub
    ''' <summary>
    ''' The Tag picks the action, matched case-insensitively under Option Compare Text; "Task" and
    ''' the default print/entry case need a saved record, while "Setup" and "UDS" run in any state.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Return
                Dim TaskSQ As New AP_clsTasks
                With TaskSQ
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtQuoteID.Text
                End With
                AP_ShowTaskPanel(TaskSQ)
            Case "Setup"
                Dim _Frm As New SM_frmFrameworkSQ
                _Frm.MenuAllow = MenuAllow.Clone
                _Frm.ShowDialog()
                ' Frw is reloaded only when the setup dialog reports a change, which avoids a
                ' reload after a dialog that was only viewed.
                If _Frm.IsChanged Then Frw.DataLoad()
                _Frm.Dispose()
            Case "UDS"
                With New AP_frmDefaultStore
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                    .Dispose()
                End With
            Case Else
                If iStatus <> 1 Then Return
                Dim Para As New JS_ParaFR
                With Para
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' A multi-document session is built only when the list tab is shown and more
                    ' than one row is checked; otherwise SessionID is left empty and the panel is
                    ' given only MRowID.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(Para, tabList)
        End Select
    End Sub
#End Region
    #Region "[01] - Toolbar"
    ''' <summary>
    ''' The list grid's active filter is turned off and iStatus set to 2 before ListAdd and
    ''' DetailLoad, so both run in adding mode; SetActionBar then refreshes the toolbar for that
    ''' mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag from the action bar cancels the delete.
        If sender.Tag.Equals("Deny") Then Return
        ' The number is captured first because after removal the bound text box shows another
        ' record, and the alert must name the deleted one.
        Dim _QuoteID As String = txtQuoteID.Text
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            ' Status falls back to 0 when the last record was deleted, otherwise to viewing.
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The cursor keeps the old index when a row still exists there, else moves to the last
            ' row; for example deleting index 2 of 5 leaves position 2 showing the former index 3,
            ' while deleting index 4 of 5 gives count 4, so MoveLast lands on index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then DetailLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", _QuoteID), "Thông báo . . .")
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' A "Deny" tag cancels the edit before any state changes.
        If sender.Tag.Equals("Deny") Then Return
        List.ListEdit()
        iStatus = 3
        'Kiểm tra dữ liệu được tạo duyệt gián tiếp
        Dim R As DataRow = List.ListPosition
        ' When the transaction type lacks IsApp, the current row's iApp is set to 3 as soon as
        ' editing starts.
        If Not List.Trans.IsApp Then R("iApp") = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print session combines the rows selected in the list grid with the current record's
        ' MRowID.
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Saving is a fixed chain on List, each step under the same fresh SessionID: items, detail
        ' reload, error check, ItemSPR_Get, ComSave, then ListSave; the first failure stops the
        ' chain and leaves the form in its editing state.
        If Not BefSave(0) Then Return
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Return
            DetailLoad(True)
            If .HasErrors Then Return
            If Not .ItemSPR_Get() Then Return
            If Not .ComSave() Then Return
            If .ListSave() Then
                ' After a successful save the form returns to viewing and ListEdit runs again;
                ' iMsg 1 then opens the entry message panel, while 2 simply ends like any other
                ' value.
                iStatus = 1
                .ListEdit()
                Select Case List.Trans.iMsg
                    Case 1
                        Dim Para As New JS_ParaFR
                        With Para
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP_ShowEntryMsg(Para, tabList)
                    Case 2
                        Return
                End Select
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo of an add removes the unsaved new row at the current position and drops to status 0
        ' if nothing remains; undo of an edit rejects all pending list changes and returns to
        ' viewing. DetailLoad(False) runs whatever the status was.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad(False)
    End Sub
    ''' <summary>
    ''' Runs on every status change; all filters and sorts on both item bands are cleared each time,
    ''' and the bands are writable only while adding or editing.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        'Control
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ControlLock()
        'Grid
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnCalc.Enabled = Not CanClose
        btnRate.Enabled = Not CanClose
        ' The rate box stays disabled for an exact "VND" currency code regardless of status,
        ' because Equals does not follow Option Compare Text.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        'Band Item
        With dgbItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        'Band Com
        With dgbOther
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        'Tab
        Select Case iStatus
            Case 1
            Case 2 'Thêm mới
                tabList.SelectedTabPage = pageDoc
                ' When numbering is automatic the number box is disabled and focus moves to the
                ' date instead.
                txtQuoteID.Enabled = Not List.Trans.IsAuto
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                If txtQuoteID.Enabled Then
                    txtQuoteID.Focus()
                Else
                    cldQuoteDate.Focus()
                End If
            Case 3 'Chỉnh sữa
                tabList.SelectedTabPage = pageDoc
                ' When the action bar reports an Inherited count above zero, branch, customer and
                ' currency are locked while editing; the number can never be changed while
                ' editing.
                If JS_ActionBar1.Info.Inherited > 0 Then
                    cmbBranchID.Enabled = False
                    slkObjectID.Enabled = False
                    cmbOrglID.Enabled = False
                End If
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                txtQuoteID.Enabled = False
                cldQuoteDate.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' Menu items and the N shortcut below both lead to Copy.
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N : Copy()
        End Select
    End Sub
    ''' <summary>
    ''' Copy needs the Add right and an existing record; it switches to adding mode, copies the
    ''' current quote, then clears each item's RowID and unlocks it so the copied lines are not tied
    ''' to the source rows.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Return
        If iStatus <= 0 Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        For Each Obj As Object In List.ItemData.Rows
            ' Rows are handled late-bound through Object, so Item and EndEdit are resolved at run
            ' time.
            With Obj
                .Item("RowID") = ""
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub
    Private Sub tabEntry_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Reload" 'Tải dữ liệu
                ' Reload refreshes the item lookup data and then the form's own item data, in that
                ' order.
                Dim slkItem As New CL_slkItemList
                slkItem.DataLoad()
                Item_DataLoad()
        End Select
    End Sub
#End Region
#Region "[02] - Detail"
    ''' <summary>
    ''' The button toggles the tools popup; the tool buttons' enabled states are set only when it
    ''' opens. Balance views need a record, Excel and multi-entry need adding or editing, and price
    ''' and discount also need their sales setup switches.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True 'Đóng popup khi nhấn ra ngoài
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnItemBal.Enabled = iStatus >= 1
            btnDebtBal.Enabled = iStatus >= 1
            btnExcel.Enabled = iStatus > 1
            btnMulti.Enabled = iStatus > 1
            btnCom1.Enabled = Not CanClose
            btnCom2.Enabled = Not CanClose
            btnPrice.Enabled = Not CanClose AndAlso AP_Shared.SetupSM.IsUseSPM
            btnDis.Enabled = Not CanClose AndAlso AP_Shared.SetupSM.IsUseSPD
        End If
    End Sub
    Private Sub btnCom1_Click(sender As Object, e As EventArgs) Handles btnCom1.Click
        Com_Calc(1)
    End Sub
    Private Sub btnCom2_Click(sender As Object, e As EventArgs) Handles btnCom2.Click
        Com_Calc(2)
    End Sub
    ''' <summary>
    ''' While adding or editing, the items are saved under a fresh session first, so the balance
    ''' view covers unsaved lines; on a saved record its MRowID serves as the session.
    ''' </summary>
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If Not List.ItemSave() Then Return
        Else
            List.SessionID = txtMRowID.Text
        End If
        ' Outer-click closing is turned off while the dialog is open so clicks inside it do not
        ' close the popup, then turned back on; the other tool handlers repeat this pattern.
        flpTools.Options.CloseOnOuterClick = False
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnDebtBal_Click(sender As Object, e As EventArgs) Handles btnDebtBal.Click
        ' Validation runs only while adding or editing; the dialog is view-only, so its result is
        ' ignored.
        If iStatus > 1 AndAlso Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        Using Frm As New AP_frmDebtBal
            With Frm
                .TransID = MenuAllow.MenuID
                .BranchID = cmbBranchID.Text
                .iData = 1
                .DebtObjID = slkObjectID.Text
                .DebtObjName = slkObjectID.GetColumnValue("ObjectName1", "")
                .DebtAcctID = "%"
                .RefDate = cldQuoteDate.DateTime
                .IsBal = True
                .IsViewOnly = True
                If .ShowDialog() = DialogResult.OK Then
                End If
            End With
        End Using
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' The items are saved under a fresh session, prices are fetched, and each row is recalculated
    ''' from UnitUM before both grids are rebound; if ItemSave fails, the popup stays open and
    ''' nothing changes.
    ''' </summary>
    Private Sub btnPrice_Click(sender As Object, e As EventArgs) Handles btnPrice.Click
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        With List
            .SessionID = JS_NewID()
            If .ItemSave() Then
                .ItemSPM_Get()
                CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
                For Each R As DataRow In List.ItemData.Rows
                    CalcSM.CalcQty(R, "UnitUM")
                Next
                dgcItem.DataSource = List.ItemBind
                dgcOther.DataSource = List.ItemBind
                flpTools.HidePopup()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnDis_Click(sender As Object, e As EventArgs) Handles btnDis.Click
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        With List
            .SessionID = JS_NewID()
            If .ItemSave() Then
                'Lấy chiết khấu
                With New SM_frmMatrixDisGet
                    .TransID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .SMDate = cldQuoteDate.DateTime
                    .ObjectID = slkObjectID.Text
                    .ObjectName = txtObjectName1.Text
                    .SessionID = List.SessionID
                    ' On OK, discounts are loaded, then any unselected C12 line whose ItemID,
                    ' ColorID and SizeID all match an item row sets that row's BaseAmtDis to 0
                    ' before the row is recalculated.
                    If .ShowDialog = DialogResult.OK Then
                        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
                        List.ItemSDM_Get()
                        For Each R As DataRow In List.ItemData.Rows
                            For Each R12 As DataRow In .DataC12.Rows
                                If Not CBool(R12("Selected")) Then
                                    With R
                                        ' Continue For here skips to the next C12 line, since it
                                        ' is the innermost loop.
                                        If Not .Item("ItemID").Equals(R12("ItemID")) Then Continue For
                                        If Not .Item("ColorID").Equals(R12("ColorID")) Then Continue For
                                        If Not .Item("SizeID").Equals(R12("SizeID")) Then Continue For
                                        .Item("BaseAmtDis") = 0
                                    End With
                                End If
                            Next
                            CalcSM.CalcQty(R, "BaseAmtDis")
                        Next
                        dgcItem.DataSource = List.ItemBind
                        dgcOther.DataSource = List.ItemBind
                        ' Earlier discount lines labelled C03 are removed first, so repeated runs
                        ' do not stack them.
                        JS_DelRow(List.ItemData, "Label", "C03", 4)
                        Dim iRow As Integer = -1
                        For Each R3 As DataRow In .DataC03.Rows
                            ' Each selected C03 discount becomes a new item line, labelled C03 so
                            ' the next run removes it.
                            If Not R3("Selected") Then Continue For
                            Dim NewRow As DataRow = ItemAdd()
                            With NewRow
                                ' The grid row handle of the new line is looked up; if the line is
                                ' not shown in the grid, the item is set on the row directly.
                                iRow = dgbItem.GetRowHandle(List.ItemData.Rows.IndexOf(NewRow))
                                If iRow >= 0 Then
                                    dgbItem.SetRowCellValue(iRow, "ItemID", R3("ItemID"))
                                Else
                                    .Item("ItemID") = R3("ItemID")
                                End If
                                ' The discount is stored as a negative amount, so a BaseAmtDis of
                                ' 50000 gives a line with BaseAmt -50000, which reduces the quote
                                ' total.
                                .Item("BaseAmt") = -1 * R3("BaseAmtDis")
                                .Item("Remark2") = R3("MatrixID")
                                .Item("Label") = "C03"
                            End With
                            CalcSM.CalcQty(NewRow, "BaseAmt")
                        Next
                    End If
                    .Dispose()
                End With
                flpTools.HidePopup()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        Dim _FrmExcel As New Welvotro.Libs.AP_ImportExcel
        With _FrmExcel
            ' The import template name is the menu ID followed by "D.xlsx".
            .Excel = String.Concat(MenuAllow.MenuID, "D.xlsx")
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Any error during the import jumps to Err_; on success execution also falls
                ' through to Err_, so the wait form is closed on both paths and the message
                ' appears only when an error was raised.
                On Error GoTo Err_
                JS_WaitFormShow()
                List.ItemExcel()
                CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                CalcSM.OrglCalc.OrglRate = nudOrglRate.Value
                For Each R As DataRow In List.ItemData.Rows
                    CalcSM.CalcQty(R, "OrglAmt")
                Next
                dgcItem.DataSource = List.ItemBind
                dgcOther.DataSource = List.ItemBind
                flpTools.HidePopup()
Err_:
                JS_WaitFormClose()
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Thông báo . . .")
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
