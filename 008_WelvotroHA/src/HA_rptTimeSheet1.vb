' A report form that gathers a period, branch, department and employee choice, runs the
' HT_rptTimeSheet1 stored procedure, and shows the result in one of three ways: a printed report,
' a banded grid or a pivot. Me_Load sets the menu ID, configures the three pickers, loads the
' period and builds the grid bands. It then wires the print bar's three buttons to Print with
' modes 1, 2 and 3. Print fills ParaFR before it calls RunSP, which reads its parameters back from
' ParaFR, so that order must hold. The result lands in the shared DataDetail table, which only
' grid mode binds directly.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR


Public Class HA_rptTimeSheet1

    ''' <summary>
    ''' Holds the last table returned by RunSP and is replaced on every Print.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' SessionID is read by each picker at load and by RunSP, but nothing in this class assigns it.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Restores the saved banded layout for this menu ID and then groups its columns under six
    ''' captioned bands.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim _clsBanded1 As New JS_BandedLayout
        With _clsBanded1
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        '---
        With dgbGrid
            ' Auto-population is enabled only when the saved layout produced no columns, so
            ' columns appear once a data source is bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no saved columns, the method returns before any band is built, so the bands apply
        ' only when the layout already supplies these column names.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        '---
        Dim Band1 As New JS_HeaderBand
        With Band1
            .Caption = "Giờ chấm công"
            ' The bands use VisibleIndex 2 through 7, which orders them left to right.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("WorkHour1"))
            .Columns.Add(dgbGrid.Columns("WorkHour2"))
            .Columns.Add(dgbGrid.Columns("WorkHourT"))
            .Columns.Add(dgbGrid.Columns("WorkHourN"))
        End With

        '---
        Dim Band2 As New JS_HeaderBand
        With Band2
            .Caption = "Giờ công nghỉ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("OffHour1"))
            .Columns.Add(dgbGrid.Columns("OffHour2"))
        End With

        '---
        Dim Band3 As New JS_HeaderBand
        With Band3
            .Caption = "Giờ công làm tính lương thời gian"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("WorkHour1S"))
            .Columns.Add(dgbGrid.Columns("WorkHour1T"))
            .Columns.Add(dgbGrid.Columns("WorkHour1N1"))
            .Columns.Add(dgbGrid.Columns("WorkHour1N2"))
        End With

        '---
        Dim Band4 As New JS_HeaderBand
        With Band4
            .Caption = "Giờ công làm tính lương sản phẩm"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("WorkHour2S"))
            .Columns.Add(dgbGrid.Columns("WorkHour2T"))
            .Columns.Add(dgbGrid.Columns("WorkHour2N1"))
            .Columns.Add(dgbGrid.Columns("WorkHour2N2"))
        End With

        '---
        Dim Band5 As New JS_HeaderBand
        With Band5
            .Caption = "Quy ra công"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("OffDay1"))
            .Columns.Add(dgbGrid.Columns("OffDay2"))
            .Columns.Add(dgbGrid.Columns("WorkDayO"))
            .Columns.Add(dgbGrid.Columns("WorkDayB"))
        End With

        '---
        Dim Band6 As New JS_HeaderBand
        With Band6
            .Caption = "Thông tin thêm"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("SexName1"))
            .Columns.Add(dgbGrid.Columns("JobTitleName1"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        dgbGrid.BandFixed.Caption = "Nhân viên"
        dgbGrid.BandScroll.Caption = "Ca chấm công"

        ' Each band is added to the view only after its columns are assigned.
        dgbGrid.Bands.Add(Band1)
        dgbGrid.Bands.Add(Band2)
        dgbGrid.Bands.Add(Band3)
        dgbGrid.Bands.Add(Band4)
        dgbGrid.Bands.Add(Band5)
        dgbGrid.Bands.Add(Band6)
    End Sub

    ''' <summary>
    ''' The mode comes from the print bar handlers: 1 prints, 2 fills the grid and 3 opens a pivot.
    ''' Nothing runs unless all three pickers' DataSave returns True.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_BranchList.DataSave Then Exit Sub
        If Not AP_DepartmentList.DataSave Then Exit Sub
        If Not AP_EmpList.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "HT"
            .MenuID = MenuAllow.MenuID
            ' Combines the menu ID and the selected option, for example "HT61" with ValueOpt 2
            ' gives "HT61.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option2Chk1.ValueOpt
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' True only in grid mode, and it is sent to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .IsChecked = AP_Option2Chk1.IsChecked
            .CanPrt = MenuAllow.IsPrt

            .iData = 1
            .iReport = AP_Option2Chk1.ValueOpt
            .iReturn = _iReturn

            ' The three selected texts are joined with no separator.
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With

        DataDetail = New DataTable
        ' On failure RunSP has already shown the error, so Print simply stops and leaves the grid
        ' and report untouched.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows come back, the filter panel collapses to auto-hide; when none do, it
                ' stays visible so the user can change the filters.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _clsPivot As New FR_clsPivot
                With _clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Replace leaves the form name unchanged if it contains no "_frm".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, which is the same value RunSP
                    ' sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HT_tmpTimeSheet2]"
                End With
                MenuFR.PivotShow(_clsPivot)
            Case Else
                ' Mode 1, and any other value, shows the printed report from ParaFR.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True whenever a table comes back, even an empty one. Any exception is shown to the
    ''' user and yields False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_rptTimeSheet1"
                ' Clears any parameters left from an earlier command before these are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ' @IsAudit is always 1. Of the filters, only department and employee are sent; the
                ' branch text is not, only IsBranch.
                .SqlParaAdd("@IsAudit", 1)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' The option checkbox is sent as @IsAll.
                .SqlParaAdd("@IsAll", ParaFR.IsChecked)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            If Not DataDetail Is Nothing Then _bRunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        Return _bRunSP
    End Function

    ' Event +++++++++++++++++++++
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        '---
        MenuAllow.MenuID = "HT61"

        '---Branch
        With AP_BranchList
            ' MenuAllow.MenuID is set before this block because every picker, the grid layout and
            ' Print read it.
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
            ' The department picker gets an empty Except, while the employee picker gets an
            ' expression on IsQuited.
            .Listed.Except = ""
        End With

        '---Employee
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With

        '---
        AP_PeriodDate1.DataLoad()
        ' The layout is built at load, before any data is bound.
        Grid()

        '---
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        ' Each button calls Print with its own mode number.
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Colors WorkDate cells by weekday.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Group rows and other special rows have negative handles and no data row, so they are
        ' skipped.
        If e.RowHandle < 0 Then Exit Sub

        ' This matches the column's Name, not its field name.
        Select Case e.Column.Name
            Case "WorkDate"
                Dim _Model As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' With Sunday as the first day, DatePart returns 1 for Sunday and 7 for Saturday.
                ' A Sunday date gives 1 and turns OrangeRed, a Saturday gives 7 and turns
                ' LightSalmon, and weekdays keep the default color. Setting both back colors
                ' yields a solid fill.
                Select Case DatePart(DateInterval.Weekday, CDate(_Model("WorkDate")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    Case 1
                        e.Appearance.BackColor = Color.OrangeRed
                        e.Appearance.BackColor2 = Color.OrangeRed
                    Case 7
                        e.Appearance.BackColor = Color.LightSalmon
                        e.Appearance.BackColor2 = Color.LightSalmon
                End Select

        End Select

    End Sub
End Class
