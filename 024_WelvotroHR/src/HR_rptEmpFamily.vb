' Runs an HR family report from filter controls and shows the result as a printed report, a grid
' or a pivot. On load, the branch, department and job title lists are set up with the session and
' menu, the period dates are loaded and the grid is laid out. Each print-bar click calls Print
' with a mode number. Print saves the three lists, copies the filters into ParaFR, runs the stored
' procedure through RunSP and then sends the output by mode.
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class HR_rptEmpFamily
    ''' <summary>
    ''' RunSP fills this with the table the procedure returns, and only the grid mode binds it.
    ''' </summary>
    Private Property DataList As DataTable = New DataTable
    ''' <summary>
    ''' Its SessionID feeds the list controls on load, and Print overwrites its other fields before
    ''' each run.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_DepartmentList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With

        With AP_JobtitleList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLHJ"
            .Listed.FilterID = "CLHJ"
            .Listed.Except = "(IsLocked=0)"
        End With

        AP_PeriodDate1.DataLoad()

        GridView()
    End Sub

    Private Sub GridView()
        Dim mGrid As New JS_GridLayout
        With mGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
            ' Columns are built from the data only when the stored layout produced none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As System.Object, e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As System.Object, e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As System.Object, e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        If (e.Clicks > 1) AndAlso (e.RowHandle >= 0) Then
        End If
    End Sub

    ''' <summary>
    ''' _iReturn picks the output: 2 is the grid, 3 is the pivot, and 1 or any other value shows the
    ''' report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If any list fails to save, Print returns before the procedure runs, so the shown output
        ' stays as it was.
        If Not AP_Branch1.DataSave() Then Return
        If Not AP_DepartmentList.DataSave() Then Return
        If Not AP_JobtitleList.DataSave() Then Return

        With ParaFR
            .ModuleID = "HR"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_DepartmentList.Text
            .JobID = AP_JobtitleList.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets IsReturn, which RunSP passes as @IsReturn; for example, Print(3)
            ' sends False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt

            .iData = 1
            ' The age spinner value is passed to the procedure as @iAge.
            .iFilter = nudAge.Value

            .iReport = 0
            .iReturn = _iReturn
            .OptionText = AP_Branch1.TextSelected & AP_DepartmentList.TextSelected & AP_JobtitleList.TextSelected
        End With

        ' _ParaFR is the backing field of the ParaFR auto-property, so the procedure receives the
        ' values set just above.
        If Not RunSP(_ParaFR) Then Exit Sub

        Select Case _iReturn
            Case 2 'Grid
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3 'Pivot
                Dim mPivot As New FR_clsPivot
                With mPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot reads a table whose name contains JS_OutputName, the same value
                    ' RunSP passes as @OutputName, instead of DataList.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HR_tmpEmpFamily2]"
                End With

                PivotShow(mPivot)
            Case Else
                ReportShow(_ParaFR)
        End Select
    End Sub

    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        ' Stays False on any exception or a Nothing table, so Print stops without showing
        ' any output.
        RunSP = False

        Try
            With JS_SVR
                ' Only Date2 of the period goes to the procedure, while Date1 is used just by the
                ' pivot and the report.
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpFamily"
                ' Clearing first stops parameters from an earlier call on JS_SVR from being sent
                ' again.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@iAge", _FR.iFilter)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)

                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataList = .ReturnDataTable
            End With

            If DataList Is Nothing Then
            Else
                Return True
            End If
        Catch ex As Exception
            ' The error is shown to the user, and the function then ends returning False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function
End Class
