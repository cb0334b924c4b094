' Runs one report procedure over the filter panel's choices and shows its result as a report, a
' grid or a pivot. Print checks the three list filters and copies every filter into ParaFR. RunSP
' then sends those values as parameters to the stored procedure whose name is the form's Name. The
' subclasses set Name in their constructors, so the same code calls their procedures. Me_Load has
' to run first: it sets up the lists, the period picker, the grid layout and the print bar
' handlers.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

''' <summary>
''' Report screen: settlement paid to employees who quit. The filter panel fills ParaFR; the procedure named after the screen
''' returns the rows for the grid, or fills [z<OutputName>_<procedure>] for the report and the pivot. The other HA reports with
''' these filters (HA_rptPitSheet, HA_rptSalaryDiff, HA_rptScanSheet, HA_rptTimeDiff) are this screen under their own name.
''' </summary>
Public Class HA_rptPaymentD
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' _iReturn is 1 for the report, 2 for the grid and 3 for the pivot.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' The three list filters are checked in order: branch, department, employee. The first one
        ' that returns False ends Print before ParaFR is changed or the procedure runs.
        If Not AP_BranchList.DataSave Then Exit Sub
        If Not AP_DepartmentList.DataSave Then Exit Sub
        If Not AP_EmpList.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "HA"
            .MenuID = MenuAllow.MenuID
            ' For a MenuID of A and option 2, ReportID is "A.2", so each option can have its own
            ' report layout.
            .ReportID = MenuAllow.MenuID & "." & AP_Option2Chk1.ValueOpt
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' IsReturn is True only for the grid (2). RunSP passes it on as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = AP_Option2Chk1.ValueOpt
            .iReturn = _iReturn
            ' The three selected-text values are joined in the order branch, department, employee,
            ' with no separator added here.
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With

        ' Each run starts from a new table. If RunSP fails, nothing is bound, and Print ends
        ' before the Select.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        ' Case Else takes 1 and any other value, so anything that is not grid or pivot opens the
        ' report.
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel auto-hides when the grid has rows and stays visible when the
                ' result is empty.
                DockPanel1.Visibility = If(dgbGrid.RowCount > 0, DevExpress.XtraBars.Docking.DockVisibility.AutoHide, DevExpress.XtraBars.Docking.DockVisibility.Visible)
            Case 3
                Dim _clsPivot As New FR_clsPivot
                With _clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' For example, an output name of U1 on HA_rptTimeDiff gives
                    ' [zU1_HA_rptTimeDiff].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_" & Name & "]"
                End With
                MenuFR.PivotShow(_clsPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = Name
                ' Clears parameters left on the shared JS_SVR by earlier calls before this run's
                ' eleven are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' An empty table still counts as success. Only a missing table or an exception (shown
            ' in a message box) returns False.
            Return DataDetail IsNot Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
            Return False
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        With AP_BranchList
            ' The lists get ParaFR.SessionID, the same value RunSP sends as @SessionID.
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
        End With
        AP_PeriodDate1.DataLoad()

        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        ' Columns are generated from the data only when the stored layout has none, so a saved
        ' layout keeps its own columns.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = (dgbGrid.Columns.Count <= 0)
        dgbGrid.OptionsBehavior.ReadOnly = True

        ' The print bar's three buttons map to Print(1), Print(2) and Print(3). They are wired
        ' here at load, not by Handles.
        AddHandler JS_PrintBar1.ClickPrint, Sub() Print(1)
        AddHandler JS_PrintBar1.ClickGrid, Sub() Print(2)
        AddHandler JS_PrintBar1.ClickPivot, Sub() Print(3)
    End Sub
End Class
