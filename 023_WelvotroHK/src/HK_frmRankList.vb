' Maintains rank records (class, rank ID, name, score and bonus rate) in a grid with a detail
' panel, backed by HK_clsRanList. On load, the form sets up the grid, the find bar and the class
' combo, then binds the detail editors to List.ListBind so they follow the grid's current row.
' Searches fill List through DataFind. The action bar's add, edit, copy, save, undo and delete
' handlers move iStatus between 0 (no rows), 1 (browsing), 2 (new row) and 3 (editing). When shown
' modally, Enter, a double click or the find bar's select returns the current RankID in
' MenuAllow.EntryID.
Imports Welvotro.Libs
Public Class HK_frmRankList
    ''' <summary>
    ''' The grid, the action bar and the detail editors all read from this instance's ListBind.
    ''' </summary>
    Private Property List As New HK_clsRanList

#Region "Khai báo biến"
#End Region

#Region "Hàm tự tạo"
    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        With New HKcmbClass
            .Combo = cmbClassID
            ' The class combo offers only classes whose IsLocked is 0.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' The grid and the action bar are both pointed at the same ListBind, so the action bar's
    ''' Position and PositionOld refer to grid rows.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Formatting is enabled on each binding. This runs once from Me_Load, because binding the same
    ''' control property a second time throws.
    ''' </summary>
    Private Sub DataBind()
        cmbClassID.DataBindings.Add(New Binding("Text", List.ListBind, "ClassID", True))
        txtRankID.DataBindings.Add(New Binding("Text", List.ListBind, "RankID", True))
        txtRankName.DataBindings.Add(New Binding("Text", List.ListBind, "RankName", True))
        nudScore1.DataBindings.Add(New Binding("Value", List.ListBind, "Score1", True))
        nudBonusRate.DataBindings.Add(New Binding("Value", List.ListBind, "BonusRate", True))
    End Sub
    ''' <summary>
    ''' Returns True only when all three required fields pass and ListExists finds no clash.
    ''' ListWrite and iSave run before any check.
    ''' </summary>
    Private Function BefSave() As Boolean
        BefSave = False
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' The chain uses Or, not OrElse, so all three controls are validated and flagged at once.
        ' A True result means that field failed.
        If JS_Funs.JS_ErrorValidate(txtRankID, "") Or _
            JS_Funs.JS_ErrorValidate(txtRankName, "") Or _
            JS_Funs.JS_ErrorValidate(cmbClassID, "") Then
        ElseIf List.ListExists() Then
            ' A duplicate rank ID puts the error icon on txtRankID.
            JS_Common.JS_ErrorPro.SetIconAlignment(txtRankID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtRankID, "Mã xếp loại bị trùng.")
        Else
            BefSave = True
        End If
        ' Every failed branch shows the "ErrorSave" alert, including the empty branch taken when
        ' required fields fail.
        If Not BefSave Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function
#End Region

#Region "Xử lý các sự kiện của Form: Load, Closing,..."
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' In modal mode, focus goes to the grid view on each activation, so Enter can select a row
        ' at once.
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        GridView()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "Khai báo các sự kiện"
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles dgvList.DataSourceChanged
        ' Whenever the grid's data source changes, any add or edit mode is dropped: the state
        ' becomes 1 when rows exist and 0 when none do.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles dgvList.KeyDown
        ' Enter returns a selection only when the form is modal. txtRankID holds the current row's
        ' key because it is bound to ListBind.
        If e.KeyCode = Keys.Enter Then
            If Modal Then
                MenuAllow.EntryID = txtRankID.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) _
        Handles dgvList.RowCellClick
        ' Two or more clicks count as choosing the row.
        If e.Clicks > 1 Then
            If Modal Then
                MenuAllow.EntryID = txtRankID.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
        Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
        Handles JS_FindBar1.SelectedClick
        ' Unlike Enter and double click, this returns a selection without checking Modal.
        MenuAllow.EntryID = txtRankID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmbClassID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbClassID.TextChanged
        ' Shows the selected class's name. It also fires when the binding changes the combo as the
        ' row moves.
        txtClassName.Text = cmbClassID.GetColumnValue("ClassName1")
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        ' State 2 tells Undo to remove this new row instead of rejecting changes.
        iStatus = 2
        txtRankID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickDel
        ' A row whose RankID is "ZZZ" is never deleted.
        If txtRankID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            ' The row leaves the binding only after ListDel succeeds, and AcceptChanges keeps the
            ' removal from staying pending.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' The cursor keeps its index, or moves to the last row when the deleted row was last.
            ' For example, deleting index 4 of 5 rows lands on index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtRankName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            ' iStatus returns to 1 only when ListSave succeeds, so a failed save stays in add or
            ' edit mode.
            If .ListSave Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the row at Position and accepts the change.
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then iStatus = 0 Else iStatus = 1
            Case 3
                iStatus = 1
                ' Undoing an edit rolls back every pending change in the table, not just the
                ' current row.
                List.ListData.RejectChanges()
        End Select
        ' Afterwards the cursor returns to the row it was on before the action began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.StatusChanged
        ' The grid and the find bar follow CanClose. In edit mode the key field is disabled, and
        ' nothing here re-enables it.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then
            txtRankID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            ' The Copy menu item and the Ctrl+N shortcut both go through Copy.
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N : Copy()
        End Select
    End Sub
    Private Sub Copy()
        ' Copy is ignored while the action bar's add button is disabled.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtRankID.Focus()
    End Sub
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Task and status panels open only while browsing, keyed by the current RankID.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task", "Status"
                Dim _Task As New AP.AP_clsTasks
                With _Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtRankID.Text
                    .EntryID = ""
                    .IsTask = False
                    .IsRef = False
                End With
                AP.Func.AP_ShowTaskPanel(_Task)
        End Select
    End Sub
#End Region

End Class
