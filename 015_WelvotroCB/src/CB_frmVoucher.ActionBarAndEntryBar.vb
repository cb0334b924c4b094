' Drives the voucher form's action bar, list and document tabs, currency amount fields, tool
' flyouts and entry-status flyout. The form-wide iStatus value selects the behaviour: 0 means the
' list is empty, 1 means browsing a saved voucher, 2 means adding and 3 means editing. The
' action-bar handlers move between these states, and the StatusChanged handler applies the
' matching enabled, read-only and focus settings. The rate, original amount and base amount fields
' recalculate each other through Calc.OrglCalc only while adding or editing. A shared
' IsCalculating flag stops one field's write-back from re-entering another field's handler. Option
' Compare Text makes = and Select Case string matches case-insensitive here, while .Equals calls
' stay ordinal.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.Utils.Win
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.AP
Imports Welvotro.Libs


Partial Public Class CB_frmVoucher
    Inherits JS_Form

#Region "AddUpdate"

    ''' <summary>
    ''' Reloads the detail grid's DebtObjID editor after the object list refreshes, so detail rows
    ''' can pick from the same objects. This happens only while adding or editing.
    ''' </summary>
    Private Sub cmbObjectID_AftRefresh() Handles cmbObjectID.AftRefresh
        If iStatus <= 1 Then Exit Sub
        Dim lue As JS_ComboX = TryCast(dgvDetail.Columns("DebtObjID").ColumnEdit, JS_ComboX)
        lue.ReLoad()
    End Sub

#Region "Calc"

    ''' <summary>
    ''' Recomputes the base amount from the current rate and original amount with Calc(1). The flag
    ''' is raised before nudBaseAmt is written, so the base amount handler triggered by that write
    ''' exits at once instead of recalculating the rate.
    ''' </summary>
    Private Sub nudOrglRate_ValueChanged(sender As Object, e As EventArgs) Handles nudOrglRate.ValueChanged
        If iStatus <= 1 Then Exit Sub
        If Calc.IsCalculating Then Exit Sub
        Calc.IsCalculating = True
        With Calc.OrglCalc
            .OrglID = cmbOrglID.Text
            .OrglRate = nudOrglRate.Value
            .OrglAmt = nudOrglAmt.Value
            .BaseAmt = nudBaseAmt.Value
            .Calc(1)
            nudBaseAmt.Value = .BaseAmt
        End With
        Calc.IsCalculating = False
    End Sub

    ''' <summary>
    ''' Follows the same Calc(1) path as a rate change. Editing the original amount therefore also
    ''' rewrites the base amount.
    ''' </summary>
    Private Sub nudOrglAmt_ValueChanged(sender As Object, e As EventArgs) Handles nudOrglAmt.ValueChanged
        If iStatus <= 1 Then Exit Sub
        If Calc.IsCalculating Then Exit Sub
        Calc.IsCalculating = True
        With Calc.OrglCalc
            .OrglID = cmbOrglID.Text
            .OrglRate = nudOrglRate.Value
            .OrglAmt = nudOrglAmt.Value
            .BaseAmt = nudBaseAmt.Value
            .Calc(1)
            nudBaseAmt.Value = .BaseAmt
        End With
        Calc.IsCalculating = False
    End Sub


    ''' <summary>
    ''' Runs Calc(2) in the opposite direction: the typed base amount is kept and only the rate is
    ''' written back. The IsCalculating flag stops that rate write from recalculating the base
    ''' amount in turn.
    ''' </summary>
    Private Sub nudBaseAmt_ValueChanged(sender As Object, e As EventArgs) Handles nudBaseAmt.ValueChanged
        If iStatus <= 1 Then Exit Sub
        If Calc.IsCalculating Then Exit Sub
        Calc.IsCalculating = True
        With Calc.OrglCalc
            .OrglID = cmbOrglID.Text
            .OrglRate = nudOrglRate.Value
            .OrglAmt = nudOrglAmt.Value
            .BaseAmt = nudBaseAmt.Value
            .Calc(2)
            nudOrglRate.Value = .OrglRate
        End With
        Calc.IsCalculating = False
    End Sub

    ''' <summary>
    ''' Tab or Enter in the original amount jumps straight to column 1 of the detail grid, but only
    ''' when the base amount field is disabled. Otherwise the key leaves focus to reach nudBaseAmt,
    ''' whose own handler makes the jump.
    ''' </summary>
    Private Sub nudOrglAmt_KeyDown(sender As Object, e As KeyEventArgs) Handles nudOrglAmt.KeyDown
        If nudBaseAmt.Enabled = True Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                dgvDetail.IsEnterFocus = True
                dgvDetail.SetFocusCol = 1
                dgcDetail.SetFocus()
        End Select
    End Sub

    Private Sub nudBaseAmt_KeyDown(sender As Object, e As KeyEventArgs) Handles nudBaseAmt.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                dgvDetail.IsEnterFocus = True
                dgvDetail.SetFocusCol = 1
                dgcDetail.SetFocus()
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Reloads the detail when the bound MRowID changes while browsing on the document tab. The
    ''' AutoID button stays usable only in browse mode with edit permission.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        btnAutoID.Enabled = (iStatus = 1 AndAlso MenuAllow.IsEdit)
        DetailLoad(False)
    End Sub

    ''' <summary>
    ''' The list's active filter stays on only while not adding or editing. Turning it off on the
    ''' document tab, and in ClickAdd, keeps a row being edited from being hidden by the filter.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name : dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
        End Select
    End Sub

    ''' <summary>
    ''' Sets iStatus to 1 when the list has rows and 0 when it is empty, whenever new list data is
    ''' bound.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' In browse mode this opens the renumbering dialog for the saved voucher and takes its new ID
    ''' only on OK. While adding or editing, it generates an ID after BefSave(1) passes.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim frm As New AP_frmReID
            With frm
                .TransID = MenuAllow.MenuID
                .TransName = Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtDocumentID.Text
                .MaxLen = txtDocumentID.Properties.MaxLength
                If .ShowDialog.Equals(DialogResult.OK) Then txtDocumentID.Text = .EntryID2
            End With
        Else
            If BefSave(1) = False Then Exit Sub
            SetAutoID()
        End If
    End Sub

    ''' <summary>
    ''' A VND voucher always gets rate 1. Other currencies take the rate fetched for the chosen cash
    ''' account, branch and data set. Writing nudOrglRate then fires its ValueChanged handler, which
    ''' recalculates the base amount when editing.
    ''' </summary>
    Private Sub btnOrglRate_Click(sender As Object, e As EventArgs) Handles btnOrglRate.Click
        If BefSave(1) = False Then Exit Sub
        If cmbOrglID.Text.Equals("VND") Then
            nudOrglRate.Value = 1
        Else
            Dim taskBal As New CB_clsInstantBal
            With taskBal
                .MRowID = txtMRowID.Text
                .CashAcctID = cmbCashAcctID.Text
                .BranchID = cmbBranchID.Text
                .iData = cmbiData.Text
                .DataGet()
                nudOrglRate.Value = .OrglRate
            End With
        End If
    End Sub

    ''' <summary>
    ''' AcceptChanges commits pending grid edits so every detail row is read with its current
    ''' values. Only rows posted to the selected cash account are summed.
    ''' </summary>
    Private Sub btnSum_Click(sender As Object, e As EventArgs) Handles btnSum.Click
        Dim DebitPst As Decimal = 0, AmtPst As Decimal = 0
        List.DetailData.AcceptChanges()
        For Each r As DataRow In List.DetailData.Rows
            If r("AccountID").Equals(cmbCashAcctID.Text) = True Then
                ' For CR and BR the cash side is the debit; for other transactions it is the
                ' credit. An original amount adds when the cash side is non-zero and subtracts
                ' otherwise. Example for CR: row Debit 100, OrglAmt 4 gives 100 and 4. A second
                ' row with Credit 30, OrglAmt 1 leaves DebitPst 70 and AmtPst 3.
                If {"CR", "BR"}.Contains(List.Trans.TransID) Then
                    DebitPst = DebitPst + r("Debit") - r("Credit")
                    If r("Debit") <> 0 Then
                        AmtPst += r("OrglAmt")
                    Else
                        AmtPst -= r("OrglAmt")
                    End If
                Else
                    DebitPst = DebitPst + r("Credit") - r("Debit")
                    If r("Credit") <> 0 Then
                        AmtPst += r("OrglAmt")
                    Else
                        AmtPst -= r("OrglAmt")
                    End If
                End If
            End If
        Next
        ' In VND the original amount equals the base amount. While editing, writing nudOrglAmt
        ' first recalculates the base amount. Writing nudBaseAmt afterwards replaces it with
        ' DebitPst and recalculates the rate through Calc(2).
        If cmbOrglID.Text.Equals("VND") Then AmtPst = DebitPst
        nudOrglAmt.Value = AmtPst
        nudBaseAmt.Value = DebitPst
    End Sub

    ''' <summary>
    ''' Forces the Calc(1) base amount recalculation on demand. It skips the status check and the
    ''' IsCalculating guard that the ValueChanged handlers use.
    ''' </summary>
    Private Sub btnBase_Click(sender As Object, e As EventArgs) Handles btnBase.Click
        With Calc.OrglCalc
            .OrglID = cmbOrglID.Text
            .OrglRate = nudOrglRate.Value
            .OrglAmt = nudOrglAmt.Value
            .BaseAmt = nudBaseAmt.Value
            .Calc(1)
            nudBaseAmt.Value = .BaseAmt
        End With
    End Sub

    ''' <summary>
    ''' Works only on a saved voucher in browse mode. The "Task" button opens the task panel for
    ''' this voucher. Any other button toggles the entry-status flyout, which is reloaded for the
    ''' current branch and MRowID each time it opens.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim taskPanel As New AP_clsTasks
                With taskPanel
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                Func.AP_ShowTaskPanel(taskPanel)
            Case Else
                If FlyoutPanel.IsPopupOpen Then
                    FlyoutPanel.HidePopup()
                Else
                    FlyoutPanel.ShowPopup()
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .DataLoad()
                    End With
                End If
        End Select
    End Sub

    ''' <summary>
    ''' iStatus is set to 2 before the new row is added and the detail is loaded, so handlers fired
    ''' during that load already see add mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A "Deny" tag on the sender means the delete is refused. After a successful delete the row is
    ''' taken out of the binding and the deletion is committed. Position stays at the same index if
    ''' a row remains there, or moves to the last row. Example: deleting index 4 of 5 leaves Count
    ''' 4, so MoveLast selects index 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Vouchers whose transaction type does not use approval get iApp 3 on the row being edited.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit() : iStatus = 3
        With List.ListPosition()
            If List.Trans.IsApp = False Then .Item("iApp") = 3
        End With
    End Sub

    ''' <summary>
    ''' With at most one selected list row, or on the document tab, the current voucher's MRowID is
    ''' printed. Otherwise an empty MRowID is passed to ListPrt together with the list grid.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then MRowID = txtMRowID.Text
        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.ListPrint(cmbOrglID.Text)
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' The steps must run in this order, and each one stops the save on failure. First BefSave(0)
    ''' validates. Then a fresh session ID is created and the detail is saved and reloaded, stopping
    ''' if it has errors. The Dev save runs with that same session ID and the add or edit state. The
    ''' header save runs last and returns the form to browse mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If .DetailSave() = False Then Exit Sub
            DetailLoad(True)
            If .HasErrors Then Exit Sub
        End With

        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iSave = iStatus
            If .DevSave = False Then Exit Sub
        End With

        With List
            If .ListSave Then
                iStatus = 1
                If List.Trans.IsMsg Then
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .OnMsgClicked()
                    End With
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Undoing an add removes the unsaved row; ListCount still includes it, so more than 1 means
    ''' saved rows remain. Undoing an edit restores the original values with RejectChanges. If the
    ''' position did not move, the detail is reloaded directly; otherwise the old position is
    ''' restored.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                If List.ListCount() > 1 Then iStatus = 1 Else iStatus = 0
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then DetailLoad(False) Else List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    ''' <summary>
    ''' The list grid and find bar are usable only when CanClose is true. The detail and VAT grids
    ''' are read-only unless adding or editing. The bank account number can be changed only on BP
    ''' vouchers while adding or editing.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        dgcList.Enabled = CanClose
        If SetupAP.IsDual = False Then cmbiData.Enabled = False
        JS_FindBar1.Enabled = CanClose
        nudOrglRate.Enabled = nudOrglRate.Enabled
        nudBaseAmt.Enabled = nudOrglRate.Enabled
        btnAutoID.Enabled = False
        btnObjBank.Enabled = (iStatus = 1 AndAlso MenuAllow.IsEdit)
        cmbBankAcnoID.Enabled = (List.Trans.TransID.Equals("BP") AndAlso iStatus > 1)

        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear() : .ClearSorting()
        End With

        With dgvVat
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear() : .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                ' In browse mode, AutoID follows the IsEdit column of the selected branch.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")

            Case 2
                tabList.SelectedTabPage = pageDoc

                btnAutoID.Enabled = True
                ' Auto-numbered transactions lock the document ID, so focus starts on the date
                ' instead.
                txtDocumentID.Enabled = Not (List.Trans.IsAuto)
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If
            Case 3

                tabList.SelectedTabPage = pageDoc

                txtDocumentID.Enabled = False : cldDocumentDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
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
    ''' Copying works only from a saved voucher in browse mode and switches to add mode. Each copied
    ''' detail row has its RowID, InvRank and iLocked values reset, so it carries no identity, rank
    ''' or lock from the source rows.
    ''' </summary>
    Private Sub Copy()
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        For i As Integer = 0 To List.DetailData.Rows.Count - 1
            With List.DetailData.Rows(i)
                .Item("RowID") = ""
                .Item("InvRank") = 0
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub

#Region "EntryBar"

    ''' <summary>
    ''' Builds the entry-status flyout. It is anchored to the top right of the tab control, slides
    ''' in, and closes on an outside click. The before and after button events switch that
    ''' outside-click closing off and on around each entry-bar action.
    ''' </summary>
    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = DockStyle.Fill
            .Location = New Point(0, 0)
            .Size = New Size(250, 459)
            .TabIndex = 0
        End With

        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged

        With FlyoutPanel
            .Controls.Add(Me.EntryBar)
            .Location = New Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = PopupToolWindowAnchor.TopRight
            .Options.AnimationType = PopupToolWindowAnimation.Slide
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = Me.tabList
            .ParentForm = Me
            .Size = New Size(250, 459)
            .TabIndex = 1
        End With
    End Sub

    Private Sub ButtonBefClick(sender As Object, e As EventArgs)
        Me.FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub

    Private Sub ButtonAftClick(sender As Object, e As EventArgs)
        Me.FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Copies the closed and approval states from the entry bar into the bound combos. EndEdit then
    ''' commits them to the current list row.
    ''' </summary>
    Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub

#End Region

    ''' <summary>
    ''' Toggles the tools flyout. Excel import, debt and payment-request controls are enabled only
    ''' while adding or editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = (iStatus > 1)
            btnDebt.Enabled = (iStatus > 1)

            txtPRID.Enabled = (iStatus > 1)
            btnPRID.Enabled = (iStatus > 1)

            txtPRID.Focus()
        End If
    End Sub

    Private Sub btnBal_Click(sender As Object, e As EventArgs) Handles btnBal.Click
        ' Outside-click closing is off while the balance dialog is open, so the tools flyout stays
        ' open. The same pattern is used in the other tool handlers below.
        flpTools.Options.CloseOnOuterClick = False : Dim Bal As New CB_frmInstantBal With {.BranchID = cmbBranchID.Text}
        Bal.ShowDialog()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The import template is named after the menu ID plus ".xlsx". The detail and VAT grids are
    ''' both rebound to the same DetailData after import.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim Imp As New AP_ImportExcel
        With Imp
            .Excel = MenuAllow.MenuID + ".xlsx"
        End With
        If Imp.ShowDialog = DialogResult.OK Then
            JS_WaitFormShow()
            List.DetailExcel()
            dgcDetail.DataSource = List.DetailData
            dgcVat.DataSource = List.DetailData
            JS_WaitFormClose()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' JS_ErrorValidate returns True when the payment-request ID fails validation, which stops the
    ''' load. Otherwise the typed ID becomes the session ID for PR_Load.
    ''' </summary>
    Private Sub btnPRID_Click(sender As Object, e As EventArgs) Handles btnPRID.Click
        If JS_ErrorValidate(txtPRID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtPRID.Text
        PR_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtPRID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPRID.ButtonClick
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim PR As New CB_frmVoucherGPR
        With PR
            ' Payment menus CP and BP pick requests of type DP; all other menus pick DR. The
            ' picker is filtered by branch, object, currency and document date.
            .TransID1 = IIf({"CP", "BP"}.Contains(MenuAllow.MenuID), "DP", "DR") : .TransID2 = MenuAllow.MenuID : .BranchID = cmbBranchID.Text
            .ObjectID = cmbObjectID.Text : .OrglID = cmbOrglID.Text : .PRDate = cldDocumentDate.DateTime

            If .ShowDialog(Me).Equals(DialogResult.OK) Then
                txtPRID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID : PR_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Loads the payment request header for txtPRID and then its detail lines. Both grids are then
    ''' rebound to the refreshed DetailData behind a wait form.
    ''' </summary>
    Private Sub PR_Load()
        JS_WaitFormShow()
        List.InfoPR_Get(txtPRID.Text)
        List.DetailPR_Get()
        dgcDetail.DataSource = List.DetailData
        dgcVat.DataSource = List.DetailData
        JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' The bank number and name text boxes are updated only when the chosen bank row saves
    ''' successfully under its MRowID. Both assignments sit inside the single-line If.
    ''' </summary>
    Private Sub btnObjBank_Click(sender As Object, e As EventArgs) Handles btnObjBank.Click
        Dim Row As DataRow = Func.AP_ObjBank(cmbObjectID.Text, txtObjectName.Text, True)
        If Row IsNot Nothing Then
            With List
                If .ListSave(Row("MRowID")) Then txtBankNo.Text = Row("BankNo") : txtBankName.Text = Row("BankName")
            End With
        End If
    End Sub

#End Region
End Class
