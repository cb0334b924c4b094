' A report form that gathers a period, branch, department and employee from its filter controls
' and stores them in ParaFR. It then runs the stored procedure YP_rpt83General. The result is
' shown in one of three ways: in a banded grid, as a pivot over a temporary table, or by passing
' ParaFR to the report viewer. All three print-bar buttons go through Print with a mode of 1, 2 or
' 3. RunSP reads ParaFR, so Print fills it first. Load must run before any button works, because
' it sets up the list controls, the period, the grid layout and the event handlers.
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class YP_rpt83General
    Private Property DataFR As DataTable = New DataTable
    Public Property ParaFR As New JS_ParaFR
    '------------------------------------------------
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        '
        Dim cls As New JS_BandLayout
        With cls
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        cls = Nothing

        With dgbGrid
            ' Columns are generated from the data only when the layout step added none; if Layout
            ' created, say, five columns, only those five appear.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    '------------------------------------------------
    Private Sub Print(ByVal iReturn As Byte)
        ' The three DataSave checks run in this order, and the first False stops printing before
        ' ParaFR is changed.
        If AP_Branch1.DataSave() = False Then Return
        If AP_Depart1.DataSave() = False Then Return
        If AP_EmpList1.DataSave = False Then Return
        '
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            '
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0  '<-----Đã có dữ liệu trong SP
            .OptionText = AP_Branch1.TextSelected & AP_Depart1.TextSelected & AP_EmpList1.TextSelected
        End With
        ' Resetting here means an exception inside RunSP before its assignment leaves an empty
        ' table rather than the previous result.
        DataFR = New DataTable
        If RunSP() = False Then Return
        '
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result keeps
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim cls As New FR_clsPivot
                With cls
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For a form named YP_frm83General this gives YP_rpt83General; Replace changes
                    ' every occurrence of "_frm".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp83General]"
                End With
                FR_MenuFR.PivotShow(cls)
            Case Else '<----Xem báo cáo Fast-Report
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    '------------------------------------------------
    Public Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt83General"
                ' Clearing first stops parameters from an earlier call being sent again with this
                ' one.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataFR = .ReturnDataTable()
            End With
            ' Any non-null table counts as success, even with zero rows; an exception is shown
            ' to the user and gives False, so the caller stops.
            If DataFR IsNot Nothing Then bRunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSP
    End Function
    '------------------------------------------------ EVENTS
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"    ' Nghiệp vụ thực hiện list
            .Listed.FilterID = "ADB"   ' Nghiệp vụ lọc SP
        End With
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"    ' Nghiệp vụ thực hiện list
            .Listed.FilterID = "ADD"   ' Nghiệp vụ lọc SP
            ' Departments get an empty Except, while the employee list below gets "(IsQuited=0)".
            .Listed.Except = ""
        End With
        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"    ' Nghiệp vụ thực hiện list
            .Listed.FilterID = "HRE"   ' Nghiệp vụ lọc SP
            .Listed.Except = "(IsQuited=0)"
        End With

        '
        AP_PeriodDate1.DataLoad()
        IniGrid()
        '
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Return
        ' Negative row handles are skipped, so group rows are never recoloured, only data rows.
        If e.RowHandle < 0 Then Return
        '
        Select Case e.Column.Name
            ' Columns are matched by their Name property, not by their field name.
            Case "WorkHour", "SalaAmt"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub
End Class
