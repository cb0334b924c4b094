' Lets the user pick a period and branch, department, employee, series and item filters, then runs
' one stored procedure and shows the result as a report, a banded grid or a pivot. Me_Load
' configures the pickers and lays out the grid, and only then wires the three print-bar buttons to
' Print with 1, 2 or 3. Print checks the pickers and fills ParaFR, which RunSP then reads to build
' its parameters and fill DataDetail. Print then chooses a display from the same mode number. The
' pivot reads a table named from the output name instead of DataDetail.
Imports Welvotro.Libs
Public Class HS_rptAnalysisItem

    ''' <summary>
    ''' Filled by DataGet in Me_Load; its iItemWork value decides which of the series and item
    ''' pickers is shown.
    ''' </summary>
    Private Property HT As New AP.HT_clsSetup
    ''' <summary>
    ''' Replaced on every Print and bound to the grid only in mode 2, so it holds the latest result.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Its SessionID is read by every picker and by the procedure but is not assigned in this
    ''' class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Builds the banded layout once on load: saved layout first, then, when it has columns, the
    ''' fixed header bands over them by name.
    ''' </summary>
    Private Sub Grid()
        'Define Grid
        dgcGrid.Dock = DockStyle.Fill

        'Define Layout
        Dim xLayout As New JS_BandedLayout
        With xLayout
            ' The saved layout is looked up by the menu ID, so each menu keeps its own column set.
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        'Property Grid
        With dgbGrid
            ' True only when no saved layout supplied columns; ColHide reads this flag later to
            ' decide whether named columns exist.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without saved columns, the band lookups below would find no columns by name, so band
        ' setup is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        'Add Band
        Dim bandHeader1 As New JS_HeaderBand
        With bandHeader1
            .Caption = "Thống kê tính lương"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("WorkHour"))
            .Columns.Add(dgbGrid.Columns("QtyUM"))
            .Columns.Add(dgbGrid.Columns("Price1"))
        End With

        Dim bandHeader2 As New JS_HeaderBand
        With bandHeader2
            .Caption = "Tiền lương sản phẩm"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("SalaryAmt2S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2OV"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt"))
        End With

        Dim bandHeader3 As New JS_HeaderBand
        With bandHeader3
            .Caption = "Phân tích"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("QtyHour"))
            .Columns.Add(dgbGrid.Columns("Price2"))
            .Columns.Add(dgbGrid.Columns("SalaryHour"))
            .Columns.Add(dgbGrid.Columns("OVperPS"))
        End With

        Dim bandHeader4 As New JS_HeaderBand
        With bandHeader4
            ' ColHide finds this band by the name "Band5", so renaming it breaks that visibility
            ' toggle.
            .Name = "Band5"
            .Caption = "Bình quân 1 nhân viên"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("iEmp"))
            .Columns.Add(dgbGrid.Columns("QtyEmp"))
            .Columns.Add(dgbGrid.Columns("SalaryEmp"))
        End With

        Dim bandHeader5 As New JS_HeaderBand
        With bandHeader5
            .Caption = "Thông tin khác"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        'Property Grid
        dgbGrid.BandFixed.Caption = "Bộ phận-Nhân viên"
        dgbGrid.BandScroll.Caption = "Sản phẩm"

        'Add Band to Grid
        With dgbGrid
            .Bands.Add(bandHeader1)
            .Bands.Add(bandHeader2)
            .Bands.Add(bandHeader3)
            .Bands.Add(bandHeader4)
            .Bands.Add(bandHeader5)
        End With
        dgbGrid.BestFitColumns()
    End Sub
    Private Sub ColHide()
        ' With no saved columns the grid takes the data's columns as they come: none to hide by name.
        If dgbGrid.OptionsBehavior.AutoPopulateColumns Then Exit Sub
        ' Option 1 shows the employee columns, and option 2 shows the per-employee band; any other
        ' value, such as 3, hides all three.
        dgbGrid.Columns("EmpID").Visible = (AP_Option21.Value = 1)
        dgbGrid.Columns("EmpName").Visible = (AP_Option21.Value = 1)
        dgbGrid.Bands("Band5").Visible = (AP_Option21.Value = 2)
    End Sub

    Private Sub Print(_iReturn As Byte)
        ' Runs before validation, so the columns match the chosen option even when a check below
        ' stops the print.
        ColHide()

        'Check Validate Sever date
        If AP_PeriodList1.IsErrorValidate() Then Return
        If Not AP_BranchList.DataSave() Then Return
        If Not AP_DepartmentList.DataSave() Then Return
        If Not AP_EmpList.DataSave() Then Return
        If Not AP_SeriesListed1.DataSave() Then Return
        If Not AP_ItemListed1.DataSave() Then Return

        'Get File Report
        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' The option number picks the report variant, for example a menu ID M with option 2
            ' gives "M.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .ProductID = AP_SeriesListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_BranchList.IsBranch
            ' True only for the grid mode; RunSP passes it on as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = AP_Option21.Value
            .iReturn = _iReturn
            ' Joins the selected texts of the five pickers in a fixed order, with no separator
            ' added here.
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected & AP_SeriesListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ' If RunSP then fails, Print returns, and the grid stays bound to whatever table it showed
        ' before.
        DataDetail = New DataTable
        If Not RunSP() Then Return

        'Show Print
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    ' When rows came back, the filter panel auto-hides to give the grid room;
                    ' otherwise it stays open so the filters can be changed.
                    Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim xPivot As New FR.FR_clsPivot
                With xPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The file name comes from the form's Name with "_frm" turned into "_rpt"; a
                    ' Name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Uses the same output name that RunSP sends as @OutputName, so the pivot
                    ' reads that named table, not DataDetail.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HS_tmpAnalysisItem2]"
                End With
                FR.MenuFR.PivotShow(xPivot)
            Case Else
                ' Mode 1, and any value other than 2 or 3, hands ParaFR to the report viewer.
                FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Returns True only when the stored procedure hands back a table; any exception is caught here,
    ''' shown to the user, and also ends in False, so the caller stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _bRes As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptAnalysisItem"
                ' Parameters left from an earlier command on the shared JS_SVR object are cleared
                ' before these are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                ' StaffID is sent as @EmpID and ProductID as @SeriesID; BranchID, Date1 and Date2
                ' are not sent.
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@SeriesID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With

            ' A Nothing result gives False without any message, unlike the exception path.
            If DataDetail IsNot Nothing Then _bRes = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _bRes
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Get Setup
        HT.DataGet()

        'Gen Control
        With AP_BranchList
            ' Every picker gets the same session and menu ID, so their saved selections belong to
            ' this form's session.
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
            ' The Except text filters the list, here to employees not marked as quit; the series
            ' and item pickers keep only unlocked entries.
            .Listed.Except = "(IsQuited=0)"
        End With
        With AP_SeriesListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLID"
            .Listed.FilterID = "CLID"
            .Listed.Except = "(IsLocked=0)"
            ' An iItemWork of 1 hides the series picker, 2 hides the item picker, and any other
            ' value shows both.
            .Visible = Not (HT.iItemWork = 1)
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(IsLocked=0) AND (iItem IN (0,7,8,9))"
            .Visible = Not (HT.iItemWork = 2)
        End With
        With AP_PeriodList1
            ' iPeriodic is set before DataLoad; both period bounds then default to the current
            ' period, so one period is selected at first.
            .iPeriodic = 1
            .DataLoad()
            .PeriodID1 = JS_Common.JS_PeriodID
            .PeriodID2 = JS_Common.JS_PeriodID
        End With

        'Grid
        Call Grid()

        ' Handlers are attached after Grid so no button can run Print before the grid is laid out.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        ' Mode 1 leads Print to the report viewer, mode 2 to the grid and mode 3 to the pivot.
        Call Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Call Print(3)
    End Sub
End Class
