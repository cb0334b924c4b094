' Runs a time-sheet report for a chosen period and a set of branch, department, job-title and
' employee filters. Me_Load points each picker at its list, loads the period picker, sets up the
' grid and routes the three print-bar buttons to Print with modes 1, 2 and 3. Print saves the
' picker selections, fills the shared ParaFR, and then calls RunSP, which reads its parameters
' from ParaFR and stores the result in DataDetail. Depending on the mode, the result then goes to
' the grid, to a pivot over an output table, or to the report viewer.
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR


Public Class HT_rptTimeSheet1
    ''' <summary>
    ''' Print replaces this with an empty table before each run, so a run that throws leaves it
    ''' empty rather than holding the previous result.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Print never sets SessionID, so the value that Me_Load and RunSP use is whatever the caller
    ''' put here before the form loaded.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#Region "Function & Sub"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data only when the saved layout supplied none, so a
            ' stored layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The chosen option value becomes the suffix of ReportID and also iReport in Print.
        With optReport
            .ItemClear()
            .ItemAdd(1, "Chi tiết", "Chi tiết")
            .ItemAdd(2, "Tổng hợp", "Tổng hợp")
            .Value = 1
        End With
        AP_BranchList.IsBranch = True
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' Each picker must save its selection before its Text is read; the first failure stops
        ' Print before the procedure runs.
        If Not AP_BranchList.DataSave() Then Exit Sub
        If Not AP_DepartmentList.DataSave() Then Exit Sub
        If Not AP_Jobtitle1.DataSave() Then Exit Sub
        If Not AP_EmpList.DataSave() Then Exit Sub

        With ParaFR
            .ModuleID = "HT"
            .MenuID = MenuAllow.MenuID
            ' For example, a MenuID of "M1" with the summary option (2) gives the ReportID "M1.2".
            .ReportID = MenuAllow.MenuID & "." & optReport.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .JobID = AP_Jobtitle1.Text
            .IsBranch = AP_BranchList.IsBranch
            ' IsReturn is true only in grid mode, and RunSP passes it on as @IsReturn.
            .IsReturn = (iReturn = 2)
            ' These generic flags carry the two checkboxes; RunSP sends them as @IsAllShift and
            ' @IsAbsent.
            .IsChecked = chkIsAllShift.Checked
            .IsThrilldown = chkIsAbsent.Checked
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = optReport.Value
            .iReturn = iReturn
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_Jobtitle1.TextSelected & AP_EmpList.TextSelected
        End With

        ' A fresh table is created before every run.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        ' Mode 2 fills the grid, mode 3 opens a pivot, and any other value, including 1, opens the
        ' report.
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so it stays open after an
                ' empty result.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim oPivot = New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt"; a name
                    ' without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the table named from JS_OutputName, the same value RunSP
                    ' sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HT_tmpTimeSheet2]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when the procedure gives back a table. Any exception is shown to the user
    ''' and yields False, and Print then stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_rptTimeSheet1"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@JobTitleID", ParaFR.JobID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ' @IsAudit is always sent as 0 from this form.
                .SqlParaAdd("@IsAudit", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAllShift", ParaFR.IsChecked)
                .SqlParaAdd("@IsAbsent", ParaFR.IsThrilldown)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' A null table counts as failure, so RunSP stays False.
            If DataDetail Is Nothing Then Exit Function
            RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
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
        ' The period picker is loaded before the grid is set up and before the handlers are
        ' attached.
        AP_PeriodDate1.DataLoad()
        IniGrid()
        ' The handlers are attached here rather than declared with Handles, once for each load of
        ' the form.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are skipped, so only data rows are tinted.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "WorkDate"
                Dim row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' With Sunday as the first day of the week, Sunday gives 1 and Saturday gives 7;
                ' for example, a Saturday WorkDate returns 7 and is drawn LightSalmon. Weekdays
                ' keep the default colour.
                Select Case DatePart(DateInterval.Weekday, CDate(row("WorkDate")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    Case 1
                        e.Appearance.BackColor = System.Drawing.Color.OrangeRed
                        ' Both colours are set so that the cell fill is solid rather than a
                        ' gradient.
                        e.Appearance.BackColor2 = System.Drawing.Color.OrangeRed
                    Case 7
                        e.Appearance.BackColor = System.Drawing.Color.LightSalmon
                        e.Appearance.BackColor2 = System.Drawing.Color.LightSalmon
                End Select
            Case Else
        End Select
    End Sub

End Class
