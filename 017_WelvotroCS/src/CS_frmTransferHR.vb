' Loads the employee rows for the current DataID from a stored procedure into a checkbox-select
' grid. It then runs a transfer stored procedure once per ticked row, writing each row's result
' text and error flag back into the table. Failed rows are painted red. The Print action loads the
' list. The Grid action starts a BackgroundWorker, but its DoWork marshals the per-row loop back
' onto the UI thread through Invoke. The worker thread therefore only waits, and DoEvents keeps
' the grid repainting during the loop. DataID must be set before loading.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.Libs

Public Class CS_frmTransferHR : Inherits Welvotro.Libs.JS_Form

    Property DataID As String
    Private Property ListData As DataTable
    Private Property bgrWorker As BackgroundWorker
    
    Public Sub New()
        ' This call is required by the designer.
        bgrWorker = New BackgroundWorker

        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Locking stops the form from closing and disables the print bar while a transfer runs.
    ''' RunWorkerEnd and ClickPrint both release it.
    ''' </summary>
    Private Sub Locked(ByVal IsLocked As Boolean)
        CanClose = Not IsLocked
        JS_PrintBar1.Enabled = Not IsLocked
    End Sub
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' The layout ID is the menu ID plus "HR", which keeps it distinct from the bare menu
            ' ID.
            .GridID = MenuAllow.MenuID & "HR"
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            ' The ticked rows are exactly what ListRun iterates over.
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    Private Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spTransferHR_Get"
            .SqlParaClear()
            .SqlParaAdd("@DataID", DataID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
        End With

        dgcList.DataSource = ListData
        dgvList.BestFitColumns
        ' When the procedure returns no rows, the Grid action stays disabled.
        JS_PrintBar1.GridEnable = ListData.Rows.Count > 0
    End Sub
    ''' <summary>
    ''' Any exception is caught and reported as False, so one failing employee only marks its own
    ''' row.
    ''' </summary>
    Private Function ListExec(ByVal _EmpRowID As String) As Boolean
        Dim Result As Boolean = False
        Try
            With JS_Common.JS_SVR
                .Svr.IsShowEx = False
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CS_spTransferHR_Run"
                .SqlParaClear()
                .SqlParaAdd("@DataID", DataID)
                .SqlParaAdd("@EmpRowID", _EmpRowID)
                Result = .ExecNonQuery
            End With
        Catch ex As Exception
            Result = False
        End Try

        Return Result
    End Function
    Private Sub ListRun()
        dgvList.ErrorReset()
        ' Each selected handle is processed in order, and a failure does not stop the remaining
        ' rows.
        For i = 0 To dgvList.GetSelectedRows.Count - 1
            With dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                If ListExec(.Item("EmpRowID")) = True Then
                    .Item("ResultText") = "Chuyển thành công."
                    .Item("IsError") = 0
                Else
                    ' Setting RowError makes ListData.HasErrors True, which RunWorkerEnd uses to
                    ' choose the summary message.
                    .RowError = "Chuyển gặp lỗi"
                    .Item("ResultText") = .RowError
                    .Item("IsError") = 1
                End If

                dgvList.FocusedRowHandle = dgvList.GetSelectedRows(i)
                ' The loop runs on the UI thread, so DoEvents is what lets the focus move and the
                ' results appear row by row.
                Application.DoEvents()
            End With
        Next
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid()
        AddHandler bgrWorker.DoWork, AddressOf RunWorkerStart
        AddHandler bgrWorker.RunWorkerCompleted, AddressOf RunWorkerEnd
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ListLoad()
        Locked(False)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        If ListData Is Nothing Then Exit Sub
        ' There is nothing to transfer until ClickPrint has loaded ListData.
        bgrWorker.RunWorkerAsync()
    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If dgvList.IsLoading = True Then Exit Sub
        If e.Cell.Column Is Nothing Then Exit Sub
        If e.Cell.RowHandle < 0 Then Exit Sub

        With dgvList.GetDataRow(e.Cell.RowHandle)
            ' IsError holds 0 or 1 as set by ListRun, and a non-zero value turns the cell tomato.
            If .Item("IsError") Then
                e.Cell.Appearance.BackColor = Color.Tomato
                e.Cell.Appearance.BackColor2 = Color.Tomato
            End If
        End With
    End Sub

#Region "BackgroundWorker"
    Private Sub RunWorkerStart(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' DoWork runs on a pool thread, so Locked must be called through Invoke.
        Invoke(New CallBack(Sub() Locked(True)))
        CallRun()
    End Sub
    Private Sub RunWorkerEnd(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' True if the run failed or any row was given a RowError during the run.
        If e.Error IsNot Nothing OrElse ListData.HasErrors = True Then
            JS_PrintBar1.Msg = "Dữ liệu chuyển đã gặp lỗi."
        Else
            JS_PrintBar1.Msg = "Dữ liệu đã chuyển thành công."
        End If
        Locked(False)
    End Sub

    'Call GUI
    Delegate Sub CallBack()
    Private Sub CallRun()
        ' When called from the worker, CallRun re-invokes itself on the UI thread and blocks the
        ' worker until ListRun and the wait form finish.
        If InvokeRequired = True Then
            Dim cb As New CallBack(AddressOf CallRun)

            If cb Is Nothing Then Exit Sub
            Invoke(cb)
        Else
            JS_WaitFormShow()
            ListRun()
            JS_WaitFormClose()
        End If
    End Sub
#End Region

End Class
