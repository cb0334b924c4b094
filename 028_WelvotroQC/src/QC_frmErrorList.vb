' Maintains a list of QC error codes: a find bar loads rows into List.ListBind, and the grid, the
' action bar and the editor controls all share that binding source. Action bar events drive add,
' copy, edit, save, delete and undo. The handlers track the mode in iStatus: 0 with no rows, 1
' with rows, 2 after add or copy, and 3 while editing. StatusChanged reads iStatus to enable or
' disable controls. Load must run the layout and the bindings before the first find.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class QC_frmErrorList
    ''' <summary>
    ''' One list object holds the rows (ListData) and their binding source (ListBind), so a position
    ''' change there moves the grid and every bound editor together.
    ''' </summary>
    Private WithEvents List As New QC_clsErrorList

    Private Sub GridView()
        Dim Lay = New JS_GridLayout With {
            .GridID = MenuAllow.MenuID,
            .GridView = dgvView
        }
        Lay.GridLayout()
    End Sub

    ''' <summary>
    ''' The where-clause from the find bar drives the load, and the grid and action bar are then
    ''' pointed back at the binding source.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgvControl.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        With JS_FindBar1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Both combos are filled only with rows whose IsLocked is 0.
        Dim _ErrorGrp As New QC_cmbErrorGrp With {
            .Combo = cmbErrorGrpID,
            .Where = " WHERE (IsLocked=0)"
        }
        _ErrorGrp.DataLoad()

        Dim _ErrorLevel As New QC_cmbErrorLevel With {
            .Combo = cmbErrorLevelID,
            .Where = " WHERE (IsLocked=0)"
        }
        _ErrorLevel.DataLoad()

        ' The last argument, True, turns on formatting for each binding.
        txtErrorID.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorID", True))
        txtErrorName1.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorName1", True))
        txtErrorName2.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorName2", True))
        cmbErrorGrpID.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorGrpID", True))
        cmbErrorLevelID.DataBindings.Add(New Binding("Text", List.ListBind, "ErrorLevelID", True))

        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        ' Old error icons are cleared first, so marks from a failed attempt do not linger.
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        ' The current mode (2 for add, 3 for edit) is handed to the list before the checks run.
        List.iSave = iStatus
        ' Or, not OrElse, is used here, so all four validations run even after one of them returns
        ' True.
        If JS_ErrorValidate(txtErrorID, "") _
        Or JS_ErrorValidate(txtErrorName1, "") _
        Or JS_ErrorValidate(cmbErrorLevelID, "") _
        Or JS_ErrorValidate(cmbErrorGrpID, "") Then
            Return False
        End If

        ' A duplicate ID is flagged on the ID box and blocks the save.
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtErrorID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtErrorID, "Mã lỗi bị trùng.")
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Order matters here: set the list's menu, lay out the grid, attach the bindings, then add
        ' Copy under the Add button.
        List.MenuID = MenuAllow.MenuID

        GridView()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvView.DataSourceChanged
        ' For example, 0 loaded rows gives mode 0, and 5 rows gives mode 1.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Only the Excel item is handled: the imported rows are rebound the same way DataFind
        ' does.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgvControl.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' The current ID is returned through MenuAllow.EntryID, and setting DialogResult closes
        ' the form when it is shown modally.
        MenuAllow.EntryID = txtErrorID.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmbErrorGrpID_TextChanged(sender As Object, e As EventArgs) Handles cmbErrorGrpID.TextChanged
        txtErrorGrpName.Text = cmbErrorGrpID.GetColumnValue("ErrorGrpName1")
    End Sub

    Private Sub cmbErrorLevelID_TextChanged(sender As Object, e As EventArgs) Handles cmbErrorLevelID.TextChanged
        txtErrorLevelName.Text = cmbErrorLevelID.GetColumnValue("ErrorLevelName1")
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim frm As New CL_frmReID
        With frm
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtErrorID.Text
            .MaxLen = txtErrorID.Properties.MaxLength
            ' The new ID is copied back only when the dialog returns OK.
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtErrorID.Text = .ID2
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtErrorID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" is never deleted here.
        If txtErrorID.Text.Equals("ZZZ") Then Return
        If Not List.ListDel() Then Return
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        ' AcceptChanges keeps the removed row from staying as a pending delete.
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)

        ' For example, with 3 rows and the delete at position 2, 2 rows remain and 2 < 2 fails, so
        ' the list moves to the last row (index 1). A delete at position 0 keeps the list at 0.
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld

        Else
            List.ListBind.MoveLast()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtErrorName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return

        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' ListCount still includes the unsaved new row, so a count of 2 means one real row
                ' is left, giving mode 1.
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' RejectChanges works on the whole table, discarding every pending edit, not just
                ' the current row.
                List.ListData.RejectChanges()
        End Select

        ' The list returns to the row that was current before the add or edit.
        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgvControl.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        ' Re-ID is allowed only while browsing saved rows.
        btnID.Enabled = iStatus = 1

        If iStatus = 3 Then
            ' The ID stays locked while editing, and nothing in this handler turns it back on.
            txtErrorID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub

    Private Sub Copy()
        ' Copy, from the menu or Ctrl+N, obeys the same permission as the Add button.
        If Not JS_ActionBar1.AddEnable Then Return
        iStatus = 2
        List.ListCopy()
        txtErrorID.Focus()
    End Sub
End Class
