' Keeps a list of version records in a grid with a detail panel. The find bar builds a filter, and
' DataFind loads the matching rows into List. The grid, the action bar and the bound editors all
' share the same ListBind source, so moving the grid row also moves the editors. The shared
' iStatus value drives the workflow: adding or copying sets it to 2, editing sets 3, a successful
' save or an undo returns it to 1, and 0 marks an empty list. Saving must pass BefSave before
' ListSave runs, and selecting a row can return its ID to a caller.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class CL_frmPMVer

    ''' <summary>
    ''' Every handler reads and writes through this object's ListBind source and ListData table.
    ''' </summary>
    Private Property List As New CL_clsPMVer

#Region "Function"

    Private Sub GridView()
        ' Applies the grid layout stored under this menu's ID.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    ''' <summary>
    ''' Reloads List with the filter text, then rebinds the grid and the action bar to the refreshed
    ''' ListBind before fitting the columns to the new data.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    Private Sub DataBind()
        ' Sets up the find bar for this menu and runs an initial Find, so the grid's row count
        ' below reflects the loaded data.
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' The find panel auto-hides when there are results and stays visible on an empty list so
        ' the user can search again.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        ' These bindings are added only once, at load; adding a second binding to the same control
        ' property would throw.
        txtVerID.DataBindings.Add(New Binding("Text", List.ListBind, "VerID", True))
        txtVerName1.DataBindings.Add(New Binding("Text", List.ListBind, "VerName1", True))
        txtVerName2.DataBindings.Add(New Binding("Text", List.ListBind, "VerName2", True))
        chkIsDefault.DataBindings.Add(New Binding("Checked", List.ListBind, "IsDefault", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        ' Clears the old error icons, then writes the editor values into List and passes the
        ' current mode (2 for add, 3 for edit), so ListExists checks the current ID in the right
        ' mode.
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, unlike OrElse, calls both validators, so the second field is still checked when the
        ' first one fails.
        If JS_ErrorValidate(txtVerID, "") Or JS_ErrorValidate(txtVerName1, "") Then Return False

        ' A duplicate ID shows an error icon to the left of txtVerID and blocks the save.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtVerID, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtVerID, "Mã phiên bản định mức bị trùng.")
            Return False
        End If

        Return True
    End Function

#End Region

#Region "Control Load"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataBind()
        ' The menu item's Tag "Copy" is the value that JS_ActionBar1_MenuClick matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

#End Region

#Region "Grid Event"

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Every rebind resets the mode: 1 when rows exist, 0 for an empty list.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

#End Region

#Region "Find Event"

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' The Excel import rebinds both consumers the same way DataFind does, but applies no
        ' filter.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Passes the current row's ID back through MenuAllow.EntryID and closes the form with an
        ' OK result.
        MenuAllow.EntryID = txtVerID.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

#End Region

#Region "Bar Event"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns the filter off so the grid's active filter cannot hide the new row.
        dgvList.ActiveFilterEnabled = False

        List.ListAdd()
        iStatus = 2

        txtVerID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A record with ID "ZZZ" is never deleted.
        If txtVerID.Text.Equals("ZZZ") Then Exit Sub

        ' After a delete, the cursor stays at the saved index, or moves to the last row if the
        ' deleted row was last; e.g. deleting index 4 of 5 rows leaves 4 rows and selects index 3.
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3

        txtVerName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved row and accepts the change, so nothing stays pending.
        ' Undoing an edit rejects all pending table changes. In both cases the cursor then returns
        ' to the position saved before the action.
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
                List.ListData.RejectChanges()
                iStatus = 1
        End Select

        If Not (List.ListBind.Position = JS_ActionBar1.PositionOld) Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The re-ID button works only while browsing with edit rights. Whenever the mode is above
        ' 1, the grid filter is off, and CanClose locks or unlocks the grid and the find bar.
        btnID.Enabled = (iStatus = 1) AndAlso MenuAllow.IsEdit

        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose

        If iStatus = 3 Then
            ' The key cannot change while editing, and nothing here re-enables it for the other
            ' modes.
            txtVerID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    Private Sub Copy()
        ' Copy follows the same permission as Add and enters mode 2, so Undo and Save treat the
        ' copied row as an added record.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = 2

        List.ListCopy()

        txtVerID.Focus()
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        ' Opens the re-ID dialog with the current ID and the editor's maximum length. Only an OK
        ' result writes the new ID back into the text box, and the dialog is disposed either way.
        With New Welvotro.AP.CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtVerID.Text
            .MaxLen = txtVerID.Properties.MaxLength

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtVerID.Text = .ID2
            End If
            .Dispose()
        End With
    End Sub

#End Region

End Class
