' Lets the user pick branches, departments, employees and a year, then runs one stored procedure
' and shows its result as a banded grid, a pivot or a report. The load handler configures the
' pickers, builds the grid bands and routes the three print-bar buttons to Print with modes 1, 2
' and 3. Print checks the pickers, copies their values into ParaFR, and calls RunSP, which reads
' ParaFR and puts the rows into DataDetail. The mode then decides whether DataDetail is bound to
' the grid, a pivot is opened or ParaFR is handed to the report viewer.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Public Class HI_rptPitFamily
    ''' <summary>
    ''' Holds the most recent procedure result; Print replaces it before every run.
    ''' </summary>
    Private Property DataDetail() As New DataTable
    ''' <summary>
    ''' Column lookups below rely on a saved layout; when the layout yields no columns,
    ''' auto-populate is enabled and band setup is skipped entirely.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim bandFamily As New JS_HeaderBand
        With bandFamily
            .Caption = "Thông tin người phụ thuộc"
            ' The added bands get visible indexes 2, 3 and 4, so they appear in that order.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("FullName"))
            .Columns.Add(dgbGrid.Columns("BirthDay"))
            .Columns.Add(dgbGrid.Columns("TaxNo"))
            .Columns.Add(dgbGrid.Columns("NationID"))
            .Columns.Add(dgbGrid.Columns("NationName"))
            .Columns.Add(dgbGrid.Columns("IDCard"))
            .Columns.Add(dgbGrid.Columns("RelativeID"))
            .Columns.Add(dgbGrid.Columns("Relative"))
        End With
        Dim bandBirth As New JS_HeaderBand
        With bandBirth
            .Caption = "Thông tin trên giấy khai sinh của người phụ thuộc (Nếu người phụ thuộc không có MST, CMND và Hộ chiếu)"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("BirthNo"))
            .Columns.Add(dgbGrid.Columns("BirthFile"))
            .Columns.Add(dgbGrid.Columns("ProvinceID"))
            .Columns.Add(dgbGrid.Columns("ProvinceName"))
            .Columns.Add(dgbGrid.Columns("DistrictID"))
            .Columns.Add(dgbGrid.Columns("DistrictName"))
            .Columns.Add(dgbGrid.Columns("WardsID"))
            .Columns.Add(dgbGrid.Columns("WardsName"))
        End With
        Dim bandTime As New JS_HeaderBand
        With bandTime
            .Caption = "Thời gian tính giảm trừ"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("PeriodID1"))
            .Columns.Add(dgbGrid.Columns("PeriodID2"))
        End With
        ' The fixed and scrolling bands share one caption, so they read as a single employee
        ' group.
        dgbGrid.BandFixed.Caption = "Thông tin nhân viên"
        dgbGrid.BandScroll.Caption = "Thông tin nhân viên"
        dgbGrid.Bands.Add(bandFamily)
        dgbGrid.Bands.Add(bandBirth)
        dgbGrid.Bands.Add(bandTime)
        dgbGrid.BestFitColumns()

    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' If any picker reports DataSave as False, Print stops before ParaFR is touched.
        If AP_BranchList.DataSave = False Then Exit Sub
        If AP_DepartmentList.DataSave = False Then Exit Sub
        If AP_EmpList.DataSave = False Then Exit Sub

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
            ' True only for grid mode 2; RunSP passes it on as @IsReturn.
            .IsReturn = CBool(_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 1
            .iReturn = _iReturn
            ' The three selection texts are joined with no separator.
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With
        ' The reset matters when RunSP fails: DataDetail stays an empty table and Print exits.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The side panel auto-hides only when rows came back; with zero rows it stays
                ' visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                Dim ComFR As New FR.FR_clsPivot
                With ComFR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The file name comes from the form name, e.g. "HI_frmPitFamily" becomes
                    ' "HI_rptPitFamily"; a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, e.g. "ABC" gives
                    ' [zABC_HI_tmpPitFamily2]; RunSP passes the same value as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_HI_tmpPitFamily2]"
                End With
                FR.MenuFR.PivotShow(ComFR)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    Public Function RunSP() As Boolean
        Dim mRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HI_rptPitFamily"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@YearID", ParaFR.PeriodID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then mRunSP = True
        Catch ex As Exception

        End Try
        Return mRunSP
    End Function

    ''' <summary>
    ''' Every picker gets this form's session and menu IDs, plus its own list and filter codes.
    ''' </summary>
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
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            ' Filter expression that limits the employee list to rows with IsQuited equal to 0.
            .Listed.Except = "(IsQuited=0)"
        End With
        With AP_PeriodDate1
            .iPeriodic = 4
            ' DataLoad runs before PeriodID is set, so the default is the current calendar year.
            .DataLoad()
            .PeriodID = JS_CurrentDate.Year
        End With
        Grid()
        ' Handlers are attached only after Grid has built the bands.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    ''' <summary>
    ''' Mode 1 falls to the Case Else branch of Print and opens the report viewer.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Shared by Load, Print and RunSP; SessionID is read from it but never assigned in this class.
    ''' </summary>
    Public Property ParaFR() As New Libs.JS_ParaFR


End Class
