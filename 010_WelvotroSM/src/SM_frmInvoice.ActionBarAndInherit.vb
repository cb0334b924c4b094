' Drives the invoice form's action bar, header buttons and flyout tools, using `iStatus` (0 no
' record, 1 viewing, 2 adding, 3 editing) to decide what each handler may do. Add, edit, delete,
' undo and save change `iStatus`, and the action bar's `StatusChanged` handler then enables or
' locks controls for the new state. A save runs in a fixed order: validate, save the
' delivery/invoice details through `Dev`, then save the items and the header through `List` under
' the same session ID. After a successful save, posting is started on `bgrWorker`, but it runs on
' the UI thread.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.EV
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SS
Imports System.ComponentModel

Partial Public Class SM_frmInvoice
    Inherits JS_Form

    ' Dim
    Private WithEvents List As New SM_clsInvoice
    ''' <summary>
    ''' Holds the delivery, invoice and customs fields that `ClickSave` stores through `DevSave`,
    ''' the bank details set by `btnBank`, and the posting that `CallPost` runs after a save.
    ''' </summary>
    Private WithEvents Dev As New Welvotro.AP.GA_clsEntryDev
    ''' <summary>
    ''' Recalculates item amounts from the currency and rate when `btnRate` is clicked.
    ''' </summary>
    Private WithEvents CalcSM As New SM_Calc

    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        ' The rate box is editable only for a currency other than VND and only when `CanClose` is
        ' false. `StatusChanged` applies the same rule.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        ' While viewing or with no record, only the enabled state changes, so browsing records
        ' never rewrites the currency or its rate.
        If iStatus <= 1 Then Return

        ' In add or edit mode, the text is replaced with the row's `ForgID` and the rate is reset
        ' to the row's `FixedRate`. The rate falls back to 1 when no row matches.
        cmbOrglID.Text = cmbOrglID.GetColumnValue("ForgID")
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
    End Sub

    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' For a saved document (status 1) this renumbers it through a dialog. While adding, it
    ''' validates first and then generates the number. In edit mode `StatusChanged` leaves this
    ''' button disabled.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Using F As New AP_frmReID
            With F
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = cmbiData.Text
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto
                ' The new number is shown only when the dialog confirms. Cancelling keeps the old
                ' `DocumentID`.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If

            End With
            End Using
        Else
            ' `BefSave(1)` must pass before a number is generated, so that the fields the
            ' numbering reads are valid.
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    Private Overloads Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        ' Rates can only be re-applied while adding or editing.
        If iStatus <= 1 Then Exit Sub
        ' Pending grid edits are committed before recalculation, so each row's current `OrglAmt`
        ' is the starting value.
        List.ItemData.AcceptChanges()

        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value

        For Each dtrItem As DataRow In List.ItemData.Rows
            ' `IsCalculating` is true only around each single row's `CalcAmt` call, then reset
            ' before the next row.
            CalcSM.IsCalculating = True
            CalcSM.CalcAmt(dtrItem, "OrglAmt")
            CalcSM.IsCalculating = False
        Next dtrItem
    End Sub

#Region " Form event invoice "
    Private Sub btnInv_Click(sender As Object, e As EventArgs) Handles btnInv.Click
        ' When `iInvVatE` is 0, the form, series and number come from the branch setup. Otherwise
        ' the number is issued for the saved document, and only in status 1.
        If JS_SetupAP.iInvVatE = 0 Then
            SetupAD.BranchID = cmbBranchID.Text
            SetupAD.Data_Get()
            txtInvForm.Text = SetupAD.InvForm
            txtInvSeri.Text = SetupAD.InvSeri
            txtInvNo.Text = SetupAD.InvNo
        Else
            If iStatus <> 1 Then Return
            ' On success `ListEdit` runs again, as after a save, so the record reflects the issued
            ' number.
            If EV_Menu.EV_InvNo(txtMRowID.Text, cmbBranchID.Text) Then
                List.ListEdit()
            End If
        End If
    End Sub
    Private Sub btnBank_Click(sender As Object, e As EventArgs) Handles btnBank.Click
        ' `AP_ObjBank` returns the chosen bank row for the customer, or Nothing when cancelled.
        Dim dtr As DataRow = AP_ObjBank(slkObjectID.Text, txtObjectName.Text, True)
        If dtr Is Nothing Then Exit Sub

        With Dev
            .MRowID = txtMRowID.Text
            ' `DevWeigh` is cleared before `EntryDev_Set` receives the bank row's `MRowID`. The
            ' success alert appears only if that call returns true.
            .DevWeigh = ""
            If Not .EntryDev_Set(dtr.Item("MRowID")) Then Exit Sub
            JS_ShowAlert(Me, "Lưu thông tin Tài khoản ngân hàng thành công.", "Thông báo . . .")
        End With
    End Sub
#End Region

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Tool buttons work only on a saved record being viewed.
        If iStatus <> 1 Then Return
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim Task As New AP_clsTasks
                With Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                AP_ShowTaskPanel(Task)
            Case Else
                Dim FR As New JS_ParaFR
                With FR
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' With more than one row checked on the list page, the session ID is built
                    ' from all checked `MRowID`s. Otherwise it is empty and only the current
                    ' `MRowID` is used.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(FR, tabList)
        End Select
    End Sub
#Region " List and Item "
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The list's active filter is switched off before the new row is added.
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        ItemLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Before editing or deleting from the document page, the items are reloaded so they match
        ' the current header.
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad()
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The action bar tags the sender "Deny" when the action is not allowed.
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' The document ID is captured before deletion, because afterwards the bound text box shows
        ' another record.
        Dim strDel As String = txtDocumentID.Text
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' `AcceptChanges` drops the deleted row from `ListData` instead of leaving it marked
            ' Deleted.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The cursor stays at the same index, or falls back to the last row. With 5 rows and
            ' index 4 deleted, 4 remain, 4 is not less than 4, so it moves to index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' Items are reloaded here only when no record remains. Otherwise moving the position
            ' brings in the next record.
            If iStatus = 0 Then ItemLoad()
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", strDel), "Thông báo . . .")
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad()
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        Dim dtr As DataRow = List.ListPosition
        ' When the transaction type does not use approval, `iApp` on the current row is set to 3
        ' as soon as editing starts.
        If Not List.Trans.IsApp Then dtr.Item("iApp") = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Nothing is saved if validation fails. Any failed step below returns with `iStatus`
        ' unchanged, so the user stays in add or edit mode.
        If Not BefSave(0) Then Exit Sub

        With Dev
            ' A fresh session ID is created for each save. `List` reuses it at 226 so the items
            ' and header are stored under the same session as the delivery details.
            .SessionID = JS_NewID()
            .TransID = MenuAllow.MenuID
            ' `iSave` carries 2 for a new document or 3 for an edited one.
            .iSave = iStatus
            .MRowID = txtMRowID.Text
            .DevTruckID = slkDevTruckID.Text
            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevTel = txtDevTel.Text
            .DevWeigh = txtDevWeigh.Text
            .Invoice = txtInvoice.Text
            .InvForm = txtInvForm.Text
            .InvSeri = txtInvSeri.Text
            .InvNo = txtInvNo.Text
            .InvDate = cldInvDate.EditValue
            .InvName = txtInvName.Text
            .InvAddr = txtInvAddr.Text
            .InvCode = txtInvCode.Text
            .InvBuyer = txtInvBuyer.Text
            .InvMode = txtInvMode.Text
            .InvRemark = txtInvRemark.Text
            .CusNo = txtCusNo.Text
            .CusDate = cldCusDate.EditValue
            .CusNationID = cmbCusNationID.Text
            .CusText = txtCusText.Text
            .CusItem = txtCusItem.Text
            .CusTruck = txtCusTruck.Text
            If Not .DevSave() Then Exit Sub
        End With

        With List
            .SessionID = Dev.SessionID
            ' Items are saved before the header. If the item save fails, `ListSave` is never
            ' reached.
            If Not .ItemSave Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                .ListEdit()
                ' Posting is started on the worker before the items reload. `CallPost` then
                ' marshals it back to the UI thread.
                bgrWorker.RunWorkerAsync()
                ItemLoad()
                Select Case List.Trans.iMsg
                    Case 1
                        Dim FR As New JS_ParaFR
                        With FR
                            .MenuID = MenuAllow.MenuID
                            ' The message panel uses the global `JS_BranchID`, not the branch
                            ' chosen on the form.
                            .BranchID = JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP_ShowEntryMsg(FR, tabList)
                    ' A value of 2 currently shows nothing.
                    Case 2
                End Select
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the unsaved new row at the current position. The status
                ' falls to 0 when no rows are left.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                ' Undoing an edit restores every pending change in `ListData` before reloading the
                ' record.
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        ' Items are reloaded after any undo so the grid matches the restored header.
        ItemLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' temp
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ' interface
        dgcList.Enabled = CanClose
        ' The data-type combo stays locked unless dual mode is on. Nothing here re-enables it.
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False

        'Doc
        txtDevAddr.Enabled = Not CanClose
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        btnBank.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)
        ' The invoice button is enabled in two cases. While adding it needs `iInvVatE` = 0, to
        ' fill from the branch setup. While viewing it needs `iInvVatE` > 1, to issue the number.
        ' It is off in every other case.
        btnInv.Enabled = If(iStatus = 2 AndAlso JS_SetupAP.iInvVatE = 0, True, If(iStatus = 1 AndAlso JS_SetupAP.iInvVatE > 1, True, False))
        ' Invoice fields can be typed only when `CanClose` is false and `iInvVatE` is not 1. The
        ' series, number and date follow the form field.
        txtInvForm.Enabled = Not CanClose AndAlso JS_SetupAP.iInvVatE <> 1
        txtInvSeri.Enabled = txtInvForm.Enabled
        txtInvNo.Enabled = txtInvForm.Enabled
        cldInvDate.Enabled = txtInvForm.Enabled
        JS_FindBar1.Enabled = CanClose

        btnRate.Enabled = Not CanClose
        btnAutoID.Enabled = False

        ' item
        With dgvItem
            ' Items are read-only unless adding or editing. Rows can be deleted, but never added,
            ' through the grid.
            .OptionsBehavior.ReadOnly = IIf(iStatus <= 1, True, False)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' The filter and sorting are cleared on every status change so all item rows are shown
            ' in stored order.
            .ActiveFilter.Clear() : .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                ' In view mode renumbering depends on the branch's `IsEdit` column, which defaults
                ' to 0 (disabled).
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' The document number is typed only when the transaction is not auto-numbered.
                ' Focus goes to the first editable field.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                If txtDocumentID.Enabled Then
                    Me.txtDocumentID.Focus()
                Else
                    Me.cldDocumentDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                cmbPaymentID.Enabled = Not AP_Shared.SetupDM.IsDenyTerm
                ' In edit mode this overrides the earlier rate rule. The rate is editable for any
                ' non-VND currency regardless of `CanClose`.
                nudOrglRate.Enabled = Not cmbOrglID.Text.Equals("VND")
                ' Once a document is saved, its customer, currency, debt customer and number are
                ' locked during edits.
                slkObjectID.Enabled = False
                cmbOrglID.Enabled = False
                slkDebtObjID.Enabled = False
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select

        ' `LockInvoiced` runs last, so none of the assignments above overwrite what it sets.
        LockInvoiced()
    End Sub
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' set flyout
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Tool buttons are enabled as the flyout opens. Loading an SI needs add or edit mode,
            ' debt balance needs any record, and e-invoice printing needs a saved record, print
            ' permission and `iInvVatE` > 0.
            txtSIID.Enabled = iStatus >= 2 : btnSIID.Enabled = iStatus >= 2
            btnDebtBal.Enabled = iStatus >= 1
            btnInvE.Enabled = iStatus = 1 AndAlso MenuAllow.IsPrt AndAlso JS_SetupAP.iInvVatE > 0
            txtSIID.Focus()
        End If
    End Sub
    Private Sub btnInvE_Click(sender As Object, e As EventArgs) Handles btnInvE.Click
        ' These checks repeat the enable rule from `CustomHeaderButtonClick`, so the handler
        ' refuses to run even if it is called while the button is disabled.
        If iStatus <> 1 Then Exit Sub
        If JS_SetupAP.iInvVatE = 0 Then Exit Sub
        If Not MenuAllow.IsPrt Then Exit Sub

        If EV_Menu.EV_InvPrint(MenuAllow.Clone, txtMRowID.Text, cmbBranchID.Text) Then
            List.ListEdit()
        End If
    End Sub
    Private Sub btnDebtBal_Click(sender As Object, e As EventArgs) Handles btnDebtBal.Click
        ' Validation runs only in add or edit mode. A record being viewed opens the balance
        ' directly.
        If iStatus > 1 AndAlso Not BefSave(1) Then Exit Sub
        ' Outer-click closing is turned off while the modal dialog is open, so clicks inside it
        ' leave the flyout open. It is restored afterwards.
        flpTools.Options.CloseOnOuterClick = False
        Using Form As New AP_frmDebtBal
            With Form
                .TransID = MenuAllow.MenuID
                .BranchID = cmbBranchID.Text
                .iData = cmbiData.Text
                .DebtObjID = slkDebtObjID.Text
                .DebtObjName = slkDebtObjID.GetColumnValue("ObjectName1")
                .DebtAcctID = "%"
                .RefDate = cldDocumentDate.DateTime
                .IsBal = True
                .IsViewOnly = True
                If .ShowDialog = DialogResult.OK Then

                End If
            End With
        End Using
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#Region " bom SIID "
    Private Sub btnSIID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSIID.Click
        If Not BefSave(1) Then Exit Sub
        ' `JS_ErrorValidate` returns true when `txtSIID` fails the check, and loading stops there.
        If JS_ErrorValidate(txtSIID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' The typed SI number is used directly as the session ID for loading.
        List.SessionID = txtSIID.Text
        SI_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtSIID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSIID.ButtonClick
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Using Form As New SM_frmInvoiceGSI
        With Form
            .iData = cmbiData.Text
            .ObjectID = slkObjectID.Text
            .DebtObjID = slkDebtObjID.Text
            .OrglID = cmbOrglID.Text
            .SIDate = cldDocumentDate.DateTime
            ' Only a confirmed pick fills the SI number and session and loads its data.
            If .ShowDialog(Me) = DialogResult.OK Then
                txtSIID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                SI_Load()
            End If
        End With
        End Using
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtSIID_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSIID.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Pressing Enter in the box runs the same path as the load button.
        btnSIID_Click(btnSIID, New System.EventArgs())
    End Sub
    Private Sub SI_Load()
        JS_WaitFormShow()

        ' The header info and then the items are read for the SI. The item grid is rebound to
        ' `List.ItemData` afterwards.
        List.InfoSI_Get(txtSIID.Text)
        List.ItemSI_Get()
        dgcItem.DataSource = List.ItemData
        ' The customer, currency and debt customer are locked once SI items are loaded, since the
        ' loaded lines belong to them.
        slkObjectID.Enabled = False
        cmbOrglID.Enabled = False
        slkDebtObjID.Enabled = False

        JS_WaitFormClose()
    End Sub
#End Region
#End Region

    Private Sub RunWorkerStart(sender As Object, e As DoWorkEventArgs) Handles bgrWorker.DoWork
        ' `DoWork` runs on a pool thread, so `CallPost` has to re-dispatch itself to the UI
        ' thread.
        CallPost()
    End Sub
    ''' <summary>
    ''' A parameterless delegate that lets `CallPost` pass itself to `Invoke`.
    ''' </summary>
    Delegate Sub CallBack()
    Private Sub CallPost()
        ' On the worker thread `InvokeRequired` is true. `Invoke` blocks until `CallPost` has
        ' re-run on the UI thread, which takes the else branch.
        If InvokeRequired Then
            Dim cb As New CallBack(AddressOf CallPost)
            If cb Is Nothing Then Return
            Me.Invoke(cb)
        Else
            JS_WaitFormClose()
            Try
                ' The current list row, the record just saved, is posted. Any error is shown in a
                ' message box rather than ending the worker.
                Dev.EntryPost(List.ListPosition)
            Catch ex As Exception
                XtraMessageBox.Show(Me, ex.Message, "Thông báo . . .")
            End Try
        End If
    End Sub
End Class
