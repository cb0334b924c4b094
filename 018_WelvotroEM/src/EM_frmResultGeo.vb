' Lets a caller pick one row from the results of the EM_spResult_Geo stored procedure, filtered by
' the BranchID and ModelID the caller sets before showing the form. On load the grid is laid out
' first, then filled, and the Edit action is enabled only when at least one row came back.
' Clicking a cell or pressing Edit stores the focused row in SelectedRow and closes the form with
' DialogResult OK, so the caller should read SelectedRow only after that result.
Imports Welvotro.Libs

Public Class EM_frmResultGeo
#Region " Variable "
    Dim _BranchID As String
    Public Property BranchID() As String
        Get
            Return _BranchID
        End Get
        Set(ByVal value As String)
            _BranchID = value
        End Set
    End Property

    Dim _ModelID As String
    Public Property ModelID() As String
        Get
            Return _ModelID
        End Get
        Set(ByVal value As String)
            _ModelID = value
        End Set
    End Property

    Dim _ResultDate As Date
    Public Property ResultDate() As Date
        Get
            Return _ResultDate
        End Get
        Set(ByVal value As Date)
            _ResultDate = value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing unless the user confirmed a choice; otherwise it holds the grid's data row for
    ''' the focused row.
    ''' </summary>
    Dim _SelectedRow As DataRow
    Public Property SelectedRow() As DataRow
        Get
            Return _SelectedRow
        End Get
        Set(ByVal value As DataRow)
            _SelectedRow = value
        End Set
    End Property

    Dim _ListData As DataTable
    Private Property ListData() As DataTable
        Get
            Return _ListData
        End Get
        Set(ByVal value As DataTable)
            _ListData = value
        End Set
    End Property
#End Region
#Region "Method"
    ''' <summary>
    ''' Applies the layout registered under GridID EO2ER, then turns off multi-select so the focused
    ''' row is the only row the handlers can return.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        Dim _GridLayout As New JS_GridLayout
        With _GridLayout
            .GridID = "EO2ER"
            .GridView = dgvList
            .Layout()
        End With
        _GridLayout = Nothing

        With dgvList
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        End With
    End Sub
    Private Sub ListLoad()
        ListData = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spResult_Geo"
            ' Clearing first stops parameters from an earlier command on the shared JS_SVR object
            ' from being sent again.
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@ModelID", ModelID)
            ListData = .ReturnDataTable()
        End With
        ' The same table feeds both the action bar and the grid.
        JS_ActionBar1.DataSource = ListData
        dgcList.DataSource = ListData
    End Sub
#End Region
#Region "Control Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        ListLoad()
        iStatus = 1
        JS_ActionBar1.EditEnable = ListData.Rows.Count > 0

    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' With nothing selected, SelectedRow keeps its value and the form stays open.
        If dgvList.SelectedRowsCount <= 0 Then Return
        SelectedRow = dgvList.GetDataRow(dgvList.FocusedRowHandle)
        MyBase.DialogResult = DialogResult.OK
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A single cell click confirms the row at once, exactly like Edit.
        If dgvList.SelectedRowsCount <= 0 Then Return
        SelectedRow = dgvList.GetDataRow(dgvList.FocusedRowHandle)
        MyBase.DialogResult = DialogResult.OK
    End Sub
#End Region
End Class
