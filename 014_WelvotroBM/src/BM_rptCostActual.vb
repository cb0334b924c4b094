' Lets the user choose a branch, project, job and period range, runs the stored procedure
' BM_rptCostActual with those choices, and shows the result as a printed report, in the form's own
' pivot grid, or in a separate pivot window. Me_Load sets up the pickers and the grid layout.
' Print then saves the picker choices, copies them into ParaFR, calls RunSP and picks one of the
' three outputs. ParaFR and DataList are the state that Print and RunSP share.
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports DevExpress.XtraPivotGrid

Public Class BM_rptCostActual
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Holds the table returned by the last successful RunSP call, and each run replaces it.
    ''' </summary>
    Private Property DataList As New DataTable
    Private Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Each picker list gets the session from ParaFR and this form's menu ID, along with its own
    ''' list and filter code.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With Me.AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With Me.AP_ProjList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLR"
            .Listed.FilterID = "CLR"
        End With
        With Me.AP_JobList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLJ"
            .Listed.FilterID = "CLJ"
        End With

        ' Loads the period choices that Print later reads as Date1, Date2, PeriodID1 and
        ' PeriodID2.
        Me.AP_PeriodList1.DataLoad()

        'Tạo Pivot
        Dim PivotLayout As New AP.AP_PivotLayout
        ' Applies the saved pivot layout, keyed by this form's menu ID, to the embedded grid
        ' before any data is bound.
        With PivotLayout
            .PivotID = Me.MenuAllow.MenuID
            .PivotGrid = Me.PivotGridControl1
            .PivotLayout()
        End With
    End Sub


#Region "Button của PrintBar"
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    ''' <summary>
    ''' _iReturn is 1 for print, 2 for grid and 3 for pivot, and any value other than 2 or 3 falls
    ''' through to the printed report.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        'Lưu tạm màn hình tham số để chạy
        If Not Me.AP_Branch1.DataSave Then Exit Sub
        If Not Me.AP_ProjList.DataSave Then Exit Sub
        If Not Me.AP_JobList.DataSave Then Exit Sub

        With Me.ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = Me.AP_PeriodList1.Date1
            .Date2 = Me.AP_PeriodList1.Date2
            .PeriodID1 = Me.AP_PeriodList1.PeriodID1
            .PeriodID2 = Me.AP_PeriodList1.PeriodID2
            .ProjID = Me.AP_ProjList.Text
            .JobID = Me.AP_JobList.Text
            .IsBranch = Me.AP_Branch1.IsBranch
            ' True only in grid mode, and sent to the procedure as @IsReturn.
            .IsReturn = CBool(_iReturn = 2)
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 1
            .iReport = 0
            .OptionText = Me.AP_Branch1.TextSelected
            ' Counts months inclusively, so a Date1 in January and a Date2 in March give a
            ' DateDiff of 2 plus 1, which is 3. Days within the month do not affect the count.
            .iFilter = CInt(DateDiff(DateInterval.Month, .Date1, .Date2) + 1)
        End With


        'TSQL
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2  'Grid
                ' Grid mode binds DataList straight to the embedded pivot control.
                Me.PivotGridControl1.DataSource = Me.DataList
            Case 3  'Pivot
                'Load báo cáo in Pivot
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = Me._ParaFR.Date1
                    .Date2 = Me._ParaFR.Date2
                    ' Pivot mode queries a table whose name is built from JS_OutputName, the same
                    ' value passed to the procedure as @OutputName, rather than reading DataList.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_CB_tmpCostActual2]"
                End With
                FR.MenuFR.PivotShow(Pivot)
            Case Else   'Print
                FR.MenuFR.ReportShow(Me.ParaFR)
        End Select
    End Sub

    'Thực thi và trả ra DataList
    Private Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "BM_rptCostActual"
                ' Clears the parameters first so that any left on JS_SVR from an earlier command
                ' are not sent.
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
                Me.DataList = .ReturnDataTable
            End With
            ' An exception or a Nothing table leaves bRunSP False, so Print stops without showing
            ' a report or grid. An exception shows its message first.
            If Not DataList Is Nothing Then
                bRunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSP
    End Function
#End Region


End Class
