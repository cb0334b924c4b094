' A modal picker. The caller sets TransID, ObjectID, MItemID, MColorID and MSizeID, then shows the
' form. On Shown, ItemLoad passes those keys to a stored procedure, binds the result and hides
' rows with no positive QtyUM1RM. A Select click or a double-click stores the chosen row in
' SelectedRow and closes with DialogResult OK, so the caller should read SelectedRow only on OK.
Imports Welvotro.Libs
Public Class MM_frmMoveGMM : Inherits JS_Form
    Public Property TransID As String
    Public Property ObjectID As String
    Public Property MItemID As String
    Public Property MColorID As String
    Public Property MSizeID As String
    ''' <summary>
    ''' Set only when a row is picked; cleared on Shown, so it is Nothing unless the user chose a
    ''' row.
    ''' </summary>
    Public Property SelectedRow As DataRow
    Private Property DataItem As DataTable

#Region " Fuctions "
    Private Sub GridList()
        dgcItem.Dock = DockStyle.Fill

        dim bl As JS_BandLayout = New JS_BandLayout
        With bl
            .GridID = "MMG"
            .BandGrid = dgbItem
            .Layout()
        End With

        With dgbItem
            ' With single selection, the focused row read in GetItem is the selected one.
            .OptionsSelection.MultiSelect = False
        End With
    End Sub

    Private Function BefGet() As Boolean
        ' With no selection, it shows a message, keeps Select and Close enabled, and returns False
        ' so the form stays open.
        If dgbItem.GetSelectedRows.Count <= 0 Then
            With JS_ActionBar1
                .MsgSet = "Anh/Chị chưa đơn/lệnh nhận chuyển."
                .EditEnable = True 'Select
                .CloseEnable = True 'Close
            End With

            Return False
        End If

        Return True
    End Function

    Public Sub ItemLoad()
        With Libs.JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMoveM_GMM"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@MItemID", MItemID)
            .SqlParaAdd("@MColorID", MColorID)
            .SqlParaAdd("@MSizeID", MSizeID)
            ' Reads the five key properties, so they must be set before the form is shown.
            DataItem = .ReturnDataTable()

            dgcItem.DataSource = DataItem
            JS_ActionBar1.DataSource = DataItem
        End With

        ' Applied after binding, so a row with QtyUM1RM 0 or -1 is hidden and only rows above 0
        ' can be picked.
        dgbItem.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[QtyUM1RM] > ?", 0)
    End Sub

    Private Function GetItem() As Boolean
        If Not BefGet() Then Return False

        SelectedRow = dgbItem.GetFocusedDataRow

        Return True
    End Function
#End Region

#Region "Form Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        txtMItemID.Text = MItemID

        With JS_ActionBar1
            .AddEnable = False
            .EditEnable = True 'Select
            .CloseEnable = True 'Close

            .IsAllow = False
        End With
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ItemLoad()
        ' Cleared after loading, so a row from an earlier use is never returned.
        SelectedRow = Nothing
    End Sub
#End Region

#Region " JS_ActionBar1 "
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit ' Select
        If Not GetItem() Then Return

        ' Setting DialogResult closes the modal form and hands SelectedRow back to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub
#End Region

#Region " dgbItem "
    Private Sub dgbItem_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbItem.RowCellClick
        If e.Clicks <= 1 Then Return ' Chi click 2 lan
        ' Negative handles are not data rows, so GetFocusedDataRow would have no DataRow to
        ' return.
        If e.RowHandle < 0 Then Return

        SelectedRow = dgbItem.GetFocusedDataRow
        Me.DialogResult = DialogResult.OK
    End Sub
#End Region

End Class
