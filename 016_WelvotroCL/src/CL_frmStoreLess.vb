' Shows the LessData rows for one store in a grid, for the store whose StoreID and StoreName are
' set before the form loads. On load the grid is laid out, then ListLoad has the Store object load
' the rows and binds its LessData table. Edit sets iStatus to 3 and Save writes through LessSave,
' reloading only when the save succeeds. Undo reloads the rows, and the StatusChanged handler
' makes the grid editable only while iStatus is above 1.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_frmStoreLess
    Inherits Welvotro.Libs.JS_Form


    Property StoreID As String
    Property StoreName As String
    ''' <summary>
    ''' Created with the form, so every load and save goes through the same object and its LessData
    ''' table.
    ''' </summary>
    Private Property Store As New Welvotro.CL.CL_clsStoreList
    '====================================================================================================
    Private Sub Grid()
        With New JS_GridLayout
            .GridID = "CLSL"
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
    End Sub
    '====================================================================================================
    Private Sub ListLoad()
        Store.LessLoad(Me.StoreID)
        dgcList.DataSource = Store.LessData
        ' iStatus is 1 when rows came back and 0 when the table is empty; for example, 5 rows
        ' gives 1.
        iStatus = IIf(Store.LessData.Rows.Count > 0, 1, 0)
    End Sub
    '=========================================================================================================
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtStoreID.Text = StoreID
        txtStoreName.Text = StoreName
        Call Grid()
        Call ListLoad()
    End Sub
    '================================================================
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    '================================================================
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' When LessSave returns False, the grid keeps its edits and is not reloaded.
        If Not Store.LessSave(Me.StoreID) Then Exit Sub
        Call ListLoad()
    End Sub
    '================================================================
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo reloads and rebinds the table, which drops edits that were not saved.
        Call ListLoad()
    End Sub
    '================================================================
    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' Status 0 or 1 leaves the grid read-only, while 3 from Edit makes it editable.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = Me.CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            ' Each status change clears any filter and sort.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub
End Class
