' A maintenance form for signal records: a CL_clsSignal list loads rows into a grid, and detail
' editors bind to the same binding source. Action-bar and find-bar events drive add, copy, edit,
' delete, undo, save, print and Excel import. The handlers share iStatus as the editing mode: 0
' for an empty list, 1 for browsing, 2 for a new or copied row, 3 for editing an existing row.
' When the form is shown modally, Enter, a double-click or the find bar's select action returns
' the current SignalID through MenuAllow.EntryID with DialogResult OK.
Option Compare Text
Imports System
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.Utils
Imports Welvotro.Libs
Imports System.Windows.Forms

Public Class CL_frmSignal
    Inherits JS_Form

    ''' <summary>
    ''' The grid, the action bar and every bound editor share this object's ListBind, so moving the
    ''' position in one moves the others.
    ''' </summary>
    Private Property List As New CL_clsSignal
    Private Sub GridView()
        Dim mGrid As New Libs.JS_GridLayout
        With mGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    ''' <summary>
    ''' Reloads with the find bar's filter text, then re-points the grid and the action bar at
    ''' ListBind so navigation stays shared.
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
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' After the first search, the criteria panel auto-hides if rows came back; with an empty
        ' result it stays open.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        'Master
        txtSignalID.DataBindings.Add(New Binding("Text", List.ListBind, "SignalID", True))
        txtSignalName1.DataBindings.Add(New Binding("Text", List.ListBind, "SignalName1", True))
        txtSignalName2.DataBindings.Add(New Binding("Text", List.ListBind, "SignalName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

    End Sub

    ''' <summary>
    ''' Returns False to block saving. iSave receives the current mode, so the list can tell a new
    ''' row (2) from an edited one (3).
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Both fields are validated before the test, so both error icons can show at once.
        Dim kTopic As Boolean = JS_ErrorValidate(txtSignalID)
        Dim kGroup As Boolean = JS_ErrorValidate(txtSignalName1)
        If kTopic Or kGroup Then : Return False
        Else
            ' The duplicate check runs only after both required fields pass. The message means the
            ' category code is a duplicate.
            If List.ListExists Then
                JS_ErrorPro.SetIconAlignment(txtSignalID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtSignalID, "Mã danh mục bị trùng.")
                Return False
            End If
            Return True
        End If
    End Function

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Modal = True Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub

    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Recomputes the mode whenever the grid's source changes: 1 if the list has rows,
        ' otherwise 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Modal = True Then
                MenuAllow.EntryID = txtSignalID.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only a double-click (Clicks of 2 or more) returns a selection.
        If CType(e, System.Windows.Forms.MouseEventArgs).Clicks > 1 Then
            If Modal = True Then
                MenuAllow.EntryID = txtSignalID.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Tag is read late-bound. An Excel import replaces the list contents, so both controls are
        ' rebound to ListBind.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtSignalID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Opens the re-ID dialog with the current ID and the text box's length limit. On OK, the
    ''' returned ID is written into the bound ID box.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New AP.CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtSignalID.Text
            .MaxLen = txtSignalID.Properties.MaxLength
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSignalID.Text = .ID2
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns the grid filter off so that the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtSignalID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is ZZZ is never deleted.
        If txtSignalID.Text.Equals("ZZZ") Then : Exit Sub : End If
        If List.ListDel() Then
            ' PositionOld is the row that was current before the action. AcceptChanges keeps the
            ' removal from staying as a pending deletion. Example: with 5 rows, deleting index 4
            ' leaves 4 rows; 4 >= 4, so the position moves to the last row, index 3. Deleting
            ' index 1 instead makes the next row current at index 1.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtSignalName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then : Exit Sub : End If
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In mode 2, the unsaved new row at the current position is dropped. In mode 3,
        ' RejectChanges reverts every unaccepted change in ListData. Either way, the previous
        ' position is restored afterwards.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else : iStatus = 1
                End If
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Re-ID is offered only while browsing and only with edit permission. The grid and find
        ' bar follow CanClose, and filtering is allowed only in modes 0 and 1.
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        ' While editing, the ID box is locked, so IDs change only through the re-ID dialog.
        If iStatus = 3 Then
            txtSignalID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Ctrl+N runs the same copy as the menu item added at load.
        If e.KeyCode = Keys.N Then : Copy() : End If
    End Sub

    Private Sub Copy()
        ' Copying respects the same permission state as Add, then enters new-row mode.
        If JS_ActionBar1.AddEnable = False Then : Exit Sub : End If
        iStatus = 2
        List.ListCopy()
        txtSignalID.Focus()
    End Sub


End Class
