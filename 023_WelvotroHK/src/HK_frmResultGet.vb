' Shows a selectable list of result rows for the branch, period and class that the caller sets in
' the four public properties before opening the dialog. On load the grid layout is applied first,
' then the stored procedure fills a DataTable that reaches the grid through a BindingSource. The
' print bar or a double-clicked row closes the dialog with OK, and the caller then reads the
' chosen row from ListPosition.
Imports Welvotro.Libs

Public Class HK_frmResultGet
    Public Property BranchID As String
    Public Property Periodic As String
    Public Property PeriodID As String
    Public Property ClassID As String

    Private Property ListBind As BindingSource = New BindingSource
    Private Property ListData As DataTable = New DataTable
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim Layout As JS_GridLayout = New JS_GridLayout
        With Layout
            ' Saved layout key for this grid, restricted to selecting one whole row.
            .GridID = "HKRG"
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
        End With
    End Sub
    Private Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spResult_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@Periodic", Periodic)
            .SqlParaAdd("@PeriodID", PeriodID)
            .SqlParaAdd("@ClassID", ClassID)
            ' Each load replaces ListData, and ListPosition reads both ListData and ListBind.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
        dgcList.DataSource = ListBind
    End Sub
    ''' <summary>
    ''' Returns the current row, or a new unattached row passed through JS_FixNull when nothing is
    ''' selected.
    ''' </summary>
    Function ListPosition() As DataRow
        Dim ListRow As DataRow
        If ListBind.Position < 0 Then
            ListRow = ListData.NewRow
            JS_FixNull(ListRow)
        Else
            ListRow = CType(ListBind.Current, DataRowView).Row
            If ListRow.RowState = DataRowState.Deleted OrElse
            ListRow.RowState = DataRowState.Detached Then
                ' AcceptChanges removes deleted rows, so the recursive call lands on a live row.
                ListData.AcceptChanges()
                ListRow = ListPosition()
            End If
        End If
        Return ListRow
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        ListLoad()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Single clicks only move the selection, and a double click confirms it.
        If e.Clicks <= 1 Then Exit Sub
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
