' Shows the users linked to one manager and lets the editor tick which are selected, then saves
' the whole list back. On load it shows the manager's name, lays out the grid, then fills it from
' a stored procedure keyed by MngerID. A successful save reloads the list. iStatus, set by loading
' and editing, decides whether the grid is read-only when the action bar reports a status change.
Imports Welvotro.Libs

Public Class AD_frmUserMng

#Region " Variables defined "

    Public Property MngerID As String
    Public Property MngerName As String

    Private Property ListData As New DataTable
    Private Property ListBind As New BindingSource

#End Region

#Region " Functions defined "

    Private Sub Grid()
        With New JS_GridLayout
            .GridID = "ADUM"
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
    End Sub

    Private Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserMng_Get"
            .SqlParaClear()
            .SqlParaAdd("@MngerID", MngerID)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With

        dgcList.DataSource = ListBind
        ' A list with rows sets status 1 and an empty list sets 0. The edit button sets 3, and any
        ' value above 1 makes the grid editable.
        iStatus = IIf(ListData.Rows.Count > 0, 1, 0)
    End Sub

    Public Function ListSave() As Boolean

        ' Unchanged rows are marked Added, so unedited rows are also passed to TableSave as new
        ' rows. Deleted rows are left as they are.
        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ListData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserMng_Save"
            .SqlParaClear()
            .SqlParaAdd("@MngerID", MngerID)
            ' These parameters are mapped by column name, so each row's UserID and IsSelected
            ' values fill them.
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@IsSelected", SqlDbType.Bit, 2, "IsSelected")
            Return .TableSave(ListData)
        End With
    End Function

#End Region

#Region " Main form methods "

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMngerName.Text = MngerName
        Grid()
        ListLoad()
    End Sub

#End Region

#Region " User defined event methods "

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' If the save fails, the grid keeps the user's edits; only a successful save reloads.
        If ListSave() = False Then Exit Sub
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False

            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

#End Region

End Class
