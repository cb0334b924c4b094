' Loads rows for DataID from CS_spTransferOT_Get into a grid, then runs CS_spTransferOT_Run once
' for each row the user has checked, writing each outcome back into the loaded table. The print
' bar's print click loads the list. Its grid click starts a BackgroundWorker, whose work handler
' locks the form and passes the whole run back to the UI thread through CallRun. Failed rows carry
' RowError and IsError = 1. CustomDrawCell paints those rows red, and RunWorkerEnd checks them to
' choose the summary message.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid

Public Class CS_frmTransferOT
    Inherits JS_Form

    Public Property DataID As String
    Private Property ListData As DataTable
    Private Property bgrWorker As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Locked(True) blocks closing and disables the print bar while a run is in progress.
    ''' RunWorkerEnd and ClickPrint both release it.
    ''' </summary>
    Private Sub Locked(ByVal IsLocked As Boolean)
        Me.CanClose = Not IsLocked
        Me.JS_PrintBar1.Enabled = Not IsLocked
    End Sub
    Private Sub Grid()
        Me.dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = Me.MenuAllow.MenuID + "OT"
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            DirectCast(.OptionsSelection, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsSelection).MultiSelect = True
            ' Checkbox row selection feeds GetSelectedRows in ListRun, so only checked rows are
            ' transferred.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    Private Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spTransferOT_Get"
            .SqlParaClear()
            .SqlParaAdd("@DataID", DataID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ListData = .ReturnDataTable()
        End With
        dgcList.DataSource = ListData
        dgvList.BestFitColumns()
        ' The grid button, which starts the transfer, is enabled only when the query returned at
        ' least one row.
        JS_PrintBar1.GridEnable = (ListData.Rows.Count > 0)
    End Sub
    ''' <summary>
    ''' Any exception is caught and returned as False, so one failing row is marked as an error
    ''' instead of ending the loop in ListRun.
    ''' </summary>
    Private Function ListExec(ByVal _TransID As String, ByVal _MRowID As String) As Boolean
        Dim IsExec As Boolean = False
        Try
            With JS_Common.JS_SVR
                .Svr.IsShowEx = False
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CS_spTransferOT_Run"
                .SqlParaClear()
                .SqlParaAdd("@DataID", DataID)
                .SqlParaAdd("@TransID", _TransID)
                .SqlParaAdd("@MRowID", _MRowID)
                IsExec = .ExecNonQuery
            End With
        Catch ex As Exception
            IsExec = False
        End Try
        Return IsExec
    End Function
    Private Sub ListRun()
        Dim iRow As DataRow
        Dim IsExec As Boolean
        dgvList.ErrorReset()
        For i As Integer = 0 To dgvList.GetSelectedRows().Count - 1
            ' Each checked row handle is mapped to its DataRow, so the result columns update the
            ' table that the grid displays.
            iRow = dgvList.GetDataRow(dgvList.GetSelectedRows()(i))
            IsExec = ListExec(iRow("TransID"), iRow("MRowID"))
            If IsExec Then
                iRow("ResultText") = "Chuyển thành công."
                iRow("IsError") = 0
            Else
                ' Setting RowError is what makes ListData.HasErrors true in RunWorkerEnd.
                iRow.RowError = "Chuyển gặp lỗi"
                iRow("ResultText") = iRow.RowError
                iRow("IsError") = 1
            End If
            ' Focusing the row and pumping messages lets the grid scroll to and repaint each row
            ' as it finishes, because this loop runs on the UI thread.
            dgvList.FocusedRowHandle = dgvList.GetSelectedRows()(i)
            Application.DoEvents()
        Next
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grid()
        AddHandler bgrWorker.DoWork, AddressOf RunWorkerStart
        AddHandler bgrWorker.RunWorkerCompleted, AddressOf RunWorkerEnd
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ListLoad()
        Locked(False)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        ' Nothing can be transferred until ClickPrint has loaded the list.
        If ListData Is Nothing Then Exit Sub
        bgrWorker.RunWorkerAsync()
    End Sub
    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If dgvList.IsLoading Then Exit Sub
        If e.Cell.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows, so GetDataRow would have nothing to return.
        If e.Cell.RowHandle < 0 Then Exit Sub
        Dim iRow As DataRow = dgvList.GetDataRow(e.Cell.RowHandle)
        ' A row with IsError = 1 gets a tomato background on every cell.
        If CBool(iRow("IsError")) Then
            e.Cell.Appearance.BackColor = Color.Tomato
            e.Cell.Appearance.BackColor2 = Color.Tomato
        End If
    End Sub
    Private Sub RunWorkerStart(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' This handler runs on the worker thread, so the lock is applied through Invoke on the UI
        ' thread.
        Me.Invoke(New CallBack(Sub() Locked(True)))
        CallRun()
    End Sub
    Private Sub RunWorkerEnd(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' True if the run failed or ListRun set RowError on at least one row.
        If e.Error IsNot Nothing OrElse ListData.HasErrors Then
            JS_PrintBar1.Msg = "Dữ liệu chuyển đã gặp lỗi."
        Else
            JS_PrintBar1.Msg = "Dữ liệu đã chuyển thành công."
        End If
        Locked(False)
    End Sub
    Delegate Sub CallBack()
    ''' <summary>
    ''' Called from the worker thread, InvokeRequired is true and the method re-enters itself
    ''' through Invoke. The wait form and the whole ListRun loop therefore run on the UI thread,
    ''' while the worker blocks until they finish.
    ''' </summary>
    Private Sub CallRun()
        If Me.InvokeRequired Then
            Dim _CallBack As CallBack = Sub() Call CallRun()
            If _CallBack Is Nothing Then Exit Sub
            Me.Invoke(_CallBack)
        Else
            JS_WaitFormShow()
            ListRun()
            JS_WaitFormClose()
        End If
    End Sub

End Class
