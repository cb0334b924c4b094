' Keeps a grid of leave adjustments that is loaded, edited and saved as one table. Each find runs
' HT_spSeniorAdj_Find with the find bar's Where text, keeps the result in ListData and binds that
' same table to the grid and the action bar. Save and Delete send the whole table through
' ListSave, and only a True result reruns the find bar's Find; Undo reruns it directly. iStatus is
' set from the row count after each bind or by the Edit button, and StatusChanged turns it into
' grid and find-bar settings.
Imports Welvotro.Libs
Imports Welvotro.CL
''' <summary>
''' HT58 (menu 维护): annual leave days added to or taken from an employee's entitlement for a year,
''' beside the rules of HT_frmSeniorDay (HT_spSeniorAdj_Find / _Save; deleted rows go to _Save
''' with RowState "Deleted").
''' </summary>
Public Class HT_frmSeniorAdj
#Region "VARIABLES"
    ''' <summary>
    ''' Rows of the last search, shared by the grid, the action bar and ListSave; it holds Nothing
    ''' until ListLoad first runs.
    ''' </summary>
    Public Property ListData As DataTable
#End Region

#Region "FUNCTION"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim _Layout As New JS_GridLayout With
            {
                .GridID = MenuAllow.MenuID,
                .GridView = dgvList
            }
        _Layout.Layout()
        _Layout = Nothing

        ' Cells rather than whole rows are selected when several are picked.
        Me.dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        ' The EmpID lookup is wired only when the layout loaded above has an EmpID column.
        If dgvList.Columns("EmpID") IsNot Nothing Then
            ' TryCast gives Nothing when the column's editor is not a JS_SearchX. The employee
            ' list is limited to IsLocked=0.
            With New HR_slkEmp1List With {.IsAllow = True, .SearchX = TryCast(dgvList.Columns("EmpID").ColumnEdit, JS_SearchX),
                                          .MenuID = MenuAllow.MenuID, .Where = " WHERE (IsLocked=0)"}
                .DataSet()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Replaces ListData but does not rebind anything; DataFind does the binding.
    ''' </summary>
    Public Sub ListLoad(ByVal [Where] As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spSeniorAdj_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", [Where])
            ListData = .ReturnDataTable()
        End With
    End Sub
    Public Function ListSave() As Boolean
        ' Commits any pending edit on each live row so its current values are sent; deleted rows
        ' are skipped and go to _Save as they stand.
        For i As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(i).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spSeniorAdj_Save"
            .SqlParaClear()
            ' The last argument names the ListData column each parameter takes for each row;
            ' CreatorID is one fixed value for every row.
            .SqlParaAdd("@RowID", SqlDbType.Int, 10, "RowID")
            .SqlParaAdd("@EmpID", SqlDbType.VarChar, 20, "EmpID")
            .SqlParaAdd("@YearID", SqlDbType.Int, 10, "YearID")
            .SqlParaAdd("@DayAdj", SqlDbType.Decimal, 18, "DayAdj")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(ListData)
        End With
    End Function
    ''' <summary>
    ''' Grid and action bar get the same table, so both see the same rows and row states.
    ''' </summary>
    Private Sub DataFind(ByVal [Where] As String)
        ListLoad(Where)
        dgcList.DataSource = ListData
        JS_ActionBar1.DataSource = ListData
    End Sub
#End Region

#Region "EVENTS"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grid()
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
        End With
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' An empty result opens the screen in AddNew, so the first row can be typed at once;
        ' otherwise it opens in BrowListOrEdit.
        iStatus = IIf(ListData.Rows.Count > 0, JS_iStatus.BrowListOrEdit, JS_iStatus.AddNew)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = JS_iStatus.Edit
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A negative handle means no data row is focused (for example the new-item row or an empty
        ' grid), so nothing is deleted.
        If dgvList.FocusedRowHandle < 0 Then Exit Sub
        ' ListSave runs at once, so the delete is committed without pressing Save, together with
        ' any other pending changes in ListData.
        dgvList.DeleteRow(dgvList.FocusedRowHandle)
        If ListSave() Then JS_FindBar1.Find()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If ListSave() Then JS_FindBar1.Find()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        JS_FindBar1.Find()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        JS_FindBar1.Enabled = CanClose
        With dgvList
            ' The grid can be edited only for statuses numerically greater than BrowListOrEdit.
            .OptionsBehavior.ReadOnly = IIf(iStatus > JS_iStatus.BrowListOrEdit, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            ' Any auto-filter typed earlier is dropped on every status change, so the grid shows
            ' all rows again.
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region
End Class
