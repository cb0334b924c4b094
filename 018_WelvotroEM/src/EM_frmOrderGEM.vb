' Lets a caller pick order rows in a modal dialog: the caller sets the filter properties, the form
' loads matching rows through a stored procedure into a checkbox-selectable grid, and checked rows
' are returned in SelectedRows with DialogResult OK.
Imports Welvotro.Libs
Imports DevExpress.Data.Filtering
Public Class EM_frmOrderGEM
    Public Property DepartID As String
    Public Property BranchID As String
    Public Property ModelID As String
    Public Property WorkID As String
    Public Property OrderDate As Date
    ''' <summary>
    ''' Filled only by the Edit action, so it stays Nothing if the dialog is closed any other way.
    ''' </summary>
    Public Property SelectedRows As List(Of DataRow)
    Private Property ListData As DataTable
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = "EM2EO"
            .GridView = dgvList
            .Layout()
        End With
        dgvList.IsCustomSelection = True
    End Sub
    Private Sub ListLoad()
        Me.ListData = New DataTable()
        Dim criteriaDate As CriteriaOperator
        Dim criteriaPeriodic As CriteriaOperator
        Dim criteriaAnd As CriteriaOperator

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrder_GEM"
            .SqlParaClear()
            .SqlParaAdd("@DepartID", DepartID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@ModelID", ModelID)
            .SqlParaAdd("@WorkID", WorkID)
            Me.ListData = .ReturnDataTable()
        End With
        JS_ActionBar1.DataSource = Me.ListData
        dgcList.DataSource = Me.ListData

        ' The filter runs on the grid view, so ListData still holds every returned row. With
        ' OrderDate of 1 March, a row planned 28 February is hidden, while one planned 1 March
        ' with Periodic "M" is shown.
        criteriaDate = DevExpress.Data.Filtering.CriteriaOperator.Parse("[PlanDate] >= ?", Me.OrderDate)
        criteriaPeriodic = New DevExpress.Data.Filtering.BinaryOperator("Periodic", "M")
        criteriaAnd = New DevExpress.Data.Filtering.GroupOperator(DevExpress.Data.Filtering.CriteriaOperator.And(), criteriaDate, criteriaPeriodic)
        dgvList.ActiveFilterCriteria = criteriaAnd
    End Sub


    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridList()
        ListLoad()
        iStatus = 1
        ' DataRowCount counts rows left after the filter, so Edit stays disabled when the filter
        ' hides every row.
        JS_ActionBar1.EditEnable = dgvList.DataRowCount > 0
    End Sub

#Region "Action Bar"
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.SelectedRows = dgvList.CheckSelection.SelectedRows
        ' Setting DialogResult closes a modal dialog, so the caller should read SelectedRows only
        ' after getting OK.
        Me.DialogResult = DialogResult.OK
    End Sub
#End Region
End Class
