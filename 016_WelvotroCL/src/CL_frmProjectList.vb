' Maintains a list of projects: loads them into a grid, shows the current row in bound editor
' fields, and handles add, copy, edit, undo, delete, save, print and Excel import through an
' action bar. The grid, the action bar and every editor share the single binding source exposed by
' List, so moving in the grid moves the fields too. iStatus holds the form's state: 0 when the
' list is empty, 1 when rows are loaded or after a save, 2 during add or copy, and 3 during edit.
' The action bar, the grid and the save logic all read that state.
Option Compare Text
Public Class CL_frmProjectList
    Inherits Libs.JS_Form
    '--- LIST
    Private Property List As CL_clsProjectList = New CL_clsProjectList
    ''' <summary>
    ''' Sets up the grid layout under the menu ID. It fills the customer combo with only unlocked
    ''' customer objects.
    ''' </summary>
    Private Sub GridList()
        Dim obj As New Libs.JS_GridLayout
        With obj
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        '---
        Dim optList As New CL_cmbObjectList
        With optList
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0) AND (IsCustomer=1)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' The grid and the action bar get the same binding source, so the action bar's position always
    ''' follows the grid row.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Binding with formatting enabled lets DBNull and typed columns convert to and from control
    ''' text.
    ''' </summary>
    Private Sub DataBind()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '---
        txtProjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjectID", True))
        txtProjectName1.DataBindings.Add(New Binding("Text", List.ListBind, "ProjectName1", True))
        txtProjectName2.DataBindings.Add(New Binding("Text", List.ListBind, "ProjectName2", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        nudAmount.DataBindings.Add(New Binding("Text", List.ListBind, "Amount", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

    End Sub
    ''' <summary>
    ''' Returns False at the first failing check, leaving an error icon on the field at fault.
    ''' ListWrite and iSave run before validation, so they run even when the save is then refused.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, evaluates both checks, so an empty ID and an empty name are both flagged
        ' at once.
        If Libs.JS_Funs.JS_ErrorValidate(txtProjectID, "") _
            Or Libs.JS_Funs.JS_ErrorValidate(txtProjectName1, "") Then
            Return False
        End If
        '---
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            Libs.JS_Common.JS_ErrorPro.SetIconAlignment(cldDate1, ErrorIconAlignment.MiddleLeft)
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            Return False
        End If
        If List.ListExists() = True Then
            Libs.JS_Common.JS_ErrorPro.SetIconAlignment(txtProjectID, ErrorIconAlignment.MiddleLeft)
            Libs.JS_Common.JS_ErrorPro.SetError(txtProjectID, "Mã dự án bị trùng.")
            Return False
        End If
        Return True
    End Function
    '--- FORM
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' As a modal picker, focus goes straight to the grid so the user can choose a row by
        ' keyboard.
        If Modal = True Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridList()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    '--- OBJECT
    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
    End Sub
    '--- DGV
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets 1 when rows are loaded and 0 when the source is empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If Modal = True Then
            ' A double-click returns the current row's ID, read through the bound text box.
            ' Setting DialogResult closes the modal form.
            If e.Clicks > 1 Then
                MenuAllow.EntryID = txtProjectID.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    '--- FINDBAR
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Under Option Compare Text, this comparison against the tag ignores case.
        Select Case sender.Tag
            Case "Excel" 'Excel
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtProjectID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    '--- TXT
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim objectfrm = New AP.CL_frmReID
        With objectfrm
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtProjectID.Text
            .MaxLen = txtProjectID.Properties.MaxLength
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtProjectID.Text = .ID2
            End If
        End With
        objectfrm.Dispose()
    End Sub
    '--- ACTIONBAR
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Switches off the grid filter so the newly added row is not hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtProjectID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' String.Equals compares ordinally, ignoring Option Compare Text, so only the exact text
        ' "ZZZ" is protected from deletion.
        If txtProjectID.Text.Equals("ZZZ") = True Then Exit Sub
        If List.ListDel() = True Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges drops the removed row from the DataTable's pending changes.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' This keeps the selection in range. With 5 rows, deleting index 4 leaves Count 4, so
            ' the code moves to the last row, index 3. Deleting index 2 stays at 2, which is now
            ' the next row.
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
        txtProjectName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            If .ListSave() = True Then
                iStatus = 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In status 2, the unsaved added row is removed. In status 3, ListEdit is called again and
        ' the state returns to 1.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                iStatus = 1
                List.ListEdit()
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID-change button works only while browsing with edit rights. The ID field is locked
        ' during edit, so in that state the key can change only through that dialog.
        btnID.Enabled = (iStatus = 1 AndAlso MenuAllow.IsEdit)
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then txtProjectID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    '--- FUNCTION
    Private Sub Copy()
        ' The AddEnable guard makes Ctrl+N and the Copy menu follow the same rights and state as
        ' Add.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtProjectID.Focus()
    End Sub
End Class
