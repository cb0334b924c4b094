' Maintains allocation parameter records: a list page whose grid is filled through a find bar, and
' an entry page with header fields and a detail grid of receiving accounts, each with a ratio.
' Every header control binds to List.ListBind, so moving the list position changes the fields, and
' the hidden txtMRowID's TextChanged reloads the detail rows. iStatus drives the flow: loading
' sets it to 0 or 1, add and copy set 2, edit sets 3, and save or undo return it to 1. Saving
' first validates the header, then the detail rows and a ratio total of 100, then stores detail
' before header under one new session ID.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AD
Imports Welvotro.CL
Imports Welvotro.AP
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Class
Imports Welvotro.Libs.JS_Grid
Imports DevExpress.XtraTab
Imports Welvotro.Libs

Public Class GA_frmAllocate
    ''' <summary>
    ''' Holds the list table, its binding source and the detail table, and is shared by every
    ''' handler below.
    ''' </summary>
    Private Property List As New GA_clsAllocate
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' The list grid layout is keyed by the menu ID, and the detail grid uses the same ID
            ' plus "D", so the two layouts are stored apart.
            .GridID = MenuAllow.MenuID : .GridView = dgvList : .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .IsCustomSelection = True
        End With

        'Ẩn thanh công cụ tìm kiếm
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' The IsLocked = 0 condition is added as a default before the saved find settings for this
    ''' menu are loaded, and Find then runs the first search.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _Find As New Libs.JS_Find
        With _Find
            .DataField = "IsLocked" : .DataFunc = "=" : .DataValue = 0
        End With
        With JS_FindBar1
            .FindDefaultAdd(_Find)
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Fills the header combos. The account filter keeps non-parent, unlocked accounts with
    ''' iAccount 6 or 7 that do not start with 242. GridDetail uses the same filter for the detail
    ''' AcctID column, so a change to one must be repeated in the other.
    ''' </summary>
    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New AP_cmbSystemList 'Nhóm dữ liệu lọc
            .Combo = cmbiData : .FilterID = "iData"
            .DataLoad()
        End With

        With New AP_cmbSystemList 'Kiểu giá trị
            .Combo = cmbValueID : .FilterID = "GAS1"
            .DataLoad()
        End With

        With New CL_cmbAccountList
            .Combo = cmbAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID NOT LIKE '242%') AND (iAccount IN (6,7)))"
            .DataLoad()
        End With

        With New CL_cmbProjectList
            .Combo = cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbJobList
            .Combo = cmbJobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbCostList
            .Combo = cmbCostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

    End Sub
    Private Sub DataBind()
        ' txtMRowID follows the current record's MRowID, so its TextChanged fires on every
        ' position change and serves as the trigger for reloading the detail.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbValueID.DataBindings.Add(New Binding("Text", List.ListBind, "ValueID", True))
        cmbAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "AcctID", True))
        cmbProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        cmbJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        cmbCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        chkIsBranch.DataBindings.Add(New Binding("Checked", List.ListBind, "IsBranch", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' Setting the grid's DataSource raises dgvList_DataSourceChanged, which resets iStatus to 0 or
    ''' 1 from the new row count.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Function BefSave(_Step As Byte) As Boolean
        Dim _Return As Boolean = False

        ' ListWrite pushes the bound edits into the list, and iSave records whether this is an add
        ' (2) or an edit (3).
        JS_ErrorPro.Clear() : JS_ActionBar1.MsgClear() : List.ListWrite() : List.iSave = iStatus
        ' The plain Or, rather than OrElse, runs every validator, so each empty field gets its own
        ' error icon. When any of them fails, this empty branch leaves _Return False.
        If JS_ErrorValidate(cmbiData, "") Or
           JS_ErrorValidate(cmbBranchID, "") Or
           JS_ErrorValidate(cmbValueID, "") Or
           JS_ErrorValidate(cmbAcctID, "") Or
           JS_ErrorValidate(txtMemo1, "") Then
        ElseIf _Step = 1 Then
            _Return = True
        Else
            txtMemo2.Focus()
            JS_DelRow(List.DetailData, "AcctID", "", 4)
            If Not IsCheckDetail() Then
            ElseIf CDec(dgvDetail.Columns.Item("Ratio").SummaryItem.SummaryValue) <> 100 Then
                JS_ActionBar1.MsgSet = "Tổng hệ số nhận phân bổ phải là 100."
            ElseIf List.ListExists Then
                JS_ErrorPro.SetIconAlignment(cmbAcctID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(cmbAcctID, "Thông số phân bổ này đã được khai báo rồi.")
            Else
                _Return = True
            End If
        End If

        If Not _Return Then AP_ShowAlertPanel("ErrorSave")
        Return _Return
    End Function

    ''' <summary>
    ''' Sets up the detail grid for in-place editing with row add and delete. Its column editors get
    ''' the same lookups as the header combos. Sorting starts off here, and StatusChanged later sets
    ''' it from CanClose.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "D" : .GridView = dgvDetail : .GridLayout()

            With dgvDetail
                .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
                .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
                .OptionsBehavior.EditingMode = GridEditingMode.Inplace
                .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
                .OptionsSelection.MultiSelect = True
                .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
                .OptionsCustomization.AllowSort = False

                ' TryCast gives Nothing when the column editor is not a JS_ComboX.
                Dim _cmb As JS_ComboX = TryCast(.Columns.Item("AcctID").ColumnEdit, JS_ComboX)
                With New CL_cmbAccountList
                    .ComboX = _cmb : .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID NOT LIKE '242%') AND (iAccount IN (6,7)))"
                    .DataLoad()
                End With

                _cmb = TryCast(.Columns.Item("ProjID").ColumnEdit, JS_ComboX)
                With New CL_cmbProjectList
                    .ComboX = _cmb : .Where = " WHERE (IsLocked=0)"
                    .DataLoad()
                End With

                _cmb = TryCast(.Columns.Item("JobID").ColumnEdit, JS_ComboX)
                With New CL_cmbJobList
                    .ComboX = _cmb : .Where = " WHERE (IsLocked=0)"
                    .DataLoad()
                End With

                _cmb = TryCast(.Columns.Item("CostID").ColumnEdit, JS_ComboX)
                With New CL_cmbCostList
                    .ComboX = _cmb : .Where = " WHERE (IsLocked=0)"
                    .DataLoad()
                End With
            End With
        End With
    End Sub
    Private Sub DetailLoad()
        ' Does nothing until the form has been shown. IsLoading is True only while the detail is
        ' reloaded and rebound.
        If Not IsShowed Then Exit Sub
        List.IsLoading = True
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
        List.IsLoading = False
    End Sub
    ''' <summary>
    ''' Adds a detail row only in add or edit mode. An empty grid always gets its first row.
    ''' Otherwise a row is added only when the focus is on the last row and that row has both an
    ''' account and a nonzero ratio, so repeated clicks cannot pile up blank rows.
    ''' </summary>
    Private Sub DetailAddRow()
        If iStatus <= 1 Then Exit Sub
        ' Commits pending row changes and refreshes the totals before the focused row is read.
        List.DetailData.AcceptChanges() : dgvDetail.UpdateTotalSummary()

        If dgvDetail.RowCount <= 0 Then

        Else
            Dim _FocusRow As Integer = dgvDetail.FocusedRowHandle
            If _FocusRow < dgvDetail.RowCount - 1 Then Exit Sub

            Dim _EntryID As String = CStr(dgvDetail.GetRowCellValue(_FocusRow, "AcctID"))
            Dim _Amount As Decimal = CDec(dgvDetail.GetRowCellValue(_FocusRow, "Ratio"))
            If _Amount = 0 Then Exit Sub
            If _EntryID.Equals("") Then Exit Sub
        End If
        List.DetailAdd()
    End Sub
    ''' <summary>
    ''' Returns False when any detail row is half filled. A row with an empty AcctID and a zero
    ''' Ratio is skipped as blank. A row with only one of them filled, such as an account with ratio
    ''' 0, gets a column error and a row error.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _Return As Boolean = True 'Đúng thì không lỗi, Sai thì có lỗi
        'Đồng bộ dữ liệu có trong (số lượng & giá trị)
        dgvDetail.UpdateSummary() : dgvDetail.ErrorReset() : List.DetailData.AcceptChanges()
        For Each dt As DataRow In List.DetailData.Rows
            With dt : .ClearErrors()
                If .Item("AcctID").Equals("") AndAlso .Item("Ratio") = 0 Then Continue For
                If .Item("AcctID").Equals("") Then .SetColumnError("AcctID", "Ô (Cell) này bắt buộc nhập.")
                If .Item("Ratio") = 0 Then .SetColumnError("Ratio", "Anh/Chị phải nhập Hệ số nhận phân bổ.")
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        If List.DetailData.HasErrors Then _Return = False
        Return _Return
    End Function

    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        If iStatus <= 1 Then Exit Sub
        DetailAddRow()
    End Sub
    Private Sub dgcDetail_SetAddRow() Handles dgcDetail.SetAddRow
        DetailAddRow()
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            ' F8 sends the focus to column 1 of the detail grid, the same jump txtMemo2 makes on
            ' Tab or Enter.
            dgvDetail.IsEnterFocus = True : dgvDetail.SetFocusCol = 1 : dgcDetail.SetFocus()
        End If
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Selects each tab from last to first, raising SelectedPageChanged for each page, and ends
        ' on the page at index 0.
        For IDX As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = IDX
        Next
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' A zero width hides the field while its binding stays active.
        txtMRowID.Width = 0 '~~> Txt Rowid
        ' Adds a Copy item under Add. Its "Copy" tag is routed to Copy by MenuClick.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

    End Sub
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Reloads only when browsing with the entry page visible. A move made on the list page
        ' waits until the entry page is opened, when the tab handler reloads.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageEntry Then Exit Sub
        DetailLoad()
    End Sub

    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                dgvDetail.IsEnterFocus = True : dgvDetail.SetFocusCol = 1 : dgcDetail.SetFocus()
        End Select
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter applies only while browsing, and it is switched off on the entry
                ' page.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageEntry.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' 1 when the list has rows, 0 when it is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageEntry
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub cmbValueID_TextChanged(sender As Object, e As EventArgs) Handles cmbValueID.TextChanged
        txtValueText.Text = cmbValueID.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataText.Text = cmbiData.GetColumnValue("CodeName")
    End Sub
    Private Sub grbList_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Tasks open only in browse mode (iStatus 1) and are linked to the current record's
        ' MRowID.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag

            Case "Task"
                Dim _Task As New AP_clsTasks
                With _Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .IsMsg = False : .IsRef = False : .IsTask = False : .EntryID = ""
                End With
                AP_ShowTaskPanel(_Task)
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' iStatus is set to 2 before ListAdd, and DetailLoad then loads the new record's detail.
        dgvList.ActiveFilterEnabled = False : iStatus = 2 : List.ListAdd() : DetailLoad()

    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A sender tagged "Deny" stops the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            ' AcceptChanges keeps the removed row from staying as a pending deletion. The position
            ' then stays at the same index, or moves to the last row: deleting index 4 of 5 rows
            ' leaves 4 rows, so MoveLast lands on index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld) : List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then List.ListBind.Position = JS_ActionBar1.PositionOld Else List.ListBind.MoveLast()
            ' When rows remain, the position change reloads the detail through txtMRowID. An empty
            ' list has no such change, so DetailLoad is called directly.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' DetailLoad runs before iStatus becomes 3.
        List.ListEdit() : DetailLoad() : iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The single session ID covers both saves. The header is saved only after the detail save
        ' succeeds, and success returns to browse mode and reloads the detail.
        If Not BefSave(0) Then Exit Sub
        With List : .SessionID = JS_Funs.JS_NewID
            If Not .DetailSave() Then Exit Sub
            If .ListSave() Then
                iStatus = 1 : DetailLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the unsaved row at the current position.
                List.ListBind.RemoveAt(JS_ActionBar1.Position) : List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                ' Undoing an edit discards the table changes and calls ListEdit again.
                iStatus = 1 : List.ListData.RejectChanges() : List.ListEdit()
        End Select

        ' Returns to the position held before the action. If the position is already there, no
        ' change event fires, so the detail is reloaded directly.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then DetailLoad() Else List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The find bar and list grid follow CanClose. cmbiData is only ever disabled here, and
        ' only when IsDual is off.
        JS_ErrorPro.Clear() : JS_FindBar1.Enabled = CanClose : dgcList.Enabled = CanClose
        If Not SetupAP.IsDual Then cmbiData.Enabled = False
        With dgvDetail
            ' The detail grid is editable only in add or edit mode, and its filters and sorting
            ' are reset on each status change.
            .OptionsBehavior.Editable = IIf(iStatus > 1, True, False)
            .OptionsView.ShowAutoFilterRow = True : .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear() : .ClearSorting()
        End With
        Select Case iStatus
            Case 2, 3
                ' Entering add or edit switches to the entry page and puts the focus on the branch
                ' combo.
                tabList.SelectedTabPage = pageEntry : cmbBranchID.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Handles N as the Ctrl+N copy shortcut named in the menu text.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Requires Add to be allowed and at least one record to copy.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub
        ' The tab changes while iStatus is still 1, so the tab handler loads the source record's
        ' detail rows before ListCopy runs.
        tabList.SelectedTabPage = pageEntry
        iStatus = 2 : List.ListCopy()
        ' Ends any edit still open on each copied detail row.
        For i As Integer = 0 To List.DetailData.Rows.Count - 1
            List.DetailData.Rows(i).EndEdit()
        Next
    End Sub
End Class
