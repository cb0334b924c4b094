' Maintains size records (ID, two names, barcode, locked flag) in a grid with detail fields bound
' to the same data, and routes every load, add, copy, edit, save, delete, import and print through
' the YS_clsSize object held in List. Load runs IniGrid before DataBind, so List.MenuID is set
' before DataBind's initial search runs. Action bar handlers move iStatus between 0 (no rows), 1,
' 2 (adding) and 3 (editing), and the status handler enables the grid, find bar and ID controls
' from that value. When shown modally, a double-click or the find bar's select action returns the
' current size ID through MenuAllow.EntryID.
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class YS_frmSize : Inherits JS_Form
    ''' <summary>
    ''' Applies the grid layout stored under the menu ID and gives List the same menu ID, which
    ''' DataBind relies on.
    ''' </summary>
    Private Sub IniGrid()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        List.MenuID = MenuAllow.MenuID
    End Sub
    ''' <summary>
    ''' The grid and action bar share List.ListBind, so row navigation in either one moves the
    ''' other.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DockVisibility.AutoHide

        ' These controls bind to the same source as the grid, so they always show the current row;
        ' running DataBind a second time would fail because each property can be bound only once.
        txtSizeID.DataBindings.Add(New Binding("Text", List.ListBind, "SizeID", True))
        txtSizeName1.DataBindings.Add(New Binding("Text", List.ListBind, "SizeName1", True))
        txtSizeName2.DataBindings.Add(New Binding("Text", List.ListBind, "SizeName2", True))
        txtBarcode.DataBindings.Add(New Binding("Text", List.ListBind, "Barcode", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' ListWrite runs before validation so edited values reach the data, and iSave passes the add
    ''' (2) or edit (3) state to List; the result is False on a missing field or a duplicate ID.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or rather than OrElse runs both validations, so both empty fields get error icons at
        ' once.
        If JS_ErrorValidate(txtSizeID) Or JS_ErrorValidate(txtSizeName1) Then Return False
        If List.ListExists("") = True Then
            JS_ErrorPro.SetIconAlignment(txtSizeID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtSizeID, "Mã size bị trùng.")
            Return False
        End If
        Return True
    End Function
    Private Property List As New YS_clsSize
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' In picker mode, focusing the grid view lets the user choose with the keyboard straight
        ' away.
        If Modal = True Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload resets to 1 when rows exist and to 0 when none do.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Clicks > 1 means a double-click; the ID comes from the bound text box, i.e. the current
        ' row.
        If Modal = True AndAlso e.Clicks > 1 Then
            MenuAllow.EntryID = txtSizeID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                With New AP_frmExcelUpdate
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "SizeID"
                    .TblUpdate = "YS_tblSize"
                    .TblTempl = "z" & JS_OutputName & "_YS_tmpSize"
                    ' After an Excel update succeeds, the search runs again so the grid shows the
                    ' changed rows.
                    If .ShowDialog = DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtSizeID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        JS_ActionBar1.MsgClear()
        With New YS_frmChangeID
            .CLName = Text
            .ID1 = txtSizeID.Text
            .MaxLen = txtSizeID.Properties.MaxLength
            If .ShowDialog() = DialogResult.OK Then
                ' When IsMerge is set, the duplicate check is skipped, so an existing ID is
                ' accepted as the target.
                If txtSizeID.Text.Equals(.ID2) Then Return
                If .IsMerge = False AndAlso List.ListExists(.ID2) = True Then
                    JS_ActionBar1.MsgSet = "Mã size mới bị trùng, không chuyển được."
                    Return
                End If
                If List.ListChange(.ID2) Then txtSizeID.Text = .ID2
            End If
        End With
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                ' Tasks open only while browsing saved rows (state 1).
                If iStatus <> 1 Then Return
                Dim tasks As New AP_clsTasks
                With tasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtSizeID.Text
                    .EntryID = txtSizeID.Text
                    .IsMsg = False
                    .IsTask = False
                    .IsRef = False
                End With
                AP.Func.AP_ShowTaskPanel(tasks)
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off so that the new blank row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtSizeID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" is never deleted.
        If txtSizeID.Text.Equals("ZZZ") Then Return
        If List.ListDel() = True Then
            ' AcceptChanges keeps the removal from lingering as a pending delete. Example: with 5
            ' rows, deleting at position 4 leaves 4 rows; 4 is not less than 4, so MoveLast
            ' selects position 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtSizeName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Return
        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the new row at the current position; if the table is then
                ' empty, the state drops to 0.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListEdit()
                iStatus = 1
        End Select
        ' Both undo paths end on the row that was current before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID can be changed only while browsing, and only when editing is allowed.
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)
        dgcList.Enabled = CanClose
        ' The filter stays off during add and edit so the row being worked on stays visible.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then txtSizeID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' This check applies to Ctrl+N as well, so the shortcut cannot copy when Add is disabled.
        If JS_ActionBar1.AddEnable = False Then Return
        iStatus = 2
        List.ListCopy()
        txtSizeID.Focus()
    End Sub
End Class
