' Keeps a list of job records in a grid with a detail panel. One CL_clsJobList instance backs the
' form, and its ListBind binding source feeds the grid, the action bar and each bound detail
' control. On load the grid layout and find bar are set up and the detail controls are bound, and
' searches reload the rows through DataFind. Action-bar handlers call add, copy, edit, undo,
' delete and save on the list object and set iStatus, and StatusChanged enables or disables
' controls from that value. When the form is shown modally, a double-click, Enter or the find
' bar's select action returns the current job ID through MenuAllow.EntryID.
Option Compare Text

Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class CL_frmJobList

    ''' <summary>
    ''' The shared data object for every handler. Its ListBind is the source for the bindings made
    ''' in DataBind, so the detail controls follow the grid's current row.
    ''' </summary>
    Private Property List As New CL_clsJobList

#Region "Private Methods"

    ''' <summary>
    ''' Applies the grid layout keyed by the menu ID, so each menu that opens this form gets its own
    ''' column setup.
    ''' </summary>
    Private Sub GridView()
        Dim GV As New JS_GridLayout
        With GV
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        GV = Nothing
    End Sub

    ''' <summary>
    ''' Reloads rows for the filter, then hands ListBind to both the grid and the action bar again
    ''' so both show the new data.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    Private Sub DataBind()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = Me.MenuAllow.MenuID & ".xlsx"
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        ' Each binding has formatting turned on. IsProduct and IsLocked bind to Checked, and the
        ' other fields bind to Text.
        txtJobID.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "JobID", True))
        txtJobName1.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "JobName1", True))
        txtJobName2.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "JobName2", True))
        chkIsProduct.DataBindings.Add(New Windows.Forms.Binding("Checked", List.ListBind, "IsProduct", True))
        chkIsLocked.DataBindings.Add(New Windows.Forms.Binding("Checked", List.ListBind, "IsLocked", True))
        txtSOMRowID.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "SOMRowID", True))
    End Sub

    ''' <summary>
    ''' Copies the editor values into the list before validating, so ListExists checks the ID the
    ''' user typed. On a duplicate it leaves the error icon on txtJobID and returns False.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()

        List.ListWrite()
        ' Passes the current mode to the list object: 2 after add or copy, 3 after edit.
        List.iSave = Me.iStatus

        ' Or evaluates both checks, not OrElse, so both fields get their error marks at once.
        If JS_ErrorValidate(txtJobID, "") Or JS_ErrorValidate(txtJobName1, "") Then Return False

        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtJobID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtJobID, "Mã trung tâm chi phí bị trùng.")
            Return False
        End If

        Return True
    End Function

#End Region

#Region "Events Form"

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The grid takes focus on activation only in modal use, so Enter can pick a row right
        ' away.
        If Not Me.Modal Then Exit Sub
        dgcList.Focus()
        dgcList.MainView.Focus()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridView()
        DataBind()

        ' The "Copy" tag given here is the value JS_ActionBar1_MenuClick tests.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Each new data source resets the mode to 1 when rows exist, or to 0 for an empty list.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode <> Keys.Return Then Exit Sub
        If Not Me.Modal Then Exit Sub

        Me.MenuAllow.EntryID = txtJobID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A single click does nothing. A click count of 2 or more picks the row.
        If e.Clicks <= 1 Then Exit Sub
        If Not Me.Modal Then Exit Sub

        Me.MenuAllow.EntryID = txtJobID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Dim TAG = sender.Tag
        ' Under Option Compare Text this tag comparison ignores case.
        If TAG = "Excel" Then List.ListImp()
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        Me.MenuAllow.EntryID = txtJobID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        ' A job with a SOMRowID cannot have its ID changed. A two-language message is shown
        ' through the action bar instead.
        If Not txtSOMRowID.Text.Equals("") Then
            With JS_Msg
                .Msg1 = "Mã TTCP này chuyển từ Đơn hàng/Sản phẩm qua. Không thể sửa mã được."
                .Msg2 = "This Cost center ID from SO. You can not delete or edit"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Exit Sub
        End If

        ' The ID-change dialog gets the old ID and the editor's maximum length. Only an OK result
        ' writes ID2 back into txtJobID.
        Dim f As New AP.CL_frmReID
        With f
            .CLID = Me.MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtJobID.Text
            .MaxLen = txtJobID.Properties.MaxLength
            If .ShowDialog = Windows.Forms.DialogResult.OK Then txtJobID.Text = .ID2
        End With
        f.Dispose()
    End Sub

#End Region

#Region "Tool Bar"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The active filter is switched off so it cannot hide the newly added row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtJobID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" is never deleted here.
        If txtJobID.Text.Equals("ZZZ") Then Exit Sub

        If Not List.ListDel Then Exit Sub

        ' AcceptChanges keeps the removed row from staying a pending change. For example, deleting
        ' the last of 5 rows (PositionOld 4) leaves 4 rows, so 4 >= 4 moves to the last row, index
        ' 3.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtJobName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If Not .ListSave Then Exit Sub
            ' Mode returns to 1 only when both BefSave and ListSave succeed.
            iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case Me.iStatus
            Case 2
                ' Undoing an add removes the row at the current position. ListCount is read before
                ' that removal. Undoing an edit calls ListEdit and returns to mode 1.
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListEdit()
        End Select

        ' Returns to the row that was selected before the action started.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID-change button works only in mode 1 with edit rights. The grid filter stays active
        ' only in modes 0 and 1.
        btnID.Enabled = iStatus = 1 AndAlso Me.MenuAllow.IsEdit

        dgcList.Enabled = Me.CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = Me.CanClose

        ' In edit mode the ID box is disabled, so IDs change only through btnID.
        If iStatus = 3 Then
            txtJobID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim TAG = Sender.Tag
        If TAG = "Copy" Then Call Copy()
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) _
        Handles JS_ActionBar1.ControlShortcut
        ' The N shortcut runs the same copy as the menu item.
        If e.KeyCode = Keys.N Then Call Copy()
    End Sub
#End Region

    Private Sub Copy()
        ' Copy follows the Add button's enabled state, so the shortcut cannot copy when adding is
        ' off.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = 2
        List.ListCopy()
        txtJobID.Focus()
    End Sub

    Private Sub grbList_CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Loading from orders or items runs only in modes 0 or 1, and only when iSPC is 10 or the
        ' user is an admin.
        If iStatus > 1 Then Exit Sub
        If MenuAllow.iSPC <> 10 AndAlso Not JS_IsAdmin Then Exit Sub

        Dim TAG = e.Button.Properties.Tag
        If TAG = "SO" Then
            List.ListGetSO()
            ' ListBind is handed to the grid and action bar again after the load, the same as in
            ' DataFind.
            dgcList.DataSource = List.ListBind
            JS_ActionBar1.DataSource = List.ListBind
        ElseIf TAG = "Item" Then
            List.ListGetFI()
            dgcList.DataSource = List.ListBind
            JS_ActionBar1.DataSource = List.ListBind
        End If
    End Sub
End Class
