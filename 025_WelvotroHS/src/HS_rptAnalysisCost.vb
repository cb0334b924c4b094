' Builds a salary cost analysis screen with filters for period, branch, department and employee,
' and three ways to show the result. Me_Load sets up the filter lists and the period range, lays
' out the banded grid, and then wires the print-bar buttons. Each button calls Print with 1, 2 or
' 3. Print hides columns for the chosen option, validates the filters, fills ParaFR, and runs the
' stored procedure through RunSP into DataDetail. It then binds the grid, opens a pivot, or passes
' ParaFR to the report viewer, so ParaFR must be filled before RunSP reads it.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid
Public Class HS_rptAnalysisCost
    ''' <summary>
    ''' Holds the latest procedure result. Print replaces it on every run, but only grid mode binds
    ''' it to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' SessionID is not assigned in this class, so whatever value it holds when the form loads goes
    ''' to the three filter lists and to the procedure.
    ''' </summary>
    Property ParaFR As New JS_ParaFR

#Region "//Xu ly luoi"
    ''' <summary>
    ''' Restores the saved banded layout for this menu. Only when that layout yields columns does it
    ''' group them under three extra header bands.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim zBand As New JS_BandedLayout With {
           .GridID = MenuAllow.MenuID,
           .BandedGrid = dgbGrid
        }
        zBand.Layout()

        With dgbGrid
            ' With no saved columns, auto-populate lets the grid build its columns from the bound
            ' data, and the next line then skips the by-name banding.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        'Tạo header 1.1
        Dim Hd11 As New JS_HeaderBand With {
                                            .Caption = "Chi phí lương khác",
                                            .VisibleIndex = 2}
        ' These names must match the saved layout's columns, since bands are built by column name.
        Hd11.Columns.Add(dgbGrid.Columns("AllowanceAmt"))
        Hd11.Columns.Add(dgbGrid.Columns("BonusAmt"))
        Hd11.Columns.Add(dgbGrid.Columns("ExpSalaAmt"))

        ' An empty caption keeps SalaryExp and AvgEmp in a band of their own without header text.
        Dim Hd101 As New JS_HeaderBand With {
                                            .Caption = "",
                                            .VisibleIndex = 3}
        Hd101.Columns.Add(dgbGrid.Columns("SalaryExp"))
        Hd101.Columns.Add(dgbGrid.Columns("AvgEmp"))

        Dim Hd102 As New JS_HeaderBand With {
                                            .Caption = "Tỉ lệ % chi phí lương / Tổng chi phí lương",
                                            .VisibleIndex = 4}
        Hd102.Columns.Add(dgbGrid.Columns("WTperTT"))
        Hd102.Columns.Add(dgbGrid.Columns("WPperTT"))
        Hd102.Columns.Add(dgbGrid.Columns("SAperTT"))
        Hd102.Columns.Add(dgbGrid.Columns("AWperTT"))
        Hd102.Columns.Add(dgbGrid.Columns("BNperTT"))
        Hd102.Columns.Add(dgbGrid.Columns("EXperTT"))

        ' The fixed and scroll bands are the grid's built-in bands, and the bands added below come
        ' after them at visible indexes 2, 3 and 4.
        dgbGrid.BandFixed.Caption = "Bộ phận-Nhân viên"
        dgbGrid.BandScroll.Caption = "Chi phí lương chính"

        dgbGrid.Bands.Add(Hd11)
        dgbGrid.Bands.Add(Hd101)
        dgbGrid.Bands.Add(Hd102)
        dgbGrid.BestFitColumns()
    End Sub
    Private Sub ColHide()
        ' With no saved columns the grid takes the data's columns as they come: none to hide by name.
        If dgbGrid.OptionsBehavior.AutoPopulateColumns Then Exit Sub
        ' Option 2 shows only iEmp, and option 1 shows EmpID, EmpName and AvgEmp. For example,
        ' with value 1, iEmp is hidden and the other three are visible, while any other value
        ' hides all four.
        dgbGrid.Columns("iEmp").Visible = AP_Option21.Value = 2
        dgbGrid.Columns("EmpID").Visible = AP_Option21.Value = 1
        dgbGrid.Columns("EmpName").Visible = AP_Option21.Value = 1
        dgbGrid.Columns("AvgEmp").Visible = AP_Option21.Value = 1
    End Sub
#End Region

#Region "//Xu ly du lieu"
    Private Sub Print(ByVal _iReturn As Byte)
        ' ColHide runs before validation, so column visibility follows the option even when a
        ' failed check then stops Print.
        ColHide()
        'Check DataSave
        If AP_PeriodList1.IsErrorValidate Then Exit Sub
        If Not AP_BranchList.DataSave() Then Exit Sub
        If Not AP_DepartmentList.DataSave Then Exit Sub
        If Not AP_EmpList.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' Each option gets its own report ID: menu "M1" with option 2 gives "M1.2".
            .ReportID = MenuAllow.MenuID + "." + CStr(AP_Option21.Value)
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' IsReturn is true only for grid mode, and the procedure receives it as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = AP_Option21.Value
            .iReturn = _iReturn
            ' The three selection texts are joined with no separator.
            .OptionText = AP_BranchList.TextSelected + AP_DepartmentList.TextSelected + AP_EmpList.TextSelected
        End With
        'Load Data vao DataDetail.
        DataDetail = New DataTable()
        ' On failure RunSP has already shown its message, so nothing more is displayed.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' A filled result auto-hides the filter dock panel, while an empty one keeps it
                ' open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                ' The pivot does not use DataDetail. It reads a table named from JS_OutputName,
                ' the same value sent to the procedure as @OutputName.
                Dim myPivot As New FR.FR_clsPivot
                With myPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name with "_frm" swapped for "_rpt",
                    ' so "HS_frmX" gives "HS_rptX".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_HS_tmpAnalysisCost2]"
                End With
                MenuFR.PivotShow(myPivot)
            ' Covers the print button (1) and any other value.
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table, even an empty one. Any exception is
    ''' shown in a message box and yields False.
    ''' </summary>
    Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptAnalysisCost"
                ' Clears parameters left on JS_SVR from an earlier call before this call's ten are
                ' added.
                .SqlParaClear()
                'Tham so input
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then bRunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSP
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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
            ' The employee list is narrowed by the filter expression IsQuited=0.
            .Listed.Except = "(IsQuited=0)"
        End With
        'Periodic
        With AP_PeriodList1
            ' iPeriodic is set before DataLoad, and the range is set after it, with both ends on
            ' JS_PeriodID so the default is a single period.
            .iPeriodic = 1
            .DataLoad()
            .PeriodID1 = JS_PeriodID
            .PeriodID2 = JS_PeriodID
        End With
        Grid()

        ' Handlers are attached after Grid(), so no click reaches Print before the grid is laid out.
        AddHandler JS_PrintBar1.ClickPrint, New JS_PrintBar.OnClickPrint(AddressOf ClickPrint)
        AddHandler JS_PrintBar1.ClickGrid, New JS_PrintBar.OnClickGrid(AddressOf ClickGrid)
        AddHandler JS_PrintBar1.ClickPivot, New JS_PrintBar.OnClickPivot(AddressOf ClickPivot)
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The argument picks the output in Print: 1 report, 2 grid, 3 pivot.
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

#End Region
End Class
