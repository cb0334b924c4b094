' Drives the action-bar workflow and tool popups of the entry form, with iStatus as the shared
' mode flag: 0 means no record, 1 browse, 2 add and 3 edit. Each action-bar "Bef" handler can veto
' its follow-up handler by setting the sender's Tag to "Deny". The add, edit, save, undo and
' delete handlers move iStatus and the List binding position, and StatusChanged then re-enables
' controls to match. Saving runs List.DetailSave, then Dev.DataSave under the same SessionID, then
' List.ListSave. The flyout tools and the EntryBar panel reload the shared DetailData table, which
' both the detail grid and the VAT grid display.
Option Compare Text
#Region "Imports"
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.AD
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Imports System.Data.SqlClient
Imports Welvotro.FR
Imports Welvotro.SVR
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
#End Region

Partial Public Class GA_frmEntry : Inherits JS_Form
#Region "Declare"

#End Region

#Region "Func"
    ''' <summary>
    ''' In browse mode this opens the renumber dialog with the current ID and the field's MaxLength,
    ''' and copies back the new ID only on OK. In add or edit mode it generates an ID instead, but
    ''' only after BefSave(1) passes.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim frm As New AP_frmReID
            With frm
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtDocumentID.Text
                .MaxLen = txtDocumentID.Properties.MaxLength
                If .ShowDialog = Windows.Forms.DialogResult.OK Then txtDocumentID.Text = .EntryID2
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID()
        End If
    End Sub

    ''' <summary>
    ''' Header buttons work only in browse mode. The "Task" button opens a task bound to the current
    ''' document, and any other button toggles the EntryBar flyout. Option Compare Text makes the
    ''' Tag comparison case-insensitive.
    ''' </summary>
    Private Sub grbList_CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Dim Tag As Object = e.Button.Properties.Tag

        If Tag = "Task" Then ' Add task
            Dim obj As New AP_clsTasks
            With obj
                .MenuID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                .EntryID = txtDocumentID.Text
            End With
            AP_ShowTaskPanel(obj)

        Else
            If FlyoutPanel.IsPopupOpen Then
                FlyoutPanel.HidePopup()
            Else
                FlyoutPanel.ShowPopup()
                ' EntryBar is refreshed on every opening, so it always reflects the branch and row
                ' currently shown.
                With EntryBar
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .DataLoad()
                End With
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The list filter is switched off before the new row is added, so the active filter cannot
        ' hide that row.
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Reloads the detail first when the document tab is showing, so the SysID check sees
        ' current data.
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        ' String.Equals is ordinal, so this check is case-sensitive despite Option Compare Text.
        ' Setting Tag to "Deny" makes ClickDel and ClickEdit exit early.
        If txtSysID.Text.Equals("SRC") Then
            Sender.Tag = "Deny"
            JS_Msg.Msg1() = "Phiếu này là phiếu tính chi phí bán hàng. Không sửa xóa ở đây."
            JS_Msg.Msg2() = "This document is from commission calculate."
            JS_ActionBar1.Msg = JS_Msg
        Else
            SetActionBar()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' After a delete, the row is removed from the binding and AcceptChanges is called so no
        ' pending deletion remains. iStatus drops to 0 when the list is empty.
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Clamps the position. For example, deleting row 2 of 3 rows leaves Count 2, so 2 >= 2
            ' moves to the last row (index 1). Deleting row 0 keeps position 0, which now shows
            ' the next record.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' Only runs when no record remains, to clear the detail display.
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        If txtSysID.Text.Equals("SRC") Then
            Sender.Tag = "Deny"
            JS_Msg.Msg1() = "Phiếu này là phiếu tính chi phí bán hàng. Không sửa xóa ở đây."
            JS_Msg.Msg2() = "This document is from commission calculate."
            JS_ActionBar1.Msg = JS_Msg
        Else
            SetActionBar()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        DetailLoad(False)
        iStatus = 3
        With List.ListPosition()
            ' Without approval on the transaction, the current row's iApp is set to 3 when editing
            ' starts.
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        ' A record ID is passed only when at most one grid row is selected or the document tab is
        ' active. Otherwise the empty ID goes to ListPrt together with the grid view.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then MRowID = txtMRowID.Text
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Order matters: validation, then a fresh SessionID, the detail save and a reload. The
        ' reload's errors stop the save before the cost data is written.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .DetailSave() Then Exit Sub
            DetailLoad(True)
            If .HasErrors Then Exit Sub
        End With

        'Lưu chi phí
        With Dev
            ' Reusing List.SessionID ties the Dev cost save to the same session as the detail save
            ' just performed.
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .InvDate = cldDocumentDate.DateTime
            .IsCleared = chkIsCleared.Checked
            .iSave = iStatus
            If Not .DataSave() Then Exit Sub
        End With

        With List
            ' iStatus returns to browse only after ListSave succeeds. On failure the form stays in
            ' add or edit mode.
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

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' On undoing an add, ListCount still includes the new row. For example, 1 existing row
        ' plus 1 new row gives 2, so the mode becomes browse; a lone new row leaves no record (0).
        ' The new row is then removed at the current position.
        Select Case iStatus
            Case 2
                If List.ListCount() >= 2 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' RejectChanges rolls back every uncommitted edit in ListData. ListEdit is then
                ' called again on the restored data.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        ' Moves back to the position held before the action. When the position already matches,
        ' DetailLoad is called directly to refresh the detail.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            DetailLoad(False)
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Runs on every mode change. CanClose gates searching, list access and sorting, and the
        ' filters and sorts on both detail grids are reset each time.
        JS_ErrorPro.Clear()
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        dgcList.Enabled = CanClose
        ' The data-type selector stays enabled only when SetupAP.IsDual is set.
        If Not SetupAP.IsDual Then
            cmbiData.Enabled = False
        End If

        '----Detail----'
        With dgvDetail
            ' The grids are editable only in add (2) or edit (3) mode.
            .OptionsBehavior.Editable = IIf(iStatus > 1, True, False)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        '---VAT---''
        With dgvVat
            .OptionsBehavior.Editable = IIf(iStatus > 1, True, False)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        '----Main----'
        Select Case iStatus
            Case 1
                ' In browse mode, the ID tool follows the selected branch's IsEdit column.
                btnAutoID.Enabled = CBool(cmbBranchID.GetColumnValue("IsEdit"))
            Case 2 'Add
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' With automatic numbering the ID field is locked and focus goes to the date
                ' instead.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If
            Case 3 'Edit
                tabList.SelectedTabPage = pageDoc
                ' The document ID cannot be changed while editing an existing record.
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim Tag As Object = Sender.Tag
        ' Option Compare Text makes this match case-insensitive.
        If Tag = "Copy" Then
            Copy()
        End If
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Ctrl+N runs the same copy as the "Copy" menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Duplicates the current record as a new one. This needs Add permission and an existing record
    ''' (iStatus &gt; 0).
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        'Reset detail rows
        For i As Integer = 0 To List.DetailData.Rows.Count - 1
            With List.DetailData.Rows(i)
                .Item("RowID") = ""
                .Item("InvRank") = 0
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub
#End Region

#Region "Entry bar"

    ''' <summary>
    ''' Sets up EntryBar to fill the flyout, anchored below tabList. The flyout closes on outside
    ''' clicks except while an EntryBar button is being handled.
    ''' </summary>
    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = System.Windows.Forms.DockStyle.Fill
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 0
        End With
        ' The before-click and after-click handlers suspend and restore outside-click closing.
        ' This keeps the flyout open while a button's action runs.
        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged

        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New System.Drawing.Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 1
        End With
    End Sub

    Private Sub ButtonBefClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub
    Private Sub ButtonAftClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
        ' Copies EntryBar's closed and approval states into the bound combos. EndEdit then pushes
        ' them into the current list row.
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub
#End Region

#Region "Tool functions"
    ''' <summary>
    ''' Toggles the tools popup. Excel import is allowed in add or edit mode, and the other tools
    ''' only in add mode.
    ''' </summary>
    Private Sub tabDetail_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel1.Enabled = iStatus > 1
            btnDebt.Enabled = iStatus = 2
            btnHRM.Enabled = iStatus = 2
            btnVat.Enabled = iStatus = 2
            btnInter.Enabled = iStatus = 2

        End If
    End Sub

    'Mua hàng giao qua kho
    Private Sub btnInter_Click(sender As Object, e As EventArgs) Handles btnInter.Click
        ' Each tool validates first with BefSave(1). It then suspends outside-click closing so the
        ' modal dialog does not dismiss the popup, and re-enables it afterwards.
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New GA_frmEntryInter
        With frm
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                JS_WaitFormShow()
                List.InterLoad(.MRowID)
                ' Both grids are bound to the same DetailData table and rebound after every
                ' reload.
                dgcDetail.DataSource = List.DetailData
                dgcVat.DataSource = List.DetailData
                JS_WaitFormClose()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    'Giao Công nợ
    Private Sub btnDebt_Click(sender As Object, e As EventArgs) Handles btnDebt.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmDebtBal
        With frm
            .TransID = MenuAllow.MenuID
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .DebtObjID = cmbObjectID.Text
            .DebtObjName = txtObjectName.Text
            ' "%" is passed as the debt account, and multi-select balance mode is on.
            .DebtAcctID = "%"
            .RefDate = cldDocumentDate.DateTime
            .Memo1 = txtMemo1.Text
            .IsBal = True
            .IsMultiSelect = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                JS_WaitFormShow()
                List.SessionID() = .SessionID
                List.RefLoad()
                dgcDetail.DataSource = List.DetailData
                dgcVat.DataSource = List.DetailData
                ' After importing debt lines, the document is marked as cleared.
                chkIsCleared.Checked = True
                JS_WaitFormClose()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    'Lương-HRM
    Private Sub btnHRM_Click(sender As Object, e As EventArgs) Handles btnHRM.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New GA_frmEntryHRM
        With frm
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                JS_WaitFormShow()
                ' A new SessionID is created before HRMLoad. The dialog's period and component
                ' flags decide which payroll items are loaded.
                List.SessionID = JS_NewID()
                List.HRMLoad(.PeriodID, .IsSalary, .IsAllowance, .IsKPI, .IsInsurance, .IsUnion, .IsPIT, .IsDel)
                dgcDetail.DataSource = List.DetailData
                dgcVat.DataSource = List.DetailData
                JS_WaitFormClose()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    'VAT
    Private Sub btnVat_Click(sender As Object, e As EventArgs) Handles btnVat.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New GA_frmEntryVat
        With frm
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                JS_WaitFormShow()
                ' The two account IDs chosen in the dialog are handed to VatLoad.
                List.VatLoad(.VatAcctID1, .VatAcctID2)
                dgcDetail.DataSource = List.DetailData
                dgcVat.DataSource = List.DetailData
                JS_WaitFormClose()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    'Tool Excel 1
    Private Sub btnExcel1_Click(sender As Object, e As EventArgs) Handles btnExcel1.Click
        ' Unlike the other tools, the Excel import skips BefSave. It also hides the popup itself
        ' once done.
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_ImportExcel
        With frm
            .Excel = "GJJ.xlsx"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                JS_WaitFormShow()
                List.DetailExcel()
                dgcDetail.DataSource = List.DetailData
                dgcVat.DataSource = List.DetailData
                JS_WaitFormClose()
            End If
        End With
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
