' Shows a list of zones in a grid, with detail fields for the current row, a search bar and add,
' copy, edit, delete, undo, save, print and Excel import actions. Load sets up the grid layout,
' the nation combo and the search, then binds the detail controls to the same binding source the
' grid and action bar use, so moving in the grid moves the fields. Each action sets iStatus: 0
' with no rows, 1 after loading or saving with rows, 2 while adding or copying, 3 while editing.
' StatusChanged then locks the grid, filter and search while a row is being added or edited.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Public Class CL_frmZoneList
    Private Property List As New CL_clsZoneList

#Region "Functions"

#Region "Grid, Combo, Find, Bind"
    Private Sub GridView()
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' Only nations with IsLocked = 0 are offered in the combo.
    ''' </summary>
    Private Sub LoadCombo()
        With New CL.CL_cmbNationList
            .Combo = cmbNationID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' The grid and the action bar share List.ListBind, so both follow the same current row.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' With rows, the search panel auto-hides to free space; with none, it stays open so the
        ' user can search again.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
        ' These bindings are added only here, from Load.
        txtZoneID.DataBindings.Add(New Binding("Text", List.ListBind, "ZoneID", True))
        txtZoneName1.DataBindings.Add(New Binding("Text", List.ListBind, "ZoneName1", True))
        txtZoneName2.DataBindings.Add(New Binding("Text", List.ListBind, "ZoneName2", True))
        cmbNationID.DataBindings.Add(New Binding("Text", List.ListBind, "NationID", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
#End Region

    ''' <summary>
    ''' ListWrite and iSave run before the checks, so the list has the typed values and the current
    ''' status when ListExists runs.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or evaluates every operand, so all three empty fields get their error marks at once
        ' rather than only the first.
        If JS_ErrorValidate(txtZoneID, "") Or JS_ErrorValidate(txtZoneName1, "") Or JS_ErrorValidate(cmbNationID, "") Then Return False
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtZoneID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtZoneID, "Mã khu vực bị trùng.")
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call GridView()
        Call LoadCombo()
        Call DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub cmbNationID_TextChanged(sender As Object, e As EventArgs) Handles cmbNationID.TextChanged
        ' Shows the NationName1 column of the chosen nation beside the combo.
        txtNationID.Text = cmbNationID.GetColumnValue("NationName1")
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A load that returns rows goes to status 1, an empty one to 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        '... Xử lý Excel
        If sender.Tag = "Excel" Then
            List.ListImp()
            dgcList.DataSource = List.ListBind
            JS_ActionBar1.DataSource = List.ListBind
        End If
    End Sub
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtZoneID.Text
        ' Setting DialogResult closes the form when it is shown modally, and the caller can read
        ' the chosen ID from EntryID.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off first, so it cannot hide the new blank row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtZoneID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' For example, with five rows, deleting index 4 leaves four, so 4 >= 4 and the cursor
            ' moves to the new last row, index 3. Deleting index 2 stays at 2, which is now the
            ' next row.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtZoneName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Return
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add drops the unsaved row and commits that removal, so it is not left
                ' as a pending change.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                ' RejectChanges reverts every pending edit in ListData, not just the current row.
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The grid filter works only at status 0 or 1, never while adding or editing.
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        ' The zone ID is locked while editing, so only the names, nation and lock flag can change.
        If iStatus = 3 Then txtZoneID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        If Sender.Tag = "Copy" Then Copy()
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Windows.Forms.Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Both the menu item and Ctrl+N go through this check, so copying is never possible while
        ' adding is disabled.
        If JS_ActionBar1.AddEnable = False Then Return
        iStatus = 2
        List.ListCopy()
        txtZoneID.Focus()
    End Sub
#End Region

End Class
