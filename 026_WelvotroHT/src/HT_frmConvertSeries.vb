' Lists and edits rows that pair SeriesID1 with SeriesID2 under a unit (UMID) and a Ratio, all
' held in the ListData table. On load the grid is laid out and its lookup editors are filled, then
' the find bar is prepared. A find click runs the find procedure with the bar's where clause and
' binds the resulting table to both the grid and the action bar. Saving pushes ListData's changes
' through the save procedure, and a successful save or an undo re-runs the find to reload.
Imports Welvotro.Libs
Imports Welvotro.CL
Public Class HT_frmConvertSeries
#Region "VARIABLES"
    Public Property ListData As DataTable
#End Region

#Region "FUNCTION"
    ''' <summary>
    ''' Lays out the grid by menu ID and uses cell selection without a header checkbox. It fills the
    ''' SeriesID2 search editor with unlocked series only and the UMID combo with unit data.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim _Layout As New JS_GridLayout With
            {
                .GridID = MenuAllow.MenuID,
                .GridView = dgvList
            }
        _Layout.Layout()
        _Layout = Nothing

        Me.dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        Me.dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        Dim _Search As JS_SearchX
        Dim _Business As CL_slkItemSeries

        _Search = TryCast(dgvList.Columns("SeriesID2").ColumnEdit, JS_SearchX)
        _Business = New CL_slkItemSeries With
            {
                .SearchX = _Search,
                .Where = " WHERE (IsLocked=0)"
            }
        _Business.DataLoad()
        _Business = Nothing

        Dim _ComboX As JS_ComboX
        Dim _cmbBusiness As CL_cmbItemUM
        _ComboX = TryCast(dgvList.Columns("UMID").ColumnEdit, JS_ComboX)
        _cmbBusiness = New CL_cmbItemUM With
            {
                .ComboX = _ComboX
            }
        ' Passing a copy keeps the combo's data apart from the shared JS_dtUnit table.
        _cmbBusiness.DataSet(JS_Common.JS_dtUnit.Copy())
        _cmbBusiness = Nothing
    End Sub
    ''' <summary>
    ''' The where clause goes to the procedure as a single parameter, and the result replaces
    ''' ListData whole, dropping any unsaved edits.
    ''' </summary>
    Public Sub ListLoad(ByVal [Where] As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spConvertSeries_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", [Where])
            ListData = .ReturnDataTable()
        End With
    End Sub
    Public Function ListSave() As Boolean
        ' Ends pending edits on each live row so TableSave sees the latest values. Deleted rows
        ' are skipped.
        For i As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ListData.Rows(i).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spConvertSeries_Save"
            .SqlParaClear()
            ' Each parameter is bound to the ListData column of the same name, so these names must
            ' match the columns returned by the find procedure.
            .SqlParaAdd("@SeriesID1", SqlDbType.VarChar, 25, "SeriesID1")
            .SqlParaAdd("@SeriesID2", SqlDbType.VarChar, 25, "SeriesID2")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@Ratio", SqlDbType.Decimal, 18, "Ratio")
            Return .TableSave(ListData)
        End With
    End Function
    Private Sub FindBarLoad()
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
        End With
    End Sub
    Private Sub DataFind(ByVal [Where] As String)
        '************* DATA **********
        ListLoad(Where)

        '************ GRID ***********
        dgcList.DataSource = ListData
        '************ NAVI ***********
        JS_ActionBar1.DataSource = ListData
    End Sub
#End Region

#Region "EVENTS"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grid()
        FindBarLoad()
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Runs after rebinding, so ListData must already be assigned, as DataFind does first. An
        ' empty result gives AddNew; otherwise the status is BrowListOrEdit.
        iStatus = IIf(ListData.Rows.Count > 0, JS_iStatus.BrowListOrEdit, JS_iStatus.AddNew)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS__ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = JS_iStatus.Edit
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' The list reloads only when TableSave returns True, so a failed save keeps the edited
        ' rows on screen.
        If ListSave() Then JS_FindBar1.Find()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo drops edits by reloading the current find from the database.
        JS_FindBar1.Find()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        '******************************  RULES ***************************************
        JS_Common.JS_ErrorPro.Clear()

        JS_FindBar1.Enabled = CanClose

        With dgvList
            ' The grid is read-only for any status up to BrowListOrEdit and editable only above
            ' it. Adding rows in the grid itself stays off.
            .OptionsBehavior.ReadOnly = IIf(iStatus > JS_iStatus.BrowListOrEdit, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False

            ' Any filter typed in the auto-filter row is cleared on every status change.
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region
End Class
