' Maintains a list of job titles. Rows are loaded through CL_clsJobTitle using the find bar's
' filter, and the grid, action bar and edit controls all bind to the same ListBind, so moving its
' position moves every view together. Action bar events drive add, copy, edit, save, undo and
' delete, and iStatus holds the mode: 0 means no rows, 1 browse, 2 adding, 3 editing. When the
' form is opened modally it works as a picker: Enter, a double-click or Selected writes the
' current ID to MenuAllow.EntryID and closes with OK.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmJobTitle
    ''' <summary>
    ''' Holds the loaded data (ListData) and its binding source (ListBind); every control below
    ''' binds to ListBind rather than to the table.
    ''' </summary>
    Private Property List As New CL_clsJobTitle
#Region "Khai báo Grid List"
    Private Sub GridList()
        With New JS_GridLayout
            ' MenuID keys the grid layout here, and the find bar and Excel file name in DataBind.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    Private Sub DataFind(ByVal _Where As String)
        ' The filter text is passed unchanged from the find bar's Where; the grid and the action
        ' bar are then pointed at the same binding source so their positions stay in step.
        Call List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()

    End Sub
#End Region

    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            ' The Excel file name is the menu ID plus the extension, so each menu gets its own
            ' workbook.
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        txtJobTitleID.DataBindings.Add(New Binding("Text", List.ListBind, "JobTitleID", True))
        txtJobTitleName1.DataBindings.Add(New Binding("Text", List.ListBind, "JobTitleName1", True))
        txtJobTitleName2.DataBindings.Add(New Binding("Text", List.ListBind, "JobTitleName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' ListWrite and iSave run before validation so List already holds the edited values and
        ' the save mode when ListExists checks for duplicates.
        List.ListWrite()
        List.iSave = iStatus
        Dim bCheck As Boolean = False
        ' Or, not OrElse, so both fields are validated and each empty one gets its own error icon.
        bCheck = JS_ErrorValidate(txtJobTitleID, "") Or JS_ErrorValidate(txtJobTitleName1, "")
        If bCheck Then
            Return False
        End If
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtJobTitleID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtJobTitleID, "Mã chức danh bị trùng.")
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Only when shown as a picker is focus moved into the grid, so keyboard selection works at
        ' once.
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call GridList()
        Call DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A reload that returns rows puts the form in browse mode (1); an empty result sets 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Modal Then
            ' The ID text box is bound to the current row, so its text is the selected row's ID.
            MenuAllow.EntryID = txtJobTitleID.Text
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Clicks above 1 means a double-click; single clicks only move the row.
        If e.Clicks > 1 AndAlso Modal Then
            MenuAllow.EntryID = txtJobTitleID.Text
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel" : List.ListImp()
            Case "Update"
                Dim frm As New AP.AP_frmExcelUpdate
                With frm
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "JobTitleID"
                    .TblUpdate = "CL_tblJobTitle"
                    ' The temp table name is built from "z", JS_OutputName and a fixed suffix.
                    .TblTempl = "z" & JS_OutputName & "_CL_tmpJobTitle"
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The find is re-run so the grid shows the rows just updated from Excel.
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtJobTitleID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is turned off so the new blank row is not hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtJobTitleID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" is never deleted.
        If txtJobTitleID.Text.Equals("ZZZ") Then
            Exit Sub
        End If
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges keeps the removed row from lingering as a pending deletion. Example:
            ' with 3 rows, deleting position 2 leaves Count 2, so 2 >= 2 and MoveLast goes to
            ' index 1; deleting position 0 stays at 0, which is now the next row.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtJobTitleName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then
            Exit Sub
        End If
        With List
            ' iStatus returns to browse only when the save succeeds; a failed save leaves the form
            ' in add or edit mode.
            If .ListSave() Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the unsaved row at the current position; if none remain
                ' the form falls back to the empty state.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListEdit()
                iStatus = 1
        End Select
        ' The row that was current before the add or edit is made current again.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Renaming an ID is offered only in browse mode and only with edit rights.
        btnID.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then
            ' In edit mode the key field is locked so an existing row's ID cannot change through
            ' the editor.
            txtJobTitleID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Call Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    Private Sub Copy()
        ' Copy obeys the same permission as Add, whether it comes from the menu or from Ctrl+N.
        If Not JS_ActionBar1.AddEnable Then
            Exit Sub
        End If
        iStatus = 2
        List.ListCopy()
        txtJobTitleID.Focus()
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim frm As New AP.CL_frmReID
        With frm
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtJobTitleID.Text
            .MaxLen = txtJobTitleID.Properties.MaxLength

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The new ID returned by the dialog is written into the bound text box, which
                ' updates the current row.
                txtJobTitleID.Text = .ID2
            End If
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frm.Dispose()
    End Sub

End Class
