' Maintains the object-group list: CL_clsObjectGrp loads the rows into ListBind, and the grid,
' action bar and detail editors all share that one binding source, so moving in the grid changes
' the record the editors show. The integer iStatus sets the mode. It is 0 when there are no rows,
' 1 when browsing, 2 while adding or copying and 3 while editing. The action-bar handlers change
' it, and StatusChanged then turns the related controls on or off. When the form runs as a modal
' dialog, choosing a row returns its ID through MenuAllow.EntryID.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmObjectGrp

    ''' <summary>
    ''' Holds the loaded table, ListData, and its binding source, ListBind. Every bound control
    ''' points at ListBind, so new data only needs the DataSource properties set again.
    ''' </summary>
    Private Property List As New CL_clsObjectGrp

#Region "Method Form"

    Private Sub GridView()
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    Private Sub LoadCombo()
        With New CL_cmbAutoList
            .Combo = cmbAutoID
            .DataLoad()
        End With
    End Sub

#End Region

#Region "Method"

    ''' <summary>
    ''' Reloads with the find bar's filter and then sets the grid and action bar to the refreshed
    ''' binding source again.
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

        ' Hides the search panel to the side when the first search returned rows, and keeps it
        ' open when there were none so the user can search.
        DockPanel1.Visibility = If(dgvList.RowCount > 0, DevExpress.XtraBars.Docking.DockVisibility.AutoHide, DevExpress.XtraBars.Docking.DockVisibility.Visible)

        ' Each binding is added only once, at load. Adding a second binding to the same property
        ' would throw.
        txtObjGrpID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjGrpID", True))
        txtObjGrpName1.DataBindings.Add(New Binding("Text", List.ListBind, "ObjGrpName1", True))
        txtObjGrpName2.DataBindings.Add(New Binding("Text", List.ListBind, "ObjGrpName2", True))
        cmbAutoID.DataBindings.Add(New Binding("Text", List.ListBind, "AutoID", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' Writes the editor values into the list and passes it the current mode before checking. The
    ''' plain Or runs both checks, so both empty fields get an error icon together. The duplicate-ID
    ''' check runs only after the required fields pass.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If JS_ErrorValidate(txtObjGrpID) Or
           JS_ErrorValidate(txtObjGrpName1) Then Return False
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtObjGrpID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtObjGrpID, "Mã nhóm bị trùng.")
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Form Control"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        LoadCombo()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", Nothing)
    End Sub

    Private Sub cmbAutoID_TextChanged(sender As Object, e As System.EventArgs) Handles cmbAutoID.TextChanged
        txtAutoName.Text = cmbAutoID.GetColumnValue("AutoName1")
    End Sub


#End Region

#Region "Grid Control"

    Private Sub dgvView_DataSourceChanged(sender As System.Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any new data source resets the mode to browse (1), or to empty (0) when no rows came
        ' back.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' In a modal lookup, a double-click returns the current group ID and closes the form.
        If Modal AndAlso e.Clicks > 1 Then
            MenuAllow.EntryID = txtObjGrpID.Text
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub


#End Region

#Region "Find Bar"

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Option Compare Text makes this string match ignore case.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind

        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtObjGrpID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#End Region

#Region "Controls"

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New AP.CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtObjGrpID.Text
            .MaxLen = txtObjGrpID.Properties.MaxLength
            ' The new ID is copied back only when the rename dialog ends with OK.
            If .ShowDialog = DialogResult.OK Then txtObjGrpID.Text = .ID2
            .Dispose()
        End With
    End Sub

#End Region

#Region "Action Bar"

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtObjGrpID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The group with ID ZZZ is never deleted. String.Equals ignores Option Compare Text, so
        ' only this exact upper-case text is matched.
        If txtObjGrpID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel Then
            ' AcceptChanges stops the removed row from staying as a pending change. Then the
            ' selection is put back: with 3 rows, deleting position 2 leaves 2 rows, and because 2
            ' is at least 2 it moves to the last row, 1; deleting position 0 selects the row that
            ' moved into position 0.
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

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtObjGrpName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the new row. Undoing an edit rejects every pending change
                ' in the table. Both cases then go back to the position held before the action.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The grid filter works only in mode 0 or 1. Renaming is allowed only while browsing and
        ' with edit rights, and the ID stays locked during an edit.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)
        If iStatus = 3 Then txtObjGrpID.Enabled = False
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
                ' Ctrl+N gives the same result as the Copy menu item.
                Copy()
        End Select
    End Sub

#End Region

#Region "Copy"

    Private Sub Copy()
        ' Copying follows the Add button's state and enters add mode before the current row is
        ' copied.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtObjGrpID.Focus()
    End Sub

#End Region

End Class
