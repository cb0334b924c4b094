' Lists transfer candidates from a stored procedure filtered by the public properties, shows them
' in a checkbox grid, and runs a second stored procedure for each checked row. The print action
' loads the list and unlocks the form. The grid action starts a background worker that locks the
' form and hands the run back to the UI thread. The run writes each row's result into ResultText
' and IsError, and on completion one message sums up the run. The public properties must be set
' before the first load.
Imports Welvotro.Libs
Imports System.ComponentModel

Public Class CS_frmTransferAT
    Delegate Sub CallBack()

    Public Property DataID As String
    Public Property Date1 As Date
    Public Property Date2 As Date
    Public Property iData As Byte
    Public Property IsOnlyAT As Boolean

    ''' <summary>
    ''' Stays Nothing until the first print click, so the grid action does nothing before a list
    ''' exists; row errors set during a run make its HasErrors true.
    ''' </summary>
    Private Property ListData As DataTable
    Private Property bgrWorker As New BackgroundWorker()

    ''' <summary>
    ''' Blocks closing the form and the print bar together, so a run cannot be closed or restarted
    ''' midway.
    ''' </summary>
    Private Sub Locked(IsLocked As Boolean)
        CanClose = Not IsLocked
        JS_PrintBar1.Enabled = Not IsLocked
    End Sub

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill

        With New JS_GridLayout()
            .GridID = MenuAllow.MenuID & "AT"
            .GridView = dgvList
            .GridLayout()
        End With

        '-----------------------------------------------------------------------------------------------------------------
        With dgvList
            .OptionsSelection.MultiSelect = True
            ' Only the rows ticked here are sent by ListRun.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    Private Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spTransferAT_Get"
            .SqlParaClear()
            .SqlParaAdd("@DataID", DataID)
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@IsOnlyAT", IsOnlyAT)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            ListData = .ReturnDataTable()
        End With

        dgcList.DataSource = ListData
        dgvList.BestFitColumns()

        ' An empty result disables the grid action, so zero rows can never start a transfer.
        JS_PrintBar1.GridEnable = (ListData.Rows.Count > 0)
    End Sub

    Private Function ListExec(_TransID As String, _MRowID As String) As Boolean
        Dim IsResult As Boolean = False

        Try
            With JS_Common.JS_SVR
                .Svr.IsShowEx = False
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CS_spTransferAT_Run"
                .SqlParaClear()
                .SqlParaAdd("@DataID", DataID)
                .SqlParaAdd("@TransID", _TransID)
                .SqlParaAdd("@MRowID", _MRowID)
                .SqlParaAdd("@IsOnlyAT", IsOnlyAT)

                ' Any exception is caught and turned into False, so one failing row does not stop
                ' the loop over the others.
                IsResult = .ExecNonQuery()
            End With
        Catch ex As Exception
            IsResult = False
        End Try

        Return IsResult
    End Function

    Private Sub ListRun()
        dgvList.ErrorReset()
        ' Each pass maps a selected row handle to its DataRow; every checked row is executed in
        ' turn.
        For i As Integer = 0 To dgvList.GetSelectedRows().Count() - 1
            Dim r As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows()(i))
            If ListExec(CStr(r("TransID")), CStr(r("MRowID"))) = True Then
                r("ResultText") = "Chuyển thành công."
                r("IsError") = 0
            Else
                ' Setting RowError is what makes ListData.HasErrors true for the final message in
                ' RunWorkerEnd.
                r.RowError = "Chuyển gặp lỗi"
                r("ResultText") = r.RowError
                r("IsError") = 1
            End If

            dgvList.FocusedRowHandle = dgvList.GetSelectedRows()(i)
            ' The loop runs on the UI thread, so DoEvents lets the grid repaint each result and
            ' the moved focus as it goes.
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
        If ListData Is Nothing Then
            Exit Sub
        End If
        bgrWorker.RunWorkerAsync()
    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If dgvList.IsLoading = True Then
            Exit Sub
        End If

        If e.Cell.Column Is Nothing Then
            Exit Sub
        End If

        If e.Cell.RowHandle < 0 Then
            Exit Sub
        End If

        Dim r As DataRow = dgvList.GetDataRow(e.Cell.RowHandle)
        ' The loaded table must carry an IsError column; a value of 1 paints the cell tomato.
        If CBool(r("IsError")) Then
            e.Cell.Appearance.BackColor = Color.Tomato
            e.Cell.Appearance.BackColor2 = Color.Tomato
        End If
    End Sub

    Private Sub RunWorkerStart(sender As Object, e As DoWorkEventArgs)
        ' DoWork runs on a pool thread, so locking the controls has to go through Invoke.
        Me.Invoke(New CallBack(Sub() Locked(True)))
        CallRun()
    End Sub

    Private Sub RunWorkerEnd(sender As Object, e As RunWorkerCompletedEventArgs)
        ' One failed row is enough for the failure message; for example, 4 successes and 1 failure
        ' still report an error.
        If e.Error IsNot Nothing OrElse ListData.HasErrors = True Then
            JS_PrintBar1.Msg = "Dữ liệu chuyển đã gặp lỗi."
        Else
            JS_PrintBar1.Msg = "Dữ liệu đã chuyển thành công."
        End If
        Locked(False)
    End Sub

    Private Sub CallRun()
        ' When called from the worker, CallRun re-invokes itself on the UI thread and blocks until
        ' ListRun and the wait form are done.
        If Me.InvokeRequired() Then
            Dim d As New CallBack(Sub() CallRun())
            Me.Invoke(d, New Object() {})
        Else
            JS_Funs.JS_WaitFormShow()
            ListRun()
            JS_Funs.JS_WaitFormClose()
        End If
    End Sub

End Class
