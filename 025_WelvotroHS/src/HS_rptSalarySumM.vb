' Builds a salary summary report screen that collects period, branch, department and employee
' filters, runs one stored procedure and shows the result as a printed report, a grouped grid or a
' pivot. Me_Load sets up the filter lists and period, lays out the banded grid, then wires the
' print bar's three buttons to Print with modes 1, 2 and 3. Print copies the filters into ParaFR,
' and RunSP reads them back from ParaFR to fill DataDetail. ParaFR therefore carries state between
' Print, RunSP and the report or pivot viewers.
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class HS_rptSalarySumM
    ''' <summary>
    ''' Applies the saved layout for this menu first, then groups the resulting columns under
    ''' captioned header bands placed after the fixed and scrolling bands.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim lay As JS_BandedLayout = New JS_BandedLayout
        With lay
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Lets the grid create columns from the data source only when the layout supplied
            ' none, so a saved layout keeps its own column set.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Bands are only built when the layout produced columns, because each band looks its
        ' columns up by field name in dgbGrid.Columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        ' Tổng công
        Dim band0 As New JS_HeaderBand
        With band0
            .Caption = "Tổng công"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("OffDay2"))
            .Columns.Add(dgbGrid.Columns("WorkDayO"))
            .Columns.Add(dgbGrid.Columns("WorkDayB"))
        End With
        ' Lương thời gian
        Dim band1 As New JS_HeaderBand
        With band1
            .Caption = "Lương thời gian"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SalaryAmt1O"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1"))
        End With
        ' Lương sản phẩm
        Dim band2 As New JS_HeaderBand
        With band2
            .Caption = "Lương sản phẩm"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SalaryAmt2S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2"))
        End With
        ' Thưởng ngoài lương
        Dim band3 As New JS_HeaderBand
        With band3
            ' An empty caption leaves the band's columns without a group heading; bands 5 and 7 do
            ' the same.
            .Caption = ""
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("BonusAmt"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt"))
        End With
        ' Thu nhap khac
        Dim band4 As New JS_HeaderBand
        With band4
            .Caption = "Thu nhập khác"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("AllowanceP"))
            .Columns.Add(dgbGrid.Columns("AllowanceM"))
            .Columns.Add(dgbGrid.Columns("Allowance"))
        End With
        Dim band5 As New JS_HeaderBand
        With band5
            .Caption = ""
            .VisibleIndex = 8
            .Columns.Add(dgbGrid.Columns("IncomeAmt1"))
        End With
        ' Cac khoan khau tru
        Dim band6 As New JS_HeaderBand
        With band6
            .Caption = "Các khoản giảm trừ"
            .VisibleIndex = 9
            .Columns.Add(dgbGrid.Columns("InsurAmt"))
            .Columns.Add(dgbGrid.Columns("UnionAmt"))
            .Columns.Add(dgbGrid.Columns("AmountPIT"))
        End With
        ' Thuc linh
        Dim band7 As New JS_HeaderBand
        With band7
            .Caption = ""
            .VisibleIndex = 10
            .Columns.Add(dgbGrid.Columns("IncomeAmt2"))
            .Columns.Add(dgbGrid.Columns("AdvanceAmt"))
            .Columns.Add(dgbGrid.Columns("RemainAmt"))
        End With
        ' Bands are added in the same order as their VisibleIndex values 3 to 10, so the display
        ' order and the add order agree.
        With dgbGrid
            .BandFixed.Caption = "Nhân viên"
            .BandScroll.Caption = "Mức lương"
            .Bands.Add(band0)
            .Bands.Add(band1)
            .Bands.Add(band2)
            .Bands.Add(band3)
            .Bands.Add(band4)
            .Bands.Add(band5)
            .Bands.Add(band6)
            .Bands.Add(band7)
            .BestFitColumns()
        End With
    End Sub

    ''' <summary>
    ''' Mode 1 and any value other than 2 or 3 fall through to the printed report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte) ' _iReturn: 1: Xem in, 2: Xem Grid, 3: Pivot
        ' Each list's DataSave must succeed before its Text is read; one failure stops the whole
        ' run.
        If Not AP_BranchList.DataSave Then Return
        If Not AP_DepartmentList.DataSave Then Return
        If Not AP_EmpList.DataSave Then Return
        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' The report variant is chosen by the option control, e.g. menu "M" with option 2
            ' gives ReportID "M.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' Only grid mode asks the procedure to return rows, and RunSP passes this on as
            ' @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt : .iData = 1
            .iReport = AP_Option21.Value : .iReturn = _iReturn
            ' The three selected-text strings are joined with no separator.
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With
        ' Resetting DataDetail first means a failed RunSP can't leave an earlier result bound to
        ' the grid.
        DataDetail = New DataTable
        If Not RunSP() Then Return
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to give the grid room; with an empty
                ' result it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                ' PivotFile swaps "_frm" for "_rpt" in the form name, e.g. "HS_frmX" becomes
                ' "HS_rptX". The query names a table built from the same JS_OutputName that RunSP
                ' passes as @OutputName, e.g. "ABC" gives [zABC_HS_tmpSalarySumM2].
                Dim Pivot As FR_clsPivot = New FR_clsPivot() With {
                    .MenuID = MenuAllow.MenuID,
                    .PivotTitle = Text,
                    .PivotFile = Replace(Name, "_frm", "_rpt"),
                    .Date1 = ParaFR.Date1,
                    .Date2 = ParaFR.Date2,
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpSalarySumM2]"
                }
                MenuFR.PivotShow(Pivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Holds the last procedure result; it is bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' Returns True only when the procedure gave back a table. Any exception is shown to the user and
    ''' gives False. All parameters are read from ParaFR, so Print must fill it first.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Stays False when ReturnDataTable gives Nothing or when an exception is caught.
        Dim ret As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptSalarySumM"
                ' Clears parameters left from any earlier call on the shared JS_SVR object before
                ' adding this call's set.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ' @IsAudit is always sent as 0 from this screen.
                .SqlParaAdd("@IsAudit", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If Not DataDetail Is Nothing Then ret = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Its SessionID is read in Me_Load and RunSP but never set here, so any caller must set it
    ''' before the form loads.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_BranchList
            ' Each list gets the same session and menu so its choices match this report's context.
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
            ' The employee list carries the filter expression "(IsQuited=0)" as its Except value,
            ' while the department list's Except is empty.
            .Listed.Except = "(IsQuited=0)"
        End With
        With AP_PeriodDate1
            ' The periods are loaded before PeriodID is assigned, so the current period can be
            ' selected from the loaded set.
            .iPeriodic = 1 : .DataLoad()
            .PeriodID = JS_PeriodID
        End With
        ' The grid layout is built before the print bar handlers are attached, so the bands
        ' already exist before any button can fill the grid.
        Grid()
        ' Gán sự kiện In ấn
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks <= 1 Then Return
        If e.RowHandle < 0 Then Return
    End Sub
End Class
