' Lists the documents for StepID in a checkbox grid with every row selected, then transfers the
' selected rows on request. A click on the print bar starts a background worker, but its work is
' sent back to the UI thread, where ListRun calls the run procedure once per selected row. Each
' call passes the form's DataID and that row's MenuID. The outcome is written into the row's
' ResultText and IsError columns, which CustomDrawCell then reads to colour failed rows. DataID
' and StepID must be set before the form loads.
Imports DevExpress.XtraGrid.Views

Public Class CS_frmTransferCL

    Public Property DataID() As String
    Public Property StepID() As String
    ''' <summary>Danh sách chứng từ</summary>
    Private Property ListData() As DataTable
    Private Property bgrWorker As New ComponentModel.BackgroundWorker
    Delegate Sub CallBack()
    ''' <summary>Thiết lập thông số grid</summary>
    Private Sub Grid()

        dgcList.Dock = DockStyle.Fill
        Dim api As New Libs.JS_GridLayout
        With api
            .GridID = MenuAllow.MenuID & "CL"
            .GridView = dgvList
            .GridLayout()
        End With
        'Tích chọn ở cột đầu tiên
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    ''' <summary>Đổ dữ liệu vào lưới</summary>
    Private Sub ListLoad()

        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spTransferCL_List"
            .SqlParaClear()
            .SqlParaAdd("@StepID", StepID)
            ' The grid binds to this table, so rows from GetDataRow are its rows; the procedure
            ' must return ResultText and IsError columns for ListRun and CustomDrawCell.
            ListData = .ReturnDataTable()
        End With

        dgcList.DataSource = ListData
        dgvList.BestFitColumns()

    End Sub

    ''' <summary>Thực hiện thực hiện chuyển hàng loạt chứng từ</summary>
    ''' <returns>True: Nếu thực hiện thành công</returns>
    Private Function ListExec(ByVal _MenuID As Object) As Boolean
        Dim bRes As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CS_spTransferCL_Run"
                .SqlParaClear()
                .SqlParaAdd("@DataID", DataID)
                .SqlParaAdd("@MenuID", _MenuID)
                ' Returns the boolean from ExecNonQuery. Any exception is also reported as False,
                ' so callers see only success or failure.
                bRes = .ExecNonQuery()
            End With
        Catch ex As Exception
            bRes = False
        End Try
        Return bRes
    End Function

    ''' <summary>Thực hiện dời chứng từ</summary>
    Private Sub ListRun()
        ' Starts focus before the first row; each pass adds one, moving focus down a row per
        ' processed item.
        dgvList.FocusedRowHandle = -1
        For idx As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            Dim dr As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(idx))
            If ListExec(dr("MenuID")) Then
                dr("ResultText") = "Chuyển thành công."
                dr("IsError") = 0
            Else
                dr("ResultText") = "Chuyển gặp lỗi"
                dr("IsError") = 1
            End If
            dgvList.FocusedRowHandle += 1
            ' The loop runs on the UI thread, so DoEvents lets the grid repaint between calls.
            Application.DoEvents()
        Next
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Grid()
        'Tải danh sách
        ListLoad()
        'Tích chọn tất cả
        dgvList.SelectAll()
        AddHandler bgrWorker.DoWork, AddressOf RunWorkerStart
        AddHandler bgrWorker.RunWorkerCompleted, AddressOf RunWorkerEnd
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        'Thực hiện Dời
        If bgrWorker.IsBusy Then Return
        bgrWorker.RunWorkerAsync()
    End Sub
    'Thư viện
    Private Sub dgvList_CustomDrawCell(sender As Object, e As Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If e.Cell.Column Is Nothing OrElse e.Cell.RowHandle < 0 Then
            Return
        End If

        Dim dr As DataRow = dgvList.GetDataRow(e.Cell.RowHandle)
        ' Nonzero IsError paints the cell tomato; the value must convert with CBool.
        If CBool(dr("IsError")) Then
            e.Cell.Appearance.BackColor = Color.Tomato
            e.Cell.Appearance.BackColor2 = Color.Tomato
        End If

    End Sub

    Private Sub RunWorkerStart(sender As Object, e As ComponentModel.DoWorkEventArgs)
        CallRun()
    End Sub

    Private Sub RunWorkerEnd(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs)
        JS_PrintBar1.Msg = "Đã thực hiện xong."
    End Sub
    'Thư viện
    Private Sub CallRun()
        ' Invoke is synchronous, so the worker thread waits until ListRun ends, and RunWorkerEnd
        ' fires only after that.
        If Me.InvokeRequired Then
            Dim d As New CallBack(AddressOf CallRun)
            If d Is Nothing Then Return
            Me.Invoke(d, New Object() {})
            Return
        End If

        Libs.JS_Funs.JS_WaitFormShow()
        ListRun()
        Libs.JS_Funs.JS_WaitFormClose()

    End Sub

End Class
