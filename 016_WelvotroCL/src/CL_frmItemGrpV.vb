''' <summary>
''' Shows and edits the detail rows of one item group held by List. On load it copies the group's ID
''' and name into text boxes, lays out the grid, then pulls the detail rows and split settings from
''' List. Save writes the split values back, runs DetailDel then DetailSave, and reloads only if
''' both return True. Undo just reloads.
''' </summary>
Public Class CL_frmItemGrpV
    Public Property List As CL_clsItemGrp

    Private Sub GridView()

        dgcList.Dock = DockStyle.Fill

        With New Libs.JS_GridLayout
            .GridID = "CLIGV"
            .GridView = dgvList
            .GridLayout()
        End With

        Me.dgvList.OptionsSelection.MultiSelect = False
        Me.dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        Me.dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DetailLoad()
        List.DetailLoad()
        dgcList.DataSource = List.DetailBind

        iStatus = enumStatus.StatusUpdate

        txtSplitID.Text = List.SplitID
        nudiLen.Value = List.iLen * 1
        dgvList.BestFitColumns()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtItemGrpID.Text = List.ListPosition("ItemGrpID")
        txtItemGrpName.Text = List.ListPosition("ItemGrpName1")
        GridView()

        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = enumStatus.StatusEdit
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' Rows are editable only when iStatus compares greater than StatusUpdate, so the
            ' StatusUpdate set by DetailLoad leaves the grid read-only.
            .OptionsBehavior.ReadOnly = IIf(iStatus > enumStatus.StatusUpdate, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Moving focus off the grid and ending the current edit commits any pending cell value
        ' into DetailData before it is saved.
        Me.txtSplitID.Focus()
        Me.BindingContext(List.DetailData).EndCurrentEdit()

        List.SplitID = txtSplitID.Text
        List.iLen = nudiLen.Value

        ' If either step returns False, the save stops without reloading, so the user's edits stay
        ' on screen.
        If List.DetailDel = False Then Exit Sub
        If List.DetailSave = False Then Exit Sub
        DetailLoad()
    End Sub
End Class
