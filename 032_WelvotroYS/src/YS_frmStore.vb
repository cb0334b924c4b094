' A store maintenance form that searches store records into a grid, shows the current row in bound
' editor fields, and runs add, copy, edit, save, undo, delete, ID change and Excel import or
' update. Every view shares the one YS_clsStore instance, whose ListBind source drives the grid,
' the action bar and the editors, so moving the position in one moves them all. iStatus holds the
' mode: 0 with no rows, 1 browsing, 2 for a new row, 3 editing. The handlers set it, and
' StatusChanged enables controls to match. Load runs IniGrid before DataBind, so the list carries
' the menu ID before the find bar's Find is called.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

Public Class YS_frmStore
    ''' <summary>
    ''' The single store list for the form; its ListBind is the shared binding source, and ListData
    ''' is the table behind it.
    ''' </summary>
    Private Property List As New YS_clsStore
    ''' <summary>
    ''' Applies the grid layout keyed by the menu ID and gives the list that same menu ID.
    ''' </summary>
    Private Sub IniGrid()
        Dim GrdLyo As New JS_GridLayout
        With GrdLyo
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        List.MenuID = MenuAllow.MenuID
    End Sub
    ''' <summary>
    ''' Reloads the list with the find bar's filter and rebinds both the grid and the action bar to
    ''' the same ListBind, so they stay in step.
    ''' </summary>
    Private Sub DataFind(ByVal Where As String)
        List.ListLoad(Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID + ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DockVisibility.AutoHide
        ' Each editor binds to ListBind rather than to a row, so it always shows whichever row is
        ' current in the grid.
        txtStoreID.DataBindings.Add(New Binding("Text", List.ListBind, "StoreID", True))
        txtStoreName1.DataBindings.Add(New Binding("Text", List.ListBind, "StoreName1", True))
        txtStoreName2.DataBindings.Add(New Binding("Text", List.ListBind, "StoreName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' Runs ListWrite and passes the current mode to the list before any check; then it blocks the
    ''' save on empty required fields or on a duplicate store ID.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or rather than OrElse evaluates both checks, so both fields can show their error icons
        ' at the same time.
        If JS_ErrorValidate(txtStoreID, "") Or JS_ErrorValidate(txtStoreName1, "") Then Return False
        If List.ListExists("") Then
            JS_ErrorPro.SetIconAlignment(txtStoreID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtStoreID, "Mã kho bị trùng.")
            Return False
        End If
        Return True
    End Function
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload resets the mode from the row count: 1 if rows exist, otherwise 0.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only in modal picker use, and only on a double click, the current store ID is returned
        ' to the caller through MenuAllow.EntryID.
        If Modal AndAlso e.Clicks > 1 Then
            MenuAllow.EntryID = txtStoreID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel" : List.ListImp()
            Case "Update"
                Dim frm = New AP_frmExcelUpdate
                With frm
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "StoreID"
                    .TblUpdate = "YS_tblStore"
                    ' The template table name is built from "z", JS_OutputName and a fixed suffix.
                    .TblTempl = "z" & JS_OutputName & "_YS_tmpStore"
                    ' After a confirmed update, the search runs again so the grid shows the rows
                    ' changed from Excel.
                    If .ShowDialog = DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtStoreID.Text
        DialogResult = DialogResult.OK
    End Sub
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        JS_ActionBar1.MsgClear()
        Dim frm As New YS_frmChangeID
        With frm
            .CLName = Text
            .ID1 = txtStoreID.Text
            .MaxLen = txtStoreID.Properties.MaxLength
            If .ShowDialog() = DialogResult.OK Then
                ' Choosing the same ID does nothing.
                If txtStoreID.Text.Equals(.ID2) Then Exit Sub
                ' Without merge, an existing target ID is refused; with merge, the new ID may
                ' already exist.
                If (Not .IsMerge AndAlso List.ListExists(.ID2)) Then
                    JS_ActionBar1.MsgSet = "Mã kho mới bị trùng, không chuyển được."
                    Exit Sub
                End If
                ' The text box takes the new ID only when ListChange reports success.
                If List.ListChange(.ID2) Then txtStoreID.Text = .ID2
            End If
        End With
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                ' The task panel opens only in browse mode, when a saved row is current.
                If iStatus <> 1 Then Exit Sub
                Dim AP_clsTasks As New AP_clsTasks
                With AP_clsTasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtStoreID.Text
                    .EntryID = txtStoreID.Text
                    .IsMsg = False
                    .IsTask = False
                    .IsRef = False
                End With
                AP_ShowTaskPanel(AP_clsTasks)
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        'Create Temp Row in List         
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        ' Mode 2 marks the row as new and unsaved, so Undo knows to remove it.
        iStatus = 2
        txtStoreID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' Deletion is skipped when the store ID equals "ZZZ".
        If txtStoreID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            ' AcceptChanges keeps the removed row from staying as a pending delete in ListData.
            ' Example: with five rows and PositionOld 4, four rows remain; 4 < 4 fails, so
            ' MoveLast lands on index 3. With PositionOld 2, the position stays at 2, which is now
            ' the next row.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If (JS_ActionBar1.PositionOld < List.ListBind.Count) Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtStoreName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the new row at the current position and recomputes the
                ' mode from the rows left.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount() < 1, 0, 1)
            Case 3
                ' Undoing an edit calls ListEdit again and returns to browse mode.
                List.ListEdit()
                iStatus = 1
        End Select
        ' Returns to the row that was current before the action began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' An ID change is offered only while browsing, and only when the menu allows edits.
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)
        dgcList.Enabled = CanClose
        ' The filter is off during add or edit, so the row being worked on cannot be filtered out
        ' of view.
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        ' The ID is locked while editing; it can be changed only through btnID.
        If iStatus = 3 Then
            txtStoreID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N shortcut runs the same copy as the Copy menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Follows the Add permission, then enters new-row mode before ListCopy creates the copy.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtStoreID.Focus()
    End Sub
End Class
