' The filter pickers are wired to one session at load. Print saves their choices, copies them into
' ParaFR and runs the procedure named by the form's Name. Then, by the button pressed, it shows
' the returned rows in the grid, opens a pivot over the output table, or hands ParaFR to the
' report viewer. Because Name picks both the procedure and the output table, a form derived from
' this one only has to set Name.
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

''' <summary>
''' Report screen: social, health and unemployment insurance and union fee of each employee for one month (HI31).
''' The filter panel fills ParaFR; the procedure named after the screen returns the rows for the grid, or fills
''' [z<OutputName>_<procedure>] for the report and the pivot. HI_rptPitMonthly is this screen under its own name.
''' </summary>
Public Class HI_rptInsurMonthly
    ''' <summary>
    ''' Holds the procedure's returned rows; it is replaced on every Print.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_BranchList
            ' All three pickers share ParaFR's SessionID, the same value later sent as @SessionID.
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
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = ""
        End With
        With AP_PeriodDate1
            .iPeriodic = 1
            .DataLoad()
        End With
        dgcGrid.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvGrid
            .Layout()
        End With
        With dgvGrid
            ' Columns come from the data only when the saved layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = (.Columns.Count <= 0)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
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
    ''' _iReturn is 1 for the report, 2 for the grid and 3 for the pivot.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' If any picker fails to save its choices, nothing runs.
        If Not AP_BranchList.DataSave Then Exit Sub
        If Not AP_DepartmentList.DataSave Then Exit Sub
        If Not AP_EmpList.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "HI"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 1
            .iReturn = _iReturn
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With

        ' Cleared first, so a run that throws leaves an empty table rather than the last rows.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgvGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to give the grid room; with none, it
                ' stays open so the filters can be changed.
                DockPanel1.Visibility = If(dgvGrid.RowCount > 0, DevExpress.XtraBars.Docking.DockVisibility.AutoHide, DevExpress.XtraBars.Docking.DockVisibility.Visible)
            Case 3
                Dim _clsPivot As New FR_clsPivot
                With _clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Uses the same output name and form Name that RunSP passes as @OutputName and
                    ' as the procedure name.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_" & Name & "]"
                End With
                MenuFR.PivotShow(_clsPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Function RunSP() As Boolean
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                ' Because the procedure is the form's Name, HI_rptPitMonthly runs its own
                ' procedure with these same parameters.
                .SqlText = Name
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' Any exception, or no table back, gives False, and Print then stops without showing
            ' anything.
            Return DataDetail IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
