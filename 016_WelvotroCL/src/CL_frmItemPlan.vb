' Maintenance screen for planning items that loads a filtered list through CL_clsItemPlan and
' shares its ListBind between the grid, the action bar and every detail editor, so moving in one
' moves them all. The find bar runs the search, the action bar drives add, copy, edit, delete,
' undo and save, and the handlers record the mode in iStatus (0 empty, 1 browsing, 2 adding, 3
' editing). StatusChanged then locks or unlocks controls for that mode. On load the combos are
' filled first, then the find bar runs its first search and the editors are bound. When the form
' is shown modally, it returns the chosen ItemPlanID through MenuAllow.EntryID.
Option Compare Text
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraGrid.Views
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class CL_frmItemPlan
    Inherits Libs.JS_Form

    Private Property List As New CL_clsItemPlan()

    Private Sub GridList()
        Dim _Grid As New Libs.JS_GridLayout()
        With _Grid
            ' The menu ID is the key for the grid layout, the find bar and both Excel file names
            ' below.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        '1. Đvt
        Dim cmbItemUM As New CL_cmbItemUM()
        With cmbItemUM
            .Combo = cmbUMID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '2. Loại máy SX
        Dim cmbCategory As New EM_cmbCategory()
        With cmbCategory
            .Combo = cmbMacCateID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)

        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind

        dgvList.BestFitColumns()
    End Sub

    Private Sub DataBind()

        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"

            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden

        '---- JS_PanelControl1. ----
        txtItemPlanID.DataBindings.Add(New Binding("Text", List.ListBind, "ItemPlanID", True))
        txtItemPlanName1.DataBindings.Add(New Binding("Text", List.ListBind, "ItemPlanName1", True))
        txtItemPlanName2.DataBindings.Add(New Binding("Text", List.ListBind, "ItemPlanName2", True))
        cmbUMID.DataBindings.Add(New Binding("Text", List.ListBind, "UMID", True))
        cmbMacCateID.DataBindings.Add(New Binding("Text", List.ListBind, "MacCateID", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        ' The function name serves as the result variable, so every path that does not reach the
        ' final Else returns False.
        BefSave = False
        JS_ErrorPro.Clear()
        List.ListWrite()
        ' The list class receives the current mode, so it can tell an insert (2) from an update
        ' (3).
        List.iSave = iStatus

        '---- JS_PanelControl1. ----
        If Not (JS_ErrorValidate(txtItemPlanID, "") Or
           JS_ErrorValidate(cmbUMID, "") Or
           JS_ErrorValidate(txtItemPlanName1, "")) Then

            ' The machine category is optional, but when one is chosen, its UMID column must equal
            ' the chosen unit; for example, a category measured in "m" with unit "kg" blocks the
            ' save.
            If Not cmbMacCateID.Text.Equals("") AndAlso Not Object.Equals(cmbMacCateID.GetColumnValue("UMID"), cmbUMID.Text) Then
                JS_ErrorPro.SetIconAlignment(cmbUMID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(cmbUMID, "Anh/Chị chọn Đvt không khớp với Đvt đo năng suất của Phân loại máy.")
            ElseIf List.ListExists Then
                JS_ErrorPro.SetIconAlignment(txtItemPlanID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtItemPlanID, "Mã hàng kế hoạch bị trùng.")
            Else
                BefSave = True
            End If
        End If

        If BefSave = False Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GridList()
        DataBind()
        ' The Tag "Copy" given here is the value MenuClick matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Rebinding the grid in DataFind lands here, so the mode resets to 1 when rows exist and
        ' to 0 when the search returns nothing.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only a double click (Clicks > 1) in modal picker mode closes the form with the current
        ' row's ID.
        If Modal AndAlso e.Clicks > 1 Then
            MenuAllow.EntryID = txtItemPlanID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As System.Object, e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                Dim _frm As New AP.AP_frmExcelUpdate
                With _frm
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "ItemPlanID"
                    .TblUpdate = "CL_tblItemPlan"
                    ' The temp table name is built from "z", the output name and the table suffix.
                    .TblTempl = "z" & Libs.JS_Common.JS_OutputName & "_CL_tmpItemPlan"
                    If .ShowDialog = DialogResult.OK Then
                        ' The search runs again so the grid shows the rows just updated from
                        ' Excel.
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtItemPlanID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnID_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnID.Click
        Dim _frm As New AP.CL_frmReID
        With _frm
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtItemPlanID.Text
            .MaxLen = txtItemPlanID.Properties.MaxLength
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtItemPlanID.Text = .ID2
            End If
        End With
        _frm.Dispose()
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is switched off so the new blank row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()

        iStatus = 2
        txtItemPlanID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A record whose ID is "ZZZ" is never deleted; the click is ignored without a message.
        If txtItemPlanID.Text.Equals("ZZZ") Then
            Exit Sub
        End If
        If List.ListDel Then
            ' PositionOld is the row selected before the action; AcceptChanges stops the removed
            ' row from staying as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Keeps the selection near the deleted row: with 5 rows, deleting index 4 leaves 4, 4
            ' < 4 is false, so MoveLast selects index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()

        txtItemPlanName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then
            Exit Sub
        End If

        With List
            ' The mode goes back to browsing only when ListSave succeeds; on failure the user
            ' stays in add or edit mode.
            If .ListSave Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 'Add
                ' Undoing an add removes the unsaved row at the current position and falls back to
                ' 1 or 0, depending on whether rows remain.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then iStatus = 1 Else iStatus = 0
            Case 3 'Edit
                List.ListEdit()
                iStatus = 1
        End Select
        ' The selection returns to the row that was current before the add or edit started.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The grid filter stays active only while browsing or empty, matching the switch-off in
        ' ClickAdd.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose

        ' Renaming the ID is allowed only while browsing and with edit rights, so it never runs
        ' against an unsaved row.
        btnID.Enabled = iStatus = 1 And MenuAllow.IsEdit
        If iStatus = 3 Then
            ' The key cannot change during an edit; this handler never turns it back on.
            txtItemPlanID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub
    Private Sub Copy()
        ' Copy obeys the same permission and state as Add, whether started from the menu or from
        ' Ctrl+N.
        If JS_ActionBar1.AddEnable = False Then Exit Sub

        iStatus = 2
        List.ListCopy()

        txtItemPlanID.Focus()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        flpTool.Options.CloseOnOuterClick = False
        ' In this single-line If, both ShowPopup and the btnMap.Enabled assignment belong to the
        ' Else branch; outer-click closing is paused so the toggle click does not close the popup
        ' itself.
        If flpTool.IsPopupOpen Then flpTool.HidePopup() Else flpTool.ShowPopup() : btnMap.Enabled = iStatus <= 1
        flpTool.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMap_Click_1(sender As Object, e As EventArgs) Handles btnMap.Click
        ' The popup is kept open while the import dialog runs and is hidden explicitly afterwards.
        flpTool.Options.CloseOnOuterClick = False

        Dim _frm As New Libs.AP_ImportExcel
        With _frm
            ' The mapping workbook uses the "M.xlsx" suffix, separate from the find bar's plain
            ' ".xlsx" file.
            .Excel = MenuAllow.MenuID & "M.xlsx"
        End With

        If _frm.ShowDialog = DialogResult.OK Then
            JS_WaitFormShow()
            ' The success alert appears only when ListMap returns True; the wait form closes
            ' either way.
            If List.ListMap Then JS_ShowAlert(Me, "Đã thực hiện thành công.", "Thông báo . . .")
            JS_WaitFormClose()
        End If
        flpTool.HidePopup()
        flpTool.Options.CloseOnOuterClick = True
    End Sub

End Class
