' Shows a list of records in a grid and lets the user add, copy, edit, delete, save and undo them
' through an action bar. The grid, the action bar and the detail editors all bind to the same
' List.ListBind source, so moving its position changes the row for all of them. iStatus holds the
' form's mode and drives each action. When the form is modal, Enter or a double-click puts the
' current RefID in MenuAllow.EntryID and closes it with OK.
Option Compare Text

Imports Welvotro.Libs

Public Class DM_frmDebtInter : Inherits JS_Form
    ''' <summary>
    ''' Holds the records; ListBind is the shared binding source, and ListData is its table, where
    ''' changes are accepted or rejected.
    ''' </summary>
    Public Property List As New DM_clsDebtInter
    Private Sub Grid()
        Dim idx As New JS_GridLayout
        With idx
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    Private Sub DataFind()
        ' Reloads the records and points the grid and the action bar at the binding source; it
        ' runs again after each successful save.
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        ' Load calls this once, after DataFind, so ListBind already exists when the bindings are
        ' made.
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        nudInterDay.DataBindings.Add(New Binding("Value", List.ListBind, "InterDay", True))
        nudInter30.DataBindings.Add(New Binding("Value", List.ListBind, "Inter30", True))
        nudInterMed.DataBindings.Add(New Binding("Value", List.ListBind, "InterMed", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "Remark", True))

        txtRefID.DataBindings.Add(New Binding("Text", List.ListBind, "RefID", True))
        cldDebtDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DebtDate", True))
        txtDebtName1.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectName1", True))
        txtInvRemark.DataBindings.Add(New Binding("Text", List.ListBind, "InvRemark", True))

    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by any route leaves the current RefID in MenuAllow.EntryID for the code that
        ' opened the form.
        MenuAllow.EntryID = txtRefID.Text
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        iStatus = 3
        Call Grid()
        Call DataFind()
        Call DataBind()
        nudInter30.MinValue = 0
        cldDebtDate.Properties.DisplayFormat.FormatString = "d"
        cldDate1.Properties.EditFormat.FormatString = "d"
        ' Tạo menu copy
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Status is 1 when the list has rows and 0 when it is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Modal Then
                MenuAllow.EntryID = txtRefID.Text
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 Then
            If Modal Then
                MenuAllow.EntryID = txtRefID.Text
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new row can't be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = Enums.vbStatus.AddNew
        nudInter30.Focus()
        List.ListWrite()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A sender whose Tag is "Deny" cancels the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            ' PositionOld is the row position before the action; the code removes that row, then
            ' returns to the same index or, if the deleted row was last, to the new last row.
            ' Example: with 3 rows, deleting index 2 leaves 2 rows, 2 < 2 fails, and MoveLast
            ' selects index 1.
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
        iStatus = Enums.vbStatus.Edit
        cldDebtDate.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            ' Gives the list the current mode before it saves.
            .iSave = iStatus
            If .ListSave Then
                iStatus = Enums.vbStatus.Browse
                Call DataFind()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case Enums.vbStatus.AddNew
                ' The count still includes the unsaved new row, so 1 means it was the only row and
                ' the status becomes Exit.
                If List.ListCount > 1 Then
                    iStatus = Enums.vbStatus.Browse
                Else
                    iStatus = Enums.vbStatus.Exit
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case Enums.vbStatus.Edit
                iStatus = Enums.vbStatus.Browse
                ' Drops every pending edit in the table.
                List.ListData.RejectChanges()
        End Select
        ' Returns to the row that was current before the add or edit.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is enabled only while CanClose is true.
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                ' Copy goes into add mode like Add, then ListCopy fills the new row.
                iStatus = Enums.vbStatus.AddNew
                List.ListCopy()
                txtRefID.Focus()
        End Select
    End Sub
End Class
