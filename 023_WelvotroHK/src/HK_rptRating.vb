' Shows the ratings of one period as a grid, a pivot or a printed report, all from the procedure
' HK_rptRating. Print validates the period, then has the branch, department and employee pickers
' save their picks under ParaFR.SessionID. It fills ParaFR and calls RunSP. Unlike the range
' reports, the procedure receives the periodic type and one period key rather than dates. The
' dates stay in ParaFR for the pivot. Me_Load ties every picker to the one session before Print
' can run.
Imports Welvotro.Libs
Imports Welvotro.AP

''' <summary>
''' Ratings (HK_frmRating, HK_frmRating_Calc) of the chosen period: each employee's scores by department.
''' The branches, departments and employees picked are saved under ParaFR.SessionID, where HK_rptRating reads
''' them; it returns the rows for the grid, or fills [z<OutputName>_HK_rptRating] for the report and the pivot.
''' </summary>
Public Class HK_rptRating
    ''' <summary>
    ''' Holds the last table RunSP got back; the grid binds to it directly.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' The argument is 1 for print, 2 for grid and 3 for pivot. Any value other than 2 or 3 falls
    ''' to the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' The period is checked first. Then each picker saves its picks for the session in turn,
        ' and the first failure stops the run before the procedure is called.
        If AP_Periodic1.IsErrorValidate Then Exit Sub
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_Depart.DataSave Then Exit Sub
        If Not AP_EmpList.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' The periodic type and the first period key are what RunSP sends. Date1 and Date2 are
            ' kept for the pivot title and the report.
            .EntryID = AP_Periodic1.Periodic
            .PeriodID = AP_Periodic1.PeriodID1
            .Date1 = AP_Periodic1.Date1
            .Date2 = AP_Periodic1.Date2
            .IsBranch = AP_Branch1.IsBranch
            .DepartID = AP_Depart.Text
            ' The pickers' Text values travel as @DepartID and @EmpID alongside the session picks.
            .StaffID = AP_EmpList.Text
            ' Only the grid (2) asks the procedure for rows; print and pivot read its table.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .OptionText = AP_Branch1.TextSelected & AP_Depart.TextSelected & AP_EmpList.TextSelected
        End With
        ' A failed call (an exception or no table) ends the run with nothing shown.
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                ' The criteria panel hides only when rows came back, so an empty result leaves the
                ' criteria open.
                If dgvGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is fixed to HK_rptRating and prefixed by the output name;
                    ' with an output name of ABC the query reads [zABC_HK_rptRating].
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HK_rptRating]"
                End With
                FR.FR_MenuFR.PivotShow(Pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HK_rptRating"
                .SqlParaClear()
                ' The session ties the call to the branch, department and employee picks that
                ' DataSave stored.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Periodic", ParaFR.EntryID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                ' True only for the grid run, where the procedure returns rows instead of filling
                ' the output table.
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                DataDetail = .ReturnDataTable
            End With
            Return DataDetail IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' All three pickers share ParaFR.SessionID, so their saved picks land under the one session
    ''' RunSP passes to the procedure.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_Depart
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
        End With
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
        End With
        ' Loads the periodic selector before the grid, so its period and dates are ready for the
        ' first Print.
        AP_Periodic1.DataLoad()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvGrid
            .Layout()
        End With
        ' The report grid only shows results, so it is never editable.
        dgvGrid.OptionsBehavior.ReadOnly = True
        AddHandler JS_PrintBar1.ClickPrint, Sub() Print(1)
        AddHandler JS_PrintBar1.ClickGrid, Sub() Print(2)
        AddHandler JS_PrintBar1.ClickPivot, Sub() Print(3)
    End Sub
End Class
