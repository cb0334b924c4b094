' Collects branch, project, job and period filters into ParaFR, runs the BM_rptCostBudget stored
' procedure and shows the result in one of three ways. Me_Load sets up the filter lists and the
' pivot layout, and the three print-bar buttons call Print with 1, 2 or 3. Print must fill ParaFR
' before it calls RunSP, because RunSP reads its parameters from that object. RunSP fills
' DataList, and the grid choice binds to it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.Libs

Public Class BM_rptCostBudget
    Inherits JS_Form

    ''' <summary>
    ''' Replaced on each RunSP call, and bound to PivotGridControl1 only when Print is called with
    ''' 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Print uses _ParaFR, the backing field of this property, so Print and RunSP share one object.
    ''' Me_Load reads its SessionID before Print sets any other field.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_ProjList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLR"
            .Listed.FilterID = "CLR"
        End With
        With AP_JobList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLJ"
            .Listed.FilterID = "CLJ"
        End With

        AP_PeriodList1.DataLoad()

        Dim PivotLayout As New AP.AP_PivotLayout
        With PivotLayout
            .PivotID = MenuAllow.MenuID
            .PivotGrid = PivotGridControl1
            .PivotLayout()
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
    ''' <summary>
    ''' 1 shows the report, 2 fills the pivot grid on this form and 3 opens a separate pivot. Any
    ''' other value also falls through to the report. If any list's DataSave fails, Print stops
    ''' before the query runs.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave() Then Return
        If Not AP_ProjList.DataSave() Then Return
        If Not AP_JobList.DataSave() Then Return

        With _ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .ProjID = AP_ProjList.Text
            .JobID = AP_JobList.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for the grid choice, and passed to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 0
            .OptionText = AP_Branch1.TextSelected
            ' Counts calendar months inclusively. For 15 Jan to 1 Mar, DateDiff gives 2, and
            ' adding 1 gives 3.
            .iFilter = DateDiff(DateInterval.Month, .Date1, .Date2) + 1
        End With

        If Not RunSP() Then Return

        Select Case _iReturn
            Case 2
                PivotGridControl1.DataSource = DataList
            Case 3
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name uses JS_OutputName, the same value RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_CB_tmpCostBudget2]"
                End With
                FR.MenuFR.PivotShow(Pivot)
            Case Else
                FR.MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub
    Private Function RunSP() As Boolean
        ' Any exception, or a Nothing table, leaves False, so Print stops without showing
        ' the report.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "BM_rptCostBudget"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@ProjID", ParaFR.ProjID)
                .SqlParaAdd("@JobID", ParaFR.JobID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' DataList is assigned before the Nothing check, so a Nothing result also drops
                ' the previously loaded data.
                DataList = .ReturnDataTable()
            End With

            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
End Class
