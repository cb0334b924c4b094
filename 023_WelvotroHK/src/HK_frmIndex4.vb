' Maintains a list of records loaded through HK_clsIndex4, shown in a master grid with a detail
' level and edited through text boxes and lookup combos that are all bound to the same ListBind
' source. Load lays out the grids, fills the combos and runs the find bar, then binds the
' controls; find bar searches reload the list through DataFind. The action bar handlers share
' iStatus: 0 when the list is empty, 1 after loading or saving, 2 while adding or copying, 3 while
' editing. That value gates the buttons, Undo and Save. Save runs BefSave first. When the form is
' shown as a dialog, Enter, a double-click or the find bar selection returns the current ID
' through MenuAllow.EntryID.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Public Class HK_frmIndex4
    ''' <summary>
    ''' Holds the loaded rows; its ListBind feeds the grid, the action bar and every bound control,
    ''' so moving its position refreshes all of them together.
    ''' </summary>
    Private Property List As New HK_clsIndex4

#Region "Grid"
    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill

        ' The master grid layout is keyed by MenuID, and the detail grid by MenuID & "X", the same
        ' ID that btnValue_Click gives the value form.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "X"
            .GridView = dgvDetail
            .Layout()
        End With

        With New HKcmbIndex3
            ' The lookup offers only rows whose IsLocked is 0.
            .Combo = cmbIndex3ID : .Where = " WHERE (I3.IsLocked=0)" : .DataLoad()
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbPeriodic : .FilterID = "Periodic" : .DataLoad()
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbTrend : .FilterID = "Trend" : .DataLoad()
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbMultiRule : .FilterID = "HKI4M" : .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbValueRule : .FilterID = "HKI4V" : .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbScoreRule : .FilterID = "HKI4S" : .DataLoad()
        End With
        ' The find bar exports to a workbook named after the menu ID and loads its saved criteria
        ' under the same ID before running the first search.
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

    End Sub

#End Region

#Region "Data Control"

    ''' <summary>
    ''' Reloads rows for the find bar's WHERE text, then rebinds the grid and action bar to the new
    ''' ListBind and attaches dgvDetail as the "Detail1" child level.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)

        dgcList.DataSource = List.ListBind
        dgcList.ForceInitialize()
        dgcList.LevelTree.Nodes.Add("Detail1", dgvDetail)
        dgvDetail.ViewCaption = ("Danh sách giá trị đánh giá")
        JS_ActionBar1.DataSource = List.ListBind

    End Sub

    ''' <summary>
    ''' Runs once from Me_Load; formatting is enabled on every binding, and IsLocked binds to
    ''' Checked rather than Text. Moving the position rewrites the combos' Text, which fires their
    ''' TextChanged handlers and refreshes the description boxes.
    ''' </summary>
    Private Sub DataBind()
        txtIndex4ID.DataBindings.Add(New Binding("Text", List.ListBind, ("Index4ID"), True))
        txtIndex4Name1.DataBindings.Add(New Binding("Text", List.ListBind, ("Index4Name1"), True))
        txtIndex4Name2.DataBindings.Add(New Binding("Text", List.ListBind, ("Index4Name2"), True))

        txtUMName.DataBindings.Add(New Binding("Text", List.ListBind, ("UMName"), True))
        cmbIndex3ID.DataBindings.Add(New Binding("Text", List.ListBind, ("Index3ID"), True))
        cmbPeriodic.DataBindings.Add(New Binding("Text", List.ListBind, ("Periodic"), True))
        cmbTrend.DataBindings.Add(New Binding("Text", List.ListBind, ("Trend"), True))

        cmbMultiRule.DataBindings.Add(New Binding("Text", List.ListBind, ("MultiRule"), True))
        cmbValueRule.DataBindings.Add(New Binding("Text", List.ListBind, ("ValueRule"), True))
        cmbScoreRule.DataBindings.Add(New Binding("Text", List.ListBind, ("ScoreRule"), True))

        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, ("Remark"), True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, ("IsLocked"), True))

    End Sub

#End Region

#Region "Class Control"

    ''' <summary>
    ''' ListWrite runs first so the bound values reach the list before validation, and iSave carries
    ''' the current iStatus into the list.
    ''' </summary>
    Private Function BefSave() As Boolean
        BefSave = False

        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' A True result from JS_ErrorValidate means the control failed. VB's Or does not
        ' short-circuit, so every required control is checked and marked, not only the first empty
        ' one.
        If JS_ErrorValidate(txtIndex4ID, "") Or
           JS_ErrorValidate(txtIndex4Name1, "") Or
           JS_ErrorValidate(cmbIndex3ID, "") Or
           JS_ErrorValidate(cmbPeriodic, "") Or JS_ErrorValidate(cmbTrend, "") Or
           JS_ErrorValidate(cmbMultiRule, "") Or JS_ErrorValidate(cmbValueRule, "") Or JS_ErrorValidate(cmbScoreRule, "") Then
        ElseIf List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtIndex4ID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtIndex4ID, "Mã chỉ tiêu bị trùng.")
        Else
            BefSave = True
        End If
        ' Any failure, whether a missing field or a duplicate ID, shows the ErrorSave alert and
        ' leaves BefSave False, so ClickSave stops.
        If Not BefSave Then Func.AP_ShowAlertPanel("ErrorSave")

    End Function

#End Region

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Grid focus is set only for dialog use, so Enter or a double-click can pick a row at
        ' once.
        If Not Modal Then Exit Sub
        dgcList.Focus()
        dgcList.MainView.Focus()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        List.MenuID = MenuAllow.MenuID
        GridView()
        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

    End Sub

    Private Sub cmbIndex3ID_TextChanged(sender As Object, e As EventArgs) Handles cmbIndex3ID.TextChanged
        ' GetColumnValue reads the named column from the combo's current row to fill the read-only
        ' description box.
        txtIndex3Name.Text = cmbIndex3ID.GetColumnValue("Index3Name1")
    End Sub

    Private Sub cmbPeriodic_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodic.TextChanged
        txtPeriodic.Text = cmbPeriodic.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbTrend_TextChanged(sender As Object, e As EventArgs) Handles cmbTrend.TextChanged
        txtTrend.Text = cmbTrend.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbMultiRule_TextChanged(sender As Object, e As EventArgs) Handles cmbMultiRule.TextChanged
        txtMultiRule.Text = cmbMultiRule.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbValueRule_TextChanged(sender As Object, e As EventArgs) Handles cmbValueRule.TextChanged
        txtValueRule.Text = cmbValueRule.GetColumnValue("CodeName")
        ' Button state is toggled here only in status 1. In other states StatusChanged sets it, so
        ' a rule change during editing keeps btnValue disabled.
        If iStatus <> 1 Then Exit Sub
        ' Example: with iStatus 1, choosing ValueRule "L" enables btnValue; any other code
        ' disables it.
        btnValue.Enabled = cmbValueRule.Text.Equals("L")
    End Sub

    Private Sub cmbScoreRule_TextChanged(sender As Object, e As EventArgs) Handles cmbScoreRule.TextChanged
        txtScoreRule.Text = cmbScoreRule.GetColumnValue("CodeName")
        If iStatus <> 1 Then Exit Sub
        btnScore.Enabled = cmbScoreRule.Text.Equals("T")
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Example: three loaded rows give iStatus 1; an empty result gives 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        ' Enter returns the current ID only in dialog use; otherwise it does nothing here.
        If e.KeyCode = Keys.Return Then
            If Modal Then
                MenuAllow.EntryID = txtIndex4ID.Text
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 Then
            If Modal Then
                MenuAllow.EntryID = txtIndex4ID.Text
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                ' After an import, the grid and action bar are pointed at the list's ListBind
                ' again.
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Unlike Enter and double-click, this sets DialogResult without checking Modal.
        MenuAllow.EntryID = txtIndex4ID.Text
        Me.DialogResult = DialogResult.OK
    End Sub


    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        ' The ID dialog gets the box's MaxLength to limit the new ID. On OK the new value goes
        ' into the bound ID box, so it takes effect on the next save.
        With New CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtIndex4ID.Text
            .MaxLen = txtIndex4ID.Properties.MaxLength
            If .ShowDialog() = DialogResult.OK Then
                txtIndex4ID.Text = .ID2
            End If
        End With
    End Sub

    Private Sub btnValue_Click(sender As Object, e As EventArgs) Handles btnValue.Click
        With New HK_frmIndex4Val
            ' The child form receives MenuAllow.Clone with its MenuID changed to carry the "X"
            ' suffix.
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = MenuAllow.MenuID & "X"
            .Index4ID = txtIndex4ID.Text
            .Index4Name = txtIndex4Name1.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnScore_Click(sender As Object, e As EventArgs) Handles btnScore.Click
        ' The score form is not opened a second time while one is already open.
        If JS_IsOpenedForm("HK_frmIndex4Scr") Then Exit Sub
        With New HK_frmIndex4Scr
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = MenuAllow.MenuID & "R"
            .Index4ID = txtIndex4ID.Text
            .Index4Name = txtIndex4Name1.Text
            .UMName = txtUMName.Text
            .ShowDialog()
        End With
    End Sub

#Region "Action Bar Control"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The active filter is turned off so the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()

        iStatus = 2

        txtIndex4ID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A record whose ID is "ZZZ" is never deleted.
        If txtIndex4ID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            ' After ListDel succeeds, the row is removed from the binding source and AcceptChanges
            ' commits the removal, so it is not left pending in ListData.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Example: with 5 rows and PositionOld 4, the count drops to 4, so MoveLast lands on
            ' index 3; deleting at index 2 stays at 2, which is now the next row.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtIndex4Name1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' ListCount still includes the unsaved row. Example: adding to an empty list gives
                ' a count of 1, which is less than 2, so the status returns to 0.
                If List.ListCount < 2 Then iStatus = 0 Else iStatus = 1
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' RejectChanges reverts every uncommitted edit in ListData, not only the current
                ' row.
                List.ListData.RejectChanges()
        End Select

        ' The binding returns to the position held before the action only when it has moved.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID-change button needs status 1 and edit rights. The grid and find bar follow
        ' CanClose, so the list cannot be switched while a change is pending.
        btnID.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        btnValue.Enabled = iStatus = 1 AndAlso cmbValueRule.Text.Equals("L")
        btnScore.Enabled = iStatus = 1 AndAlso cmbScoreRule.Text.Equals("T")
        ' In status 3 the ID box is disabled, so the key cannot be typed over during an edit;
        ' btnID is the route for changing it.
        If iStatus <> 3 Then Exit Sub
        txtIndex4ID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Only the N key triggers a copy here, matching the "Ctrl+N" menu caption added in
        ' Me_Load.
        If e.KeyCode <> Keys.N Then Exit Sub
        Copy()
    End Sub

    Private Sub Copy()
        ' A copy is allowed only when Add is enabled; it enters status 2 and focuses the ID box so
        ' the copy gets a new key before saving.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtIndex4ID.Focus()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' The task panel opens only in status 1 and is keyed by the menu ID and the current record
        ' ID.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task", "Status"
                Dim tasks As New AP_clsTasks
                With tasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtIndex4ID.Text
                    .EntryID = ""
                    .IsTask = False
                    .IsRef = False
                End With
                Func.AP_ShowTaskPanel(tasks)
        End Select
    End Sub

#End Region

End Class
