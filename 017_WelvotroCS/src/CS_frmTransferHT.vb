' Lists the rows returned by the CS_spTransferHT_List stored procedure in a grid. On the print
' bar's click it runs CS_spTransferHT_Run once for each selected row and writes a result message
' and an IsError flag back into that row. Load sets up the grid, fills it, selects all rows and
' wires the background worker. The worker's handler marshals straight back to the UI thread
' through CallRun, so the rows are processed there behind a wait form. Cells of flagged rows are
' drawn red.
Imports Welvotro.Libs

Public Class CS_frmTransferHT
    Inherits Welvotro.Libs.JS_Form
    Public Property DataID As String
    Public Property PeriodID As String
    Private Property ListData As DataTable
    Private Property bgrWorker As New System.ComponentModel.BackgroundWorker
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "HT"
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            ' In cell selection mode, any selected cell selects its row, so ListRun's
            ' GetSelectedRows returns the handles of those rows.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    Private Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spTransferHT_List"
            .SqlParaClear()
            ListData = .ReturnDataTable()
        End With
        dgcList.DataSource = ListData
    End Sub
    Private Function ListExec(ByVal menuID) As Boolean
        ' Any exception is turned into False, so a failed call marks that row as an error instead
        ' of ending the loop.
        Dim ret As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CS_spTransferHT_Run"
                .SqlParaClear()
                .SqlParaAdd("@DataID", DataID)
                .SqlParaAdd("@PeriodID", PeriodID)
                .SqlParaAdd("@MenuID", menuID)
                ret = .ExecNonTrans()
            End With
        Catch ex As Exception
            ret = False
        End Try
        Return ret
    End Function
    Private Sub ListRun()
        Dim dr As DataRow
        ' Focus starts at -1 and moves down one row per call, and DoEvents lets the grid repaint
        ' between calls.
        dgvList.FocusedRowHandle = -1
        For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1

            dr = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
            If ListExec(dr("MenuID")) Then
                dr("ResultText") = "Chuyển thành công."
                dr("IsError") = 0
            Else
                dr("ResultText") = "Chuyển gặp lỗi"
                dr("IsError") = 1
            End If
            dgvList.FocusedRowHandle += 1
            Application.DoEvents()
        Next
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        ListLoad()
        dgvList.SelectAll()
        AddHandler bgrWorker.DoWork, AddressOf RunWorkerStart
        AddHandler bgrWorker.RunWorkerCompleted, AddressOf RunWorkerEnd
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If dgvList.SelectedRowsCount <= 0 Then Exit Sub
        ' The IsBusy check stops a second click from starting another run while one is in
        ' progress.
        If bgrWorker.IsBusy Then Exit Sub
        bgrWorker.RunWorkerAsync()
    End Sub
    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If e.Cell.Column Is Nothing Then Exit Sub
        If e.Cell.RowHandle < 0 Then Exit Sub
        Dim dr As DataRow = dgvList.GetDataRow(e.Cell.RowHandle)
        If dr.Item("IsError") Then
            e.Cell.Appearance.BackColor = Color.Tomato
            e.Cell.Appearance.BackColor2 = Color.Tomato
        End If
    End Sub
    Private Sub RunWorkerStart(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        CallRun()
    End Sub
    Private Sub RunWorkerEnd(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        JS_PrintBar1.Msg = "Đã thực hiện xong."
    End Sub
    Private Sub CallRun()
        ' When called from the worker thread, the method re-enters itself on the UI thread through
        ' Invoke. Invoke blocks the worker until ListRun finishes, so RunWorkerCompleted fires
        ' only after every selected row is done.
        If InvokeRequired Then
            Dim d As New CallBack(AddressOf CallRun)
            If d Is Nothing Then Exit Sub
            Me.Invoke(d, New Object() {})
        Else
            JS_Funs.JS_WaitFormShow()
            ListRun()
            JS_Funs.JS_WaitFormClose()
        End If
    End Sub
    Public Delegate Sub CallBack()
End Class
