' Maintains maternity cases: a list grid and the case fields are all bound to List.ListBind, and a
' second grid shows the reminder lines of the current case from List.DetailData. iStatus drives
' the screen: 0 means the list is empty, 1 browsing, 2 adding and 3 editing. Reminder lines reload
' only while browsing on the document tab, so edits in progress are never overwritten. Saving
' validates the case first, then writes the reminders under a fresh session ID, and only then
' saves the case. The Get button builds the reminder lines from the chosen employee and date.
Imports Welvotro.AP
Imports Welvotro.CL

''' <summary>
''' Menu HRM: the maternity cases (HR_clsMaternity): the employee, her expected birth date and the
''' reminder dates made from the maternity kinds (CL_tblMaternity: days from that date).
''' </summary>
Public Class HR_frmMaternity
    Inherits JS_Form

    ''' <summary>
    ''' A single instance holds both the case rows (ListData/ListBind) and the reminder rows of the
    ''' current case (DetailData); every binding, grid and save on this screen goes through it.
    ''' </summary>
    Private Property List As New HR_clsMaternity

#Region "Subs"
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        ' The find panel starts hidden; FindBarLoad then attaches it to the find bar.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
    End Sub
    Private Sub FindBarLoad()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
            ' The search runs once as the screen loads.
            .Find()
        End With
    End Sub
    Private Sub ComboLoad()
        With New AD_cmbDepartList
            .Combo = cmbDepartID
            .IsAllow = True
            .DataLoad()
        End With
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            ' The leading space matters because the text is appended to a query; only unlocked
            ' branches are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New HR_cmbEmpList
            .Combo = cmbEmpID
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Every field binds to the same ListBind, so moving its position (grid click, delete, undo)
    ''' moves all the fields to that case together.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        txtEmpRowID.DataBindings.Add(New Binding("Text", List.ListBind, "EmpRowID", True))
        cmbEmpID.DataBindings.Add(New Binding("Text", List.ListBind, "EmpID", True))
        txtEmpName.DataBindings.Add(New Binding("Text", List.ListBind, "EmpName", True))
        dteFetusDate.DataBindings.Add(New Binding("EditValue", List.ListBind, "FetusDate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' Grid and action bar share the one ListBind, so the grid row and the bound fields always
        ' point at the same case.
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DetailLoad()
        ' Skips loading while the form is not yet shown, when bindings may already raise text
        ' changes during load.
        If IsShowed = False Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' The "D" suffix keeps the reminder grid's saved layout apart from the list grid's
            ' layout.
            .GridID = MenuAllow.MenuID + "D"
            .GridView = dgvDetail
            .Layout()
        End With
        dgvDetail.OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
    End Sub
    ''' <summary>
    ''' _Step 0 is a full save; _Step 1 only checks what DetailGet needs. The validation calls
    ''' return True for an error, e.g. an empty employee and date mark both fields and return False.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        ' Tells the class whether the row is new (2) or edited (3).
        List.iSave = iStatus
        ' Or, not OrElse: every empty field gets its own mark in one pass.
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(cmbEmpID, "") Or
            JS_Funs.JS_ErrorValidate(dteFetusDate, "") Then Return False
        ' Step 1 (making the reminders) needs only the employee and the date.
        If _Step = 1 Then Return True
        ' Moving focus makes the control being edited push its value into its binding before the
        ' edits are ended.
        txtMemo2.Focus()
        ' Commits the pending edit of the current case row and reminder row so the save sees the
        ' last typed values.
        Me.BindingContext.Item(List.ListData).EndCurrentEdit()
        Me.BindingContext.Item(List.DetailData).EndCurrentEdit()
        Return True
    End Function
#End Region

#Region "Forms Manager"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the row-ID boxes but keeps them bound; txtMRowID's text change is how
        ' the screen notices a move to another case.
        txtMRowID.Width = 0
        txtEmpRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Fires when the position reaches another case; during add or edit the reminder grid keeps
        ' the user's unsaved lines.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        ' The reminders load only when the document tab is opened, not on every grid move.
        If tabList.SelectedTabPage Is pageDoc AndAlso iStatus <= 1 Then DetailLoad()
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' IIf returns Object, so the 1 or 0 is converted on assignment.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub cmbEmpID_TextChanged(sender As Object, e As EventArgs) Handles cmbEmpID.TextChanged
        ' Only a change made while adding or editing carries the employee's row, name and place.
        If iStatus <= 1 Then Exit Sub
        txtEmpRowID.Text = cmbEmpID.GetColumnValue("EmpRowID", "")
        txtEmpName.Text = cmbEmpID.GetColumnValue("EmpName", "")
        cmbDepartID.Text = cmbEmpID.GetColumnValue("DepartID", "")
        cmbBranchID.Text = cmbEmpID.GetColumnValue("BranchID", "")
    End Sub
#End Region

#Region "Actionbar"
    ''' <summary>
    ''' DetailLoad is called without the status check used elsewhere, so the reminder grid is
    ''' refreshed for the new blank case.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel = False Then Exit Sub
        ' The row is removed on the server first; AcceptChanges then keeps the removal from being
        ' saved again.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' Example: with 3 rows, deleting position 2 leaves a count of 2, so 2 >= 2 moves to the
        ' last row (position 1).
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
        ' With no rows left, the row ID never changes text, so the reminder grid is cleared
        ' directly.
        If iStatus = 0 Then DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The current case's row ID is passed as the session for the print.
        List.SessionID = txtMRowID.Text
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub
        With List
            ' The reminders go first under a new session; the case's save takes them in.
            .SessionID = JS_Funs.JS_NewID
            If .DetailSave() = False Then Exit Sub
            If .ListSave() Then
                ' After saving, the screen returns to browsing and reloads the reminders as
                ' stored.
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The count still includes the new row: 1 saved case + 1 new gives 2, so browsing
                ' (1); a lone new row gives 0.
                iStatus = IIf(List.ListCount < 2, 0, 1)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the position did not move, no text change fires, so the reminders are reloaded
        ' explicitly; otherwise the move itself triggers the reload.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then DetailLoad() Else List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ' The list and search are locked while a case is open for add or edit.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgvDetail
            ' Reminder lines can be added, deleted or typed only in add or edit mode; deleting
            ' follows the add setting.
            .OptionsBehavior.ReadOnly = iStatus <= 1
            .OptionsBehavior.AllowAddRows = IIf(iStatus > 1, DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)
            .OptionsBehavior.AllowDeleteRows = .OptionsBehavior.AllowAddRows
        End With
        ' The department and branch follow the employee.
        cmbDepartID.Enabled = False
        cmbBranchID.Enabled = False
        If iStatus > 1 Then cmbEmpID.Focus()
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        If Sender.Tag = "Copy" Then Copy()
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copies only from a saved case in browse mode and only for a user allowed to add.
        If JS_ActionBar1.AddEnable = False OrElse iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region

#Region "Detail"
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' Only the header button tagged "Tool" toggles the popup.
        If e.Button.Tag <> "Tool" Then Exit Sub
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Making reminders is offered only while adding or editing.
            btnGet.Enabled = iStatus > 1
        End If
    End Sub
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        If BefSave(1) = False Then Exit Sub
        ' The popup stays open during generation, then outer clicks close it again.
        flpTools.Options.CloseOnOuterClick = False
        List.DetailGet()
        ' Rebinds so the grid shows the lines DetailGet produced.
        dgcDetail.DataSource = List.DetailData
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
