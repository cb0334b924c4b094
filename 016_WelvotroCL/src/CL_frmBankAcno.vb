' Lists, finds, imports, prints and edits bank account records held by a CL_clsBankAcno instance.
' Load lays out the grid, runs the find bar's first search, and binds every editor to the same
' ListBind source as the grid and action bar, so all of them follow one current row. The integer
' iStatus tracks the mode: 0 when the list is empty, 1 when browsing rows, 2 while adding or
' copying, and 3 while editing. The action bar handlers set that mode, and Save runs the BefSave
' checks before ListSave.
Option Compare Text
Imports Welvotro.Libs

Public Class CL_frmBankAcno
    ''' <summary>
    ''' The single data holder for the form, whose ListBind is shared by the grid, the action bar
    ''' and every bound editor.
    ''' </summary>
    Private Property List As New CL_clsBankAcno
    Private Sub GridView()
        Dim obj As New Libs.JS_GridLayout
        With obj
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' Each new search repoints the grid and the action bar at ListBind, so their position stays in
    ''' step with the bound text boxes.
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
        ' After the first search, a found row tucks the search panel away, while an empty result
        ' keeps it open so the user can search again.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        ' These bindings are added once, on Load. A second DataBind call would bind the same Text
        ' property twice, which WinForms rejects.
        txtBankAcNoID.DataBindings.Add(New Binding("Text", List.ListBind, "BankAcnoID", True))
        txtCodeID.DataBindings.Add(New Binding("Text", List.ListBind, "CodeID", True))
        txtBankNo.DataBindings.Add(New Binding("Text", List.ListBind, "BankNo", True))
        txtBankName.DataBindings.Add(New Binding("Text", List.ListBind, "BankName", True))
        txtBankAddress.DataBindings.Add(New Binding("Text", List.ListBind, "BankAddress", True))
        txtBankBranch.DataBindings.Add(New Binding("Text", List.ListBind, "BankBranch", True))
        txtBankCity.DataBindings.Add(New Binding("Text", List.ListBind, "BankCity", True))
        txtOwnerName.DataBindings.Add(New Binding("Text", List.ListBind, "OwnerName", True))
        txtOwnerAddr.DataBindings.Add(New Binding("Text", List.ListBind, "OwnerAddr", True))
        txtOwnerCode.DataBindings.Add(New Binding("Text", List.ListBind, "OwnerCode", True))
        txtOwnerTel.DataBindings.Add(New Binding("Text", List.ListBind, "OwnerTel", True))
        txtContractNo.DataBindings.Add(New Binding("Text", List.ListBind, "ContractNo", True))
        cldContractDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "ContractDate", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' Commits pending edits through ListWrite and hands the current mode to the list before
    ''' checking fields. It returns False on the first failed group so the save stops.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, rather than OrElse, runs all three validators, so each required field that fails
        ' gets its own check in a single pass.
        If JS_ErrorValidate(txtBankAcNoID, "") Or JS_ErrorValidate(txtBankName, "") Or JS_ErrorValidate(txtBankNo, "") Then
            Return False
        End If
        ' A duplicate key blocks the save and marks the ID box with the message "bank code is
        ' duplicated".
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtBankAcNoID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtBankAcNoID, "Mã ngân hàng bị trùng.")
            Return False
        End If
        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub


    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Only the "Excel" tag is handled here. After the import, the grid and action bar are
        ' rebound to the refreshed ListBind.
        Select Case sender.Tag
            Case "Excel"
                List.ListDataImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' The current row's ID goes back to the calling form through MenuAllow.EntryID, and the OK
        ' result closes this dialog.
        MenuAllow.EntryID = txtBankAcNoID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is switched off so an active filter cannot hide the blank row that
        ' ListAdd appends.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtBankAcNoID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The row at PositionOld is removed and AcceptChanges is called so it no longer lingers as
        ' a pending deletion. Example: with 5 rows, deleting index 4 leaves 4 rows, so 4 < 4 fails
        ' and MoveLast lands on index 3.
        If List.ListDel Then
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

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtBankName.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add drops the new row outright. Undoing an edit rejects pending changes
        ' across the whole table, and then the cursor returns to PositionOld.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and find bar are locked unless CanClose allows them, and the grid filter is
        ' active only while browsing.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus = 1
        JS_FindBar1.Enabled = CanClose
        ' During an edit the key box is disabled so the record's ID cannot change.
        If iStatus = 3 Then
            txtBankAcNoID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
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
        ' Both Ctrl+N and the Copy menu item route here, so copying is allowed only when Add
        ' itself is enabled.
        If Not JS_ActionBar1.AddEnable Then Return
        iStatus = 2
        List.ListCopy()
        txtBankAcNoID.Focus()
    End Sub
End Class
