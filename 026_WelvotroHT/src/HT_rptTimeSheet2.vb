' Builds a time-sheet report form that gathers filters from branch, department, job-title,
' employee and period pickers, then fills the shared ParaFR parameters. Print takes a mode of 1, 2
' or 3. It fills ParaFR, then RunSP runs the stored procedure with those values and stores the
' result in DataFR. The mode then decides the output: a report viewer (1), the band grid on this
' form (2), or a pivot window (3). Load must run first, because it sets up the pickers, the grid
' layout and the print-bar handlers.
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class HT_rptTimeSheet2
    ''' <summary>
    ''' Holds the most recent procedure result, and each Print call replaces it; only the grid mode
    ''' binds it to the form.
    ''' </summary>
    Private Property DataFR As DataTable = New DataTable
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            ' For setup CZID "TDP" the two work-day columns stay as the layout defines them;
            ' otherwise they are hidden when present, and the null checks cover layouts without
            ' them.
            If AP_Shared.SetupAD.CZID.Equals("TDP") = True Then
            Else
                If .Columns("WorkDayWD") IsNot Nothing Then .Columns("WorkDayWD").Visible = False
                If .Columns("WorkDayWN") IsNot Nothing Then .Columns("WorkDayWN").Visible = False
            End If
            .HideBand()
        End With

        ' This value later reaches the procedure as @IsBranch through ParaFR.IsBranch.
        AP_BranchList.IsBranch = True
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' If any picker's DataSave returns False, nothing is run or shown.
        If AP_BranchList.DataSave = False Then Exit Sub
        If AP_DepartmentList.DataSave = False Then Exit Sub
        If AP_Jobtitle1.DataSave = False Then Exit Sub
        If AP_EmpList.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "HT"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .JobID = AP_Jobtitle1.Text
            .IsBranch = AP_BranchList.IsBranch
            ' IsReturn is True only for the grid mode (2) and is passed to the procedure as
            ' @IsReturn.
            .IsReturn = (iReturn = 2)
            .IsChecked = False
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 1
            .iReturn = iReturn
            .OptionText = AP_BranchList.TextSelected + _
                        AP_DepartmentList.TextSelected + _
                        AP_Jobtitle1.TextSelected + _
                        AP_EmpList.TextSelected
        End With

        ' The result is cleared first, so a failed run leaves an empty table rather than the
        ' previous data.
        DataFR = New DataTable()
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2  'Grid
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()

                tabGrid.SelectedTabPage = pageGrid
                ' The filter dock panel auto-hides only when rows came back, so an empty result
                ' leaves the filters visible.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3  'PivotGrid
                Dim pivot As New FR.FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form Name: "HT_frmTimeSheet2" becomes
                    ' "HT_rptTimeSheet2", and a Name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")

                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table named after JS_OutputName, the same value sent to
                    ' the procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HT_tmpTimeSheet2]"
                End With
                FR.FR_MenuFR.PivotShow(pivot)

            Case Else
                ' Mode 1 and any other value open the report viewer with ParaFR.
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when a table came back. Any exception is shown to the user and yields
    ''' False, so Print exits.
    ''' </summary>
    Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_rptTimeSheet2"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@JobTitleID", ParaFR.JobID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ' The audit flag is always sent as 0 from this form.
                .SqlParaAdd("@IsAudit", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataFR = .ReturnDataTable()
            End With
            ' A table with zero rows still counts as success.
            If DataFR IsNot Nothing Then bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return bReturn
    End Function
    ''' <summary>
    ''' Each picker gets the session, menu and list IDs before the grid is laid out. The Except
    ''' filters limit job titles to unlocked ones and employees to those not marked as quit.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_BranchList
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
        With AP_Jobtitle1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLHJ"
            .Listed.FilterID = "CLHJ"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()

        ' Handlers are attached only after setup, and each print-bar button maps to one Print
        ' mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
    ''' <summary>
    ''' The property is created with the form, so a caller can set it before the form loads; Load
    ''' reads its SessionID.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
End Class
