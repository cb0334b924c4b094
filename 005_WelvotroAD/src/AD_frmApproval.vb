' Shows and edits the user list that the approval object holds for the selected branch and
' transaction pair. The branch and transaction grids are bound to ID text boxes, and each change
' of either ID reloads the user grid through LoadDetail. iStatus sets whether that grid is
' read-only and whether an empty list gets a blank row. Saving calls DataDel and then DataSave for
' the pair, and on success returns to view mode and reloads.
Option Compare Text
Imports Welvotro.Libs
Public Class AD_frmApproval
    Private Property Approval As New AD_clsApproval
    Private Property Branch As New AD_clsBranchList
    Private Property Trans As New JS_clsTrans
    Private Sub GridViewUser()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvViewUser
            .GridLayout()
        End With
        With dgvViewUser
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
        End With

        ' The UserID column's combo offers only rows where IsLocked and IsGroup are both 0.
        Dim cmb As JS_ComboX = TryCast(dgvViewUser.Columns("UserID").ColumnEdit, JS_ComboX)
        With New AD_cmbUserList
            .ComboX = cmb
            .Where = "WHERE ((IsLocked=0) AND (IsGroup=0)) "
            .DataLoad()
        End With
    End Sub
    Private Sub GridViewBranch()
        With New JS_GridLayout
            ' The "B" suffix, like "T" for transactions, keeps this grid's layout ID apart from
            ' the user grid, which uses MenuID alone.
            .GridID = MenuAllow.MenuID & "B"
            .GridView = dgvViewBranch
            .GridLayout()
        End With
        With Branch
            .ListLoad("")

            dgvControlBranch.DataSource = .ListBind
            ' Binding to ListBind makes the text box follow the grid's current row, so moving in
            ' the branch grid changes txtBranchID and its TextChanged handler reloads the users.
            txtBranchID.DataBindings.Add(New Binding("Text", .ListBind, "BranchID", True))
            txtBranchName.DataBindings.Add(New Binding("Text", .ListBind, "BranchName1", True))
        End With
    End Sub
    Private Sub GridViewTrans()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "T"
            .GridView = dgvViewTrans
            .GridLayout()
        End With
        With Trans
            .DataLoad()

            dgvControlTrans.DataSource = .ListBind
            txtTransID.DataBindings.Add(New Binding("Text", .ListBind, "TransID", True))
            txtTransName.DataBindings.Add(New Binding("Text", .ListBind, "TransName", True))
        End With
    End Sub
    Private Sub LoadDetail()
        With Approval
            .BranchID = txtBranchID.Text
            .TransID = txtTransID.Text
        End With

        Approval.DataLoad()
        dgvControlUser.DataSource = Approval.DataList
        ' In view mode the loaded list is shown as it is; only in edit mode does an empty list get
        ' a new row to type into.
        If iStatus <= iSta.View Then Exit Sub

        If dgvViewUser.DataRowCount > 0 Then
            Exit Sub
        End If

        Approval.DataNewRow()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridViewUser()
        GridViewBranch()
        GridViewTrans()

        ' This is set before the first LoadDetail so that opening the form never adds a blank row.
        iStatus = iSta.View

        LoadDetail()
    End Sub

    Private Sub dgvViewUser_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvViewUser.CellValueChanged
        Select Case e.Column.Name
            Case "UserID"
                Dim cmb As JS_ComboX = TryCast(dgvViewUser.Columns("UserID").ColumnEdit, JS_ComboX)
                If cmb Is Nothing Then Exit Sub

                Dim iValue As Object = dgvViewUser.GetRowCellValue(e.RowHandle, "UserID")
                ' The chosen key is looked up in the combo's data; when no row matches, UserName
                ' is left unchanged.
                Dim rV As Object = cmb.GetDataSourceRowByKeyValue(iValue)
                If rV Is Nothing Then Exit Sub

                dgvViewUser.SetRowCellValue(e.RowHandle, "UserName", rV.Item("UserName"))
        End Select
    End Sub

    Private Sub txtTransID_TextChanged(sender As Object, e As EventArgs) Handles txtTransID.TextChanged
        LoadDetail()
    End Sub

    Private Sub txtBranchID_TextChanged(sender As Object, e As EventArgs) Handles txtBranchID.TextChanged
        LoadDetail()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Edit mode goes in first, and an empty user list gets one new row, as LoadDetail does.
        iStatus = iSta.Edit

        If dgvViewUser.DataRowCount > 0 Then
            Exit Sub
        End If

        Approval.DataNewRow()
    End Sub


    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With Approval
            .BranchID = txtBranchID.Text
            .TransID = txtTransID.Text

            ' DataSave runs only when DataDel returns True; if either returns False, iStatus stays
            ' Edit and the grid is not reloaded.
            If .DataDel Then
                If .DataSave Then
                    iStatus = iSta.View

                    LoadDetail()
                End If
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo reloads the pair from DataLoad, which drops unsaved grid edits.
        iStatus = iSta.View

        LoadDetail()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The user grid is editable only when iStatus is above View.
        dgvViewUser.OptionsBehavior.ReadOnly = IIf(iStatus > iSta.View, False, True)

        dgvControlBranch.Enabled = CanClose
        dgvControlTrans.Enabled = CanClose
    End Sub
End Class
