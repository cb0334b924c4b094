' A Windows Forms screen that maintains barcode records, each pairing a barcode with an item, a
' color and a size. It lists, adds, copies, edits, deletes, prints and imports them. On load,
' IniGrid lays out the grid and fills the three lookup editors, then DataBind sets up the find
' bar, runs the first search and binds the detail editors to List.ListBind, so the grid and the
' editors share one current row. The find bar's Where clause reaches List.ListLoad through
' DataFind, and the action bar's buttons drive List and the form's iStatus. When the form is shown
' modally, a double-click or the find bar's select action returns the current barcode through
' MenuAllow.EntryID.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking2010

Public Class YS_frmBarcode
    Inherits JS_Form
#Region "Khai bao bien"
    '----------------------------------Form---------------------------------------------------
    Private Property List As New YS_clsBarcode
#End Region
    '----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Lap danh muc
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub IniGrid()
        '-----------------------------------------------------------------------------------
        With New JS_GridLayout
            ' The menu ID keys the grid layout, and DataBind also uses it for the find settings
            ' and the Excel file name.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        ' ClickPrint later reads the rows held in dgvList.CheckSelection.
        dgvList.IsCustomSelection = True
        '--------------------------------------------------------------------------------------
        With New YS_slkItem
            .Search = slkItemID
            ' Only unlocked items are offered, and colors and sizes below use the same IsLocked=0
            ' filter.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New YS_slkColor
            .Search = slkColorID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New YS_slkSize
            .Search = slkSizeID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' Me_Load runs this before DataBind's first search, so List has its menu ID before any
        ' ListLoad.
        List.MenuID = MenuAllow.MenuID
    End Sub
    '-------------------------------------------------------------------------
    Private Sub DataFind(ByVal where As String)
        '-----------------------------------------------------------
        List.ListLoad(where)
        '----------------------------------------------------------
        dgcList.DataSource = List.ListBind
        ' The action bar shares the grid's binding source, so its Position and PositionOld index
        ' rows of List.ListBind, which ClickDel and ClickUndo rely on.
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    '------------------------------------------------------------------
    Private Sub DataBind()
        ' The default condition IsLocked = 0 makes the first search list only unlocked barcodes.
        Dim fnd As New JS_Find
        With fnd
            .DataField = "IsLocked"
            .DataFunc = "="
            .DataValue = 0
        End With
        With JS_FindBar1
            .IsExcelUpdate = True
            .FindDefaultAdd(fnd)
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            ' FindLoad takes the find settings stored for this menu before Find runs a search with
            ' them.
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        '--------------------------------------------------------------------------------------
        txtBarcode.DataBindings.Add(New Binding("Text", List.ListBind, "Barcode", True))
        slkItemID.DataBindings.Add(New Binding("Text", List.ListBind, "ItemID", True))
        slkColorID.DataBindings.Add(New Binding("Text", List.ListBind, "ColorID", True))
        slkSizeID.DataBindings.Add(New Binding("Text", List.ListBind, "SizeID", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' ListWrite is called and iSave is set from the form's status before any validation, so
        ' both have run by the time ListExists checks for a duplicate.
        List.ListWrite()
        List.iSave = iStatus
        ' Or evaluates both validations, not just the first, so both an empty item and an empty
        ' color can get their error marks in one save attempt.
        If JS_Funs.JS_ErrorValidate(slkItemID, "") _
        Or JS_Funs.JS_ErrorValidate(slkColorID, "") Then Return False
        ' Size is required only when no barcode is typed; with a barcode of "123" and no size,
        ' this check is skipped.
        If txtBarcode.Text.Equals("") Then
            If JS_Funs.JS_ErrorValidate(slkSizeID, "") Then Return False
        End If

        '--------------------------------------------------------------------------
        If List.ListExists Then
            ' A duplicate puts the error icon at the left of the barcode box with a "duplicate
            ' barcode" message, and the save is refused.
            JS_ErrorPro.SetIconAlignment(txtBarcode, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtBarcode, "Mã vạch bị trùng.")
            Return False
        End If
        Return True
    End Function
#Region "Form Event"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Me.Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "Grid --> Action"
    Private Sub dgvList_DataSourceChanged(sender As System.Object, e As System.EventArgs) _
            Handles dgvList.DataSourceChanged
        ' A search with no rows sets FirstNew, otherwise Modified; delete and undo of a new row
        ' apply the same rule.
        Me.iStatus = IIf(List.ListCount > 0, StatusX.Modified, StatusX.FirstNew)
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) _
        Handles dgvList.RowCellClick
        ' Only a modal form returns a value, and only on a double-click; txtBarcode follows the
        ' current row, so it holds that row's barcode.
        If Me.Modal AndAlso e.Clicks > 1 Then
            MenuAllow.EntryID = txtBarcode.Text
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
#End Region
#Region "Find --> New"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        With sender
            ' Tag "Excel" imports through List.ListImp, and tag "Update" opens the Excel update
            ' dialog.
            Select Case .Tag
                Case "Excel"
                    List.ListImp()
                Case "Update"
                    Dim Form As New AP.AP_frmExcelUpdate()
                    With Form
                        .MenuAllow = MenuAllow.Clone
                        .MenuID = MenuAllow.MenuID
                        .GridID = MenuAllow.MenuID
                        .ColPrimary = "Barcode"
                        .TblUpdate = "YS_tblBarcode"
                        ' With an output name of "ABC", the template table is
                        ' "zABC_YS_tmpBarcode"; rows are matched on the Barcode column against
                        ' YS_tblBarcode.
                        .TblTempl = "z" & JS_OutputName & "_YS_tmpBarcode"
                        If .ShowDialog() = DialogResult.OK Then
                            ' Searching again after a successful update shows the changed rows.
                            JS_FindBar1.Find()
                            JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                        End If
                    End With
            End Select
        End With
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtBarcode.Text
        Me.DialogResult = DialogResult.OK
    End Sub
#End Region

    Private Sub btnID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
#Region "Groupbox --> Tasks"
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) _
        Handles grbList.CustomButtonClick
        With e.Button.Properties
            Select Case .Tag
                Case "Task"
                    ' Tasks open only in Modified status, not while a record is being added or
                    ' edited.
                    If Me.iStatus <> StatusX.Modified Then Exit Sub
                    Dim Task As New AP.AP_clsTasks
                    With Task
                        .MenuID = MenuAllow.MenuID
                        ' The barcode serves as both the row key and the entry ID of the task
                        ' panel.
                        .MRowID = txtBarcode.Text
                        .EntryID = txtBarcode.Text
                        .IsMsg = False
                        .IsTask = False
                        .IsRef = False
                    End With
                    AP.Func.AP_ShowTaskPanel(Task)
            End Select
        End With
    End Sub
#End Region
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' With the grid filter off, the new row stays visible even if the filter would hide it;
        ' StatusChanged turns it back on.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        Me.iStatus = StatusX.New_
        txtBarcode.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A record whose barcode is exactly "ZZZ" is never deleted here.
        If txtBarcode.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges commits the removal in the table so the row is not left pending as a
            ' deleted row.
            List.ListData.AcceptChanges()
            Me.iStatus = IIf(List.ListCount > 0, StatusX.Modified, StatusX.FirstNew)
            '-------------------------------------------------------------------------------------------
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.iStatus = StatusX.Edit
        List.ListEdit()
        slkItemID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' A fresh session ID, with DataDel clearing earlier rows, keeps each print's selection
        ' apart.
        List.SessionID = JS_Funs.JS_NewID()
        With New AP.CZ_clsSelectedList()
            .SessionID = List.SessionID
            .MenuID = MenuAllow.MenuID
            .DataDel()
            ' With no checked rows, only the current record is printed; otherwise every checked
            ' row is.
            If dgvList.CheckSelection.SelectedRows.Count <= 0 Then
                .MRowID = txtBarcode.Text
                .EntryID = txtBarcode.Text
                .DataAdd()
            Else
                For Each row As DataRow In dgvList.CheckSelection.SelectedRows
                    .MRowID = row("Barcode")
                    .EntryID = row("Barcode")
                    .DataAdd()
                Next
            End If
            ' Printing happens only if the selection was saved.
            If .DataSave Then List.ListPrint()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' List saves only after BefSave passes, and only a successful save returns the form to
        ' Modified.
        If BefSave() Then
            With List
                If .ListSave Then
                    Me.iStatus = StatusX.Modified
                    List.ListEdit()
                End If
            End With
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case Me.iStatus
            Case StatusX.New_
                ' An unsaved new row is dropped from the current position and committed away; an
                ' edit is cancelled through ListEdit.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                Me.iStatus = IIf(List.ListCount < 1, StatusX.FirstNew, StatusX.Modified)
            Case StatusX.Edit
                List.ListEdit()
                Me.iStatus = StatusX.Modified
        End Select
        ' The row that was current before the action is selected again.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and find bar stay disabled while CanClose is false.
        dgcList.Enabled = Me.CanClose
        ' This relies on StatusX ordering: the filter is on only for statuses up to Modified.
        dgvList.ActiveFilterEnabled = IIf(Me.iStatus <= StatusX.Modified, True, False)
        JS_FindBar1.Enabled = Me.CanClose
        ' The barcode cannot change during an edit; it is the key column used by the Excel update
        ' and the task panel.
        If Me.iStatus = StatusX.Edit Then txtBarcode.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) _
        Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' N runs Copy, matching the Ctrl+N label of the menu item added in Me_Load.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub Copy()
        ' Copy follows the Add button's enabled state, so the shortcut cannot bypass it.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        ' Status becomes New_ before ListCopy, so Undo treats the copied row as a new one to
        ' remove.
        Me.iStatus = StatusX.New_
        List.ListCopy()
        txtBarcode.Focus()
    End Sub
End Class
