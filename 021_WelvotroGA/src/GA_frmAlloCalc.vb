' Lists the allocation definitions that are not locked, shows only those of the logged-in branch,
' and runs the ones the user ticks over the chosen period. Load sets up the period picker, grid
' layout and list, and enables the run button only when the user may add. For each ticked row,
' ClickRun gets the next general-journal entry ID and then calls the run stored procedure with the
' period and that ID. A failed row gets an error mark and is unticked, and the status message
' reports the elapsed minutes.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.SVR

Public Class GA_frmAlloCalc

    Private Property ListData As DataTable = New DataTable
    Private Property Time1 As DateTime = Now

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_PeriodDate1
            ' The range code is 0 when JS_IsWelvotro is true, otherwise 2, and both date boxes are
            ' disabled.
            .iRange = IIf(JS_Common.JS_IsWelvotro, 0, 2)
            .Date1Enable = False
            .Date2Enable = False
            .DataLoad()
        End With

        Call Grid()
        Call ListLoad()

        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
    End Sub

    Private Sub ListLoad()
        Dim sWhere = "WHERE (IsLocked=0)"

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spAllocate_Find"
            .SqlParaClear()

            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@Where", sWhere)

            ' ListData is kept in a field so ClickRun can check HasErrors on the same table the
            ' grid shows.
            ListData = .ReturnDataTable
        End With

        dgcList.DataSource = ListData

        ' The branch filter is set on the view, so rows of other branches stay in ListData but are
        ' hidden.
        Dim strFilter As String = "(BranchID='" & JS_Common.JS_BranchID & "')"
        dgvList.ActiveFilterString = strFilter
    End Sub

    Private Sub Grid()
        With New JS_GridLayout
            .GridID = "GAS"
            .GridView = dgvList
            .GridLayout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        ' CheckBoxRowSelect provides the ticked rows that GetSelectedRows returns in ClickRun.
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Function SetAutoID(ByVal row As DataRow) As String
        With New AD_clsTransAuto
            .TransID = "GJ"
            ' The entry ID is numbered for the period end date and for the row's branch and iData.
            .EntryDate = AP_PeriodDate1.Date2
            .iData = row.Item("iData")
            .BranchID = row.Item("BranchID")
            .ObjectID = ""
            .BankAcnoID = ""
            .GetNextID()

            Return .NextID
        End With
    End Function

    Private Function RunSP(ByVal row As DataRow) As Boolean
        Dim strEntryID = SetAutoID(row)

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spAlloCalc_Run"
            .SqlParaClear()

            .SqlParaAdd("@AlloID", row.Item("MRowID"))
            .SqlParaAdd("@Date1", AP_PeriodDate1.Date1)
            .SqlParaAdd("@Date2", AP_PeriodDate1.Date2)
            .SqlParaAdd("@EntryID", strEntryID)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            ' The ExecNonQuery result is the success flag, and False makes ClickRun mark the row.
            Return .ExecNonQuery
        End With
    End Function

    Private Sub ClickRun(sender As Object, e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        JS_PrintBar1.Msg = "Đang thực hiện..."
        Time1 = Now

        JS_WaitFormShow()
        dgvList.ErrorReset()

        ' The selected indices are captured before the loop, so unticking a failed row does not
        ' change the rows still to be run.
        Dim selectedRows = dgvList.GetSelectedRows()
        For i As Integer = 0 To selectedRows.Count - 1
            Dim row = dgvList.GetDataRow(selectedRows(i))

            If Not RunSP(row) Then
                row.RowError = "Tạo bút toán phân bổ bị lỗi."
                dgvList.UnselectRow(selectedRows(i))
            End If
        Next

        ' DateDiff counts the minute boundaries crossed, so a run from 10:59:50 to 11:00:10
        ' reports 1 minute.
        If ListData.HasErrors Then
            JS_PrintBar1.Msg = String.Format("Tạo bút toán KC/PB có mã gặp lỗi: ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        Else
            JS_PrintBar1.Msg = String.Format("Tạo bút toán KC/PB hoàn thành ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
        End If
        JS_WaitFormClose()
    End Sub

End Class
