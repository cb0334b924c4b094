' Drives the master-plan form's commands: action-bar handlers (edit, print, save, undo, copy) and
' the status-change handler, the entry-bar flyout, a tree of plan levels edited through
' MM_frmMasterItem, a tools flyout that fills the R detail grid from an SO or SM document, and
' report printing from the list grid. iStatus is the shared mode: 0 after the last new record is
' undone, 1 browsing, 2 adding, 3 editing. The action and tool handlers set it, and StatusChanged
' and ButtonLock read it to lock the controls. Under Option Compare Text, the string tests in
' Select Case, such as the menu and report tags, ignore case. The .Equals calls are not affected.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports Welvotro.Libs
Imports Welvotro.AP

Partial Public Class MM_frmMaster
    Inherits Libs.JS_Form

#Region "Control Method"
    ''' <summary>
    ''' Rows are switched to edit mode and the detail is reloaded before iStatus becomes 3. When the
    ''' transaction type has no approval step (Trans.IsApp False), the current list row's iApp is
    ''' set to 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Return
        List.ListEdit()
        DetailLoad(False)
        iStatus = 3
        With List.ListPosition
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub
    ''' <summary>
    ''' With at most one grid row selected, or with the document tab showing, the current record's
    ''' MRowID goes to ListPrt. Otherwise an empty ID is passed along with the grid. ListPrint then
    ''' prints under the session ID that ListPrt returns.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim iRowID As String = ""
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then iRowID = txtMRowID.Text
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, iRowID)
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Each step is a gate, and the first one that fails returns with iStatus unchanged, so the
    ''' form stays in add or edit mode: BefSave, then ItemRSave under a fresh session ID, then the
    ''' IsOverSO and IsOverSM checks (True stops the save), then IsChecNorm, then ListSave.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Return
        With List
            .SessionID = JS_NewID()
            .MRowID = txtMRowID.Text
            If Not .ItemRSave() Then Return
            If .IsOverSO Then Return
            If .IsOverSM Then Return
            If Not IsChecNorm() Then Return
            If .ListSave Then
                iStatus = 1
                DetailLoad(False)
                ' List.Trans is written in full because the inner With switches the implicit
                ' object to EntryBar.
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
    ''' When adding (2), the new row is removed at the bar's position. If the list held at most one
    ''' row, that row was the new one, so the mode falls to 0. For example, ListCount 1 gives 0 and
    ''' ListCount 4 gives 1. AcceptChanges leaves ListData with no pending changes. When editing
    ''' (3), RejectChanges restores the original values before ListEdit runs again.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                If List.ListCount <= 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' Setting an unchanged Position raises no change event. So when the binding already sits
        ' on the remembered row, the detail is reloaded here; otherwise the binding is moved back
        ' to that row.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    ''' <summary>
    ''' Runs on every mode change. It clears validation errors, closes both flyouts and enables the
    ''' list grid and find bar only when CanClose. It disables btnAutoID by default, then lets
    ''' ButtonLock set the tree buttons.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        FlyoutPanel.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        ButtonLock()

        ' The item grids are editable only in modes 2 and 3. Their filters and sorting are reset
        ' on each mode change.
        With dgvItemR
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemP
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        ' btnAutoID follows the branch's IsEdit column when browsing and is always on when adding.
        ' In add mode the master ID is typed only when the transaction does not number
        ' automatically (Trans.IsAuto False), and focus goes to the first editable field.
        Select Case iStatus
            Case 1
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                txtMasterID.Enabled = Not List.Trans.IsAuto
                If txtMasterID.Enabled Then
                    txtMasterID.Focus()
                Else
                    cldMasterDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' A null progress value counts as 0, which keeps the branch editable. Any progress
                ' above 0 locks the branch while editing.
                If CByte(JS_IsNull(prgProcPer.EditValue, 0)) > 0 Then cmbBranchID.Enabled = False
                txtMasterID.Enabled = False
                cldMasterDate.Focus()
        End Select

    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    ''' <summary>
    ''' Key N raised through the bar's shortcut event starts the same copy as the Copy menu item.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Windows.Forms.Keys.N : Copy()
        End Select
    End Sub
    ''' <summary>
    ''' Copy works only while browsing and with the add right. It switches to add mode and
    ''' duplicates the current record through ListCopy. Blanking RowID on every MasterRData row
    ''' keeps the copied detail rows from carrying the IDs of the source record's rows.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Return
        If iStatus <> 1 Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        For kk As Integer = 0 To List.MasterRData.Rows.Count - 1
            With List.MasterRData.Rows(kk)
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next
    End Sub
#End Region

#Region "Entry Bar"
    ''' <summary>
    ''' The entry bar lives inside FlyoutPanel, anchored manually over tabList, and closes on an
    ''' outer click. The before/after button handlers switch that off for the duration of a button
    ''' action, so a click outside the panel during the action does not close it.
    ''' </summary>
    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = System.Windows.Forms.DockStyle.Fill
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 0
        End With
        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged

        With FlyoutPanel
            .Controls.Add(Me.EntryBar)
            .Location = New System.Drawing.Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Manual
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 1
        End With
    End Sub
    Private Sub ButtonBefClick(ByVal sender As Object, ByVal e As System.EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub
    Private Sub ButtonAftClick(ByVal sender As Object, ByVal e As System.EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' The closed and approval values chosen in the entry bar are copied into the bound combos.
    ''' EndEdit then commits them to the current list row.
    ''' </summary>
    Private Sub EntryStatusChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub
#End Region

#Region "TreeMaster"
    Private Sub ButtonLock()
        If iStatus = 1 Then
            ' Add is enabled only when the number of tree rows equals the current row's level (0
            ' with no row), read from the row: the bound box lags behind it and keeps the last
            ' plan's level when the tree is empty.
            btnAdd.Enabled = JS_ActionBar1.AddEnable AndAlso List.TreeBind.Count = If(List.TreeBind.Current Is Nothing, 0, List.TreeBind.Current("iTree"))
            ' Edit needs at least one tree row. Delete also needs the position on the last row,
            ' because AndAlso binds looser than And. For example, with 3 rows, position 2 enables
            ' Delete and position 1 does not, so only the deepest level can be removed.
            btnEdit.Enabled = JS_ActionBar1.EditEnable AndAlso List.TreeBind.Count > 0
            btnDel.Enabled = JS_ActionBar1.DelEnable AndAlso List.TreeBind.Position >= List.TreeBind.Count - 1 And List.TreeBind.Count > 0
        Else
            btnAdd.Enabled = False
            btnEdit.Enabled = False
            btnDel.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Rights are loaded for the master menu ID before "I" is appended. The item form therefore
    ''' gets the master's permissions under the item menu ID. The local MenuAllow hides the form's
    ''' own, which is why Me.MenuAllow is written out.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = Me.MenuAllow.MenuID : .UserID = JS_LoginID : .BranchID = JS_BranchID
            .AllowLoad()
            .MenuID += "I"
        End With
        ' Moving to the last level first makes the current row and txtCRowID describe the deepest level,
        ' so the new item becomes its child.
        List.TreeBind.MoveLast()

        With New MM_frmMasterItem
            .MasterP.MRowID = txtMRowID.Text
            ' The new level is one below the deepest row. For example, with 2 rows the last has
            ' iTree 2, so the new item gets iTree 3 and PRowID is that row's CRowID. The first
            ' level gets one new ID used as both PRowID and CRowID.
            .MasterP.iTree = If(List.TreeBind.Current Is Nothing, 0, List.TreeBind.Current("iTree")) + 1
            If .MasterP.iTree <= 1 Then
                .MasterP.PRowID = JS_NewID()
                .MasterP.CRowID = .MasterP.PRowID
            Else
                .MasterP.PRowID = txtCRowID.Text
                .MasterP.CRowID = JS_NewID()
            End If
            .MenuAllow = MenuAllow
            .iStatus = 2
            .MasterDate = cldMasterDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                ' After the dialog, the detail is reloaded and the tree is moved to its last row,
                ' which is the newly added level.
                DetailLoad(False)
                List.TreeBind.MoveLast()
            End If
        End With
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = Me.MenuAllow.MenuID : .UserID = JS_LoginID : .BranchID = JS_BranchID
            .AllowLoad()
            .MenuID += "I"
        End With
        ' The IDs and level come from the controls bound to the tree's current row, and the item
        ' form opens in edit mode (3).
        With New MM_frmMasterItem
            .MasterP.MRowID = txtMRowID.Text
            .MasterP.PRowID = txtPRowID.Text
            .MasterP.CRowID = txtCRowID.Text
            .MasterP.iTree = nudiTree.Value
            ' The remarks come from the tree's current row, also when the tree is sorted or filtered.
            .MasterP.Remark1 = CType(List.TreeBind.Current, DataRowView).Row.Item("Remark1")
            .MasterP.Remark2 = CType(List.TreeBind.Current, DataRowView).Row.Item("Remark2")
            .MenuAllow = MenuAllow
            .MasterDate = cldMasterDate.DateTime
            .iStatus = 3
            If .ShowDialog(Me) = DialogResult.OK Then DetailLoad(False)
        End With
    End Sub
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        ' A plan level with nudiLocked above 0 cannot be deleted. The bilingual message is shown
        ' through the action bar instead of a dialog.
        If nudiLocked.Value > 0 Then
            With JS_Msg
                .Msg1 = "Dữ liệu đã được thừa hưởng. Anh/Chị không thể sửa/xóa được."
                .Msg2 = "The Master Plan has inherited. You can not Delete or Edit"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return
        End If
        With JS_Msg
            .Msg1 = "Anh/Chị có chắc chắn muốn xóa dữ liệu đang chọn không?"
            .Msg2 = "Are you sure Delete this document?"
        End With
        If JS_MsgBox(JS_Msg.Msg, MsgBoxStyle.YesNo, JS_MsgImage.Question, JS_MsgButton.Button1) = DialogResult.No Then Return
        ' The row is deleted by its CRowID. Only when ItemPDel succeeds is the row removed from
        ' the tree, and the new last level becomes current.
        If List.ItemPDel(txtCRowID.Text) Then
            List.TreeBind.RemoveAt(List.TreeBind.Position)
            List.TreeBind.MoveLast()
        End If
    End Sub
#End Region

#Region "Tools"
    Private Sub txtSOID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSOID.KeyDown
        If e.KeyCode <> Windows.Forms.Keys.Enter Then Return
        Call btnSOID_Click(btnSOID, New System.EventArgs)
    End Sub
    ''' <summary>
    ''' Opening the tools flyout sets what each tool allows. SO/SM IDs can be typed in modes 2 and
    ''' 3. Loading them and Excel work only when adding. Item balance needs any record (mode 1 or
    ''' above). Scheduling needs browse mode plus the add right.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True

                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    txtSOID.Enabled = iStatus >= 2
                    txtSMID.Enabled = txtSOID.Enabled
                    btnSOID.Enabled = iStatus = 2
                    btnSMID.Enabled = btnSOID.Enabled
                    btnExcel.Enabled = btnSOID.Enabled
                    btnItemBal.Enabled = iStatus >= 1
                    btnSche.Enabled = iStatus = 1 AndAlso MenuAllow.IsAdd
                    txtSOID.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' While adding or editing, the selected grid's unsaved rows are first staged under a fresh
    ''' session ID, and a failed stage stops here. While browsing, the record's MRowID serves as the
    ''' session. With any other detail tab selected, the session ID from whichever call last set it
    ''' is used.
    ''' </summary>
    Private Sub btnItemBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemBal.Click
        If tabDetail.SelectedTabPage Is pageR Then
            If iStatus > 1 Then
                List.SessionID = JS_NewID()
                If Not List.ItemRQSave() Then Return
            Else
                List.SessionID = txtMRowID.Text
            End If
        ElseIf tabDetail.SelectedTabPage Is pageP Then
            If iStatus > 1 Then
                List.SessionID = JS_NewID()
                If Not List.ItemPSave() Then Return
            Else
                List.SessionID = txtMRowID.Text
            End If
        End If

        flpTools.Options.CloseOnOuterClick = False
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' The schedule form opens as an MDI child with the menu ID "MS", the plan's ID and row ID, and
    ''' the SOList of the current list row, where null becomes an empty string.
    ''' </summary>
    Private Sub btnSche1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSche.Click
        If iStatus <> 1 Then Return
        List.ListEdit()
        Dim ListD As DataRow = List.ListPosition()
        With New MM_frmMachineScheA
            .MPMRowID = txtMRowID.Text
            .MPID = txtMasterID.Text
            .SOList = JS_IsNull(ListD.Item("SOList"), "")
            .MenuAllow = MenuAllow.Clone()
            .MenuAllow.MenuID = "MS"
            .MdiParent = JS_MainForm
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Stops when JS_ErrorValidate flags txtSOID. Otherwise the typed SO ID itself is the session
    ''' ID that SO_Load reads from.
    ''' </summary>
    Private Sub btnSOID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSOID.Click
        If JS_ErrorValidate(txtSOID, "") Then Return
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtSOID.Text
        SO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnSMID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMID.Click
        If JS_ErrorValidate(txtSMID, "") Then Return
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtSMID.Text
        SM_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The picker lists SO documents for the plan's date. On OK both the shown ID and the session
    ''' ID come from the dialog, so SO_Load reads the picked document.
    ''' </summary>
    Private Sub txtSOID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        With New MM_frmMasterGSO
            .SODate = cldMasterDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtSOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                SO_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtSMID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSMID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        With New MM_frmMasterGSM
            .SMDate = cldMasterDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtSMID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                SM_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The SO items are loaded into MasterRData and the SO header info is loaded by its ID.
    ''' Quantities are recalculated on every row from QtyUM1 before the R grid is rebound and shown.
    ''' SM_Load below follows the same steps for an SM document.
    ''' </summary>
    Private Sub SO_Load()
        Call JS_WaitFormShow()
        List.ItemSO_Get() : List.InfoSO_Get(txtSOID.Text)
        For Each Rowd As DataRow In List.MasterRData.Rows
            CalcR.CalcQty(Rowd, "QtyUM1")
        Next
        dgcItemR.DataSource = List.MasterRData
        tabDetail.SelectedTabPage = pageR
        Call JS_WaitFormClose()
    End Sub
    Private Sub SM_Load()
        Call JS_WaitFormShow()
        List.ItemSM_Get() : List.InfoSM_Get(txtSMID.Text)
        For Each Rowd As DataRow In List.MasterRData.Rows
            CalcR.CalcQty(Rowd, "QtyUM1")
        Next
        dgcItemR.DataSource = List.MasterRData
        tabDetail.SelectedTabPage = pageR
        Call JS_WaitFormClose()
    End Sub
#End Region

#Region "FR"
    ''' <summary>
    ''' A negative RowIndex means no list row was clicked. The report runs for the clicked row's
    ''' MasterID, from the plan date to JS_EndDate, and printing is allowed only with the menu's
    ''' print right.
    ''' </summary>
    Private Sub dgvList_MenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.MenuClick
        If sender.RowIndex < 0 Then Return
        Dim MasterID As String = dgvList.GetRowCellValue(sender.RowIndex, "MasterID")
        Dim ParaFR As New Libs.JS_ParaFR
        With ParaFR
            .ReportID = sender.Tag
            .SessionID = Libs.JS_NewID()
            .PeriodID = JS_PeriodID
            .Date1 = cldMasterDate.DateTime
            .Date2 = JS_EndDate
            .MOID = MasterID
            .iData = 1
            .iReport = 1
            .iFilter = 0
            .iReturn = 2
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False

            .CanPrt = MenuAllow.IsPrt
            .OptionText = Me.Text & ": " & MasterID
        End With

        ' A tag outside the six report IDs builds the parameters but prints nothing.
        Select Case sender.Tag
            Case "MM61" : MM_Print.MPTrial(ParaFR)
            Case "MM62" : MM_Print.MPProgr(ParaFR)
            Case "MM63" : MM_Print.MPallo1(ParaFR)
            Case "MM64" : MM_Print.MPallo2(ParaFR)
            Case "MM68" : MM_Print.MPclosed(ParaFR)
            Case "MM69" : MM_Print.MPSch(ParaFR)
        End Select

    End Sub
#End Region

End Class
