' A payment report form lets the user pick a branch, department, employees and a period, then runs
' the HS_rptPayment stored procedure and shows the result as a report, a grid or a pivot. Load
' sets up the three pickers and the period control, builds the banded grid, and connects the print
' bar's three buttons to Print with modes 1, 2 and 3. Print checks the pickers, fills ParaFR, and
' calls RunSP, which reads ParaFR and stores the rows in DataDetail. RunSP therefore needs ParaFR
' filled before it runs.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Functions
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class HS_rptPaymentC
    Inherits Libs.JS_Form
#Region "Property"

    ''' <summary>
    ''' Holds the rows from the latest RunSP call; Print gives it a new empty table before each run.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' SessionID is read in Me_Load and RunSP but never assigned in this class, so its value comes
    ''' from whoever sets this property.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

#End Region
#Region "Function and Sub"
    ''' <summary>
    ''' Applies the saved layout for this menu to the banded grid and, only when that layout has
    ''' columns, groups three of them under an extra band.
    ''' </summary>
    Private Sub Grid()

        dgcGrid.Dock = DockStyle.Fill
        With New Libs.JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Turns on automatic columns only when the saved layout supplied none, so a saved
            ' layout is never replaced by generated columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without this exit, the Columns(...) lookups below would find no columns to add to the
        ' band.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        'Begin Group Band
        Dim headerBand As New Libs.JS_HeaderBand
        With headerBand
            .Caption = "Thông tin thêm"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("SexName1"))
            .Columns.Add(dgbGrid.Columns("JobTitleName1"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With
        dgbGrid.BandFixed.Caption = ""
        dgbGrid.BandScroll.Caption = ""
        dgbGrid.Bands.Add(headerBand)
        'End Group Band
        dgbGrid.BestFitColumns()
    End Sub
    ''' <summary>
    ''' _iReturn picks the output: 1 shows the report, 2 fills the grid, and 3 opens a pivot.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' A picker whose DataSave returns False stops the run before any parameter is set or query
        ' sent.
        If Not AP_BranchList.DataSave() Then Exit Sub
        If Not AP_DepartmentList.DataSave() Then Exit Sub
        If Not AP_EmpList.DataSave() Then Exit Sub

        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' For example, menu "M1" with option value 2 gives report ID "M1.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value.ToString()
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' IsReturn is True only for grid mode.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReturn = _iReturn
            .iFilter = 1 ' Theo kỳ
            .iReport = AP_Option21.Value
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With

        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        With dgbGrid
            Select Case _iReturn
                Case 2 'Xem lưới
                    dgcGrid.DataSource = DataDetail
                    .ExpandAllGroups()
                    .BestFitColumns()
                    tabGrid.SelectedTabPage = pageGrid
                    ' When rows come back, the filter panel auto-hides so the grid has room; an
                    ' empty result keeps the panel open for a new choice.
                    If .RowCount > 0 Then ' Dữ liệu hiển thị trên lưới
                        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                    Else
                        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                    End If
                Case 3 'Xem Pivot
                    Dim pivot As New FR_clsPivot
                    With pivot
                        .MenuID = MenuAllow.MenuID
                        .PivotTitle = Me.Text
                        ' Swaps "_frm" for "_rpt" in the form name, so "HS_frmX" would become
                        ' "HS_rptX"; a name without "_frm" is left as it is.
                        .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                        .Date1 = ParaFR.Date1
                        .Date2 = ParaFR.Date2

                        ' The table name is built from JS_OutputName, the same value RunSP passes
                        ' to the procedure as @OutputName.
                        .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpPayment2]"
                    End With
                    PivotShow(pivot)
                Case Else 'Xem report
                    ReportShow(ParaFR)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Returns True whenever the call gives back any table, even one with no rows.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Boolean As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptPayment"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@BankObjID", "") 'Chỉ lấy theo nhân viên 
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                ' This call always sends the fixed value 2 here, not ParaFR.iFilter.
                .SqlParaAdd("@iFilter", 2) 'Tiền mặt
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' Any exception shows its message and yields False, so Print exits and shows no data.
            If Not DataDetail Is Nothing Then _Boolean = True 'Dữ liệu lưu vào bảng detail
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Boolean
    End Function
#End Region
#Region "Control: Toolbar, Grid ..."
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
            .Listed.Except = "(IsQuited=0)"
        End With
        ' The period control is loaded before Grid and before the print handlers exist, so Print
        ' can read its values.
        AP_PeriodDate1.DataLoad()
        Grid()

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
#End Region


End Class
