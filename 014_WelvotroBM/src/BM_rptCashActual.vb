' Runs a cash-actual report for a chosen branch filter and period range. On load it sets up the
' branch picker, loads the period list and applies a saved pivot layout to the grid. Each print
' bar button calls Print with a mode: 1 print, 2 grid, 3 pivot. Print fills the shared ParaFR from
' the pickers, then RunSP calls the stored procedure into DataList. On success Print shows a
' report, binds the grid or opens a pivot viewer. ParaFR must be filled before RunSP, because
' RunSP reads its procedure parameters from it.
Imports Welvotro.Libs

Public Class BM_rptCashActual

    '------------------------------------------
    '2. Event
    '------------------------------------------
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        AP_PeriodList1.DataLoad()

        ' The layout is keyed by MenuAllow.MenuID, so each menu restores its own pivot
        ' arrangement.
        Dim PivotLayout As New Welvotro.AP.AP_PivotLayout
        With PivotLayout
            .PivotID = MenuAllow.MenuID
            .PivotGrid = Me.PivotGridControl1
            .PivotLayout()
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Print(3)
    End Sub

    '------------------------------------------
    '3. Function
    '------------------------------------------
    Private Sub Print(ByVal _iReturn As Byte)

        ' Nothing is run or shown when the branch control's DataSave returns False.
        If AP_Branch1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode (2) sets IsReturn, which RunSP sends as @IsReturn, so print and pivot
            ' modes both send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 0
            .OptionText = AP_Branch1.TextSelected
            ' Counts months inclusively: Date1 in January and Date2 in March gives DateDiff 2,
            ' plus 1, so 3.
            .iFilter = DateDiff(DateInterval.Month, .Date1, .Date2) + 1
        End With

        ' RunSP returns False when the call throws or yields Nothing; a thrown exception is
        ' shown to the user as a message, and no output is produced.
        If RunSP() Then
            Select Case _iReturn
                Case 2 '=> Grid
                    ' The returned table is bound directly to the form's own pivot grid, which
                    ' uses the layout applied on load.
                    PivotGridControl1.DataSource = DataList

                Case 3 '=> Pivot
                    Dim PivotFR As FR.FR_clsPivot = New FR.FR_clsPivot
                    With PivotFR
                        .MenuID = MenuAllow.MenuID
                        .PivotTitle = Text
                        .PivotFile = Name
                        .Date1 = ParaFR.Date1
                        .Date2 = ParaFR.Date2
                        '[CB_tmpCashActual2]: là bảng sử dụng SELECT INTO
                        .PivotStr = "SELECT * FROM [z" & Replace(JS_Common.JS_OutputName, "]", "]]") & "_CB_tmpCashActual2]"
                    End With
                    FR.MenuFR.PivotShow(PivotFR)

                Case Else '=> Print
                    FR.MenuFR.ReportShow(ParaFR)
            End Select
        End If

    End Sub

    Private Function RunSP() As Boolean
        ' Starts False, so an exception or a Nothing result both report failure.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "BM_rptCashActual"
                '---------------------------------------------------------------------
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()
            End With

            If Not DataList Is Nothing Then
                RunSP = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    '------------------------------------------
    '4. Property
    '------------------------------------------
    Private Property DataList As DataTable = New DataTable

    ''' <summary>
    ''' Shared by load, Print and RunSP; Print overwrites its report fields on each run, while
    ''' SessionID is only read here.
    ''' </summary>
    Private Property ParaFR As JS_ParaFR = New JS_ParaFR

End Class
