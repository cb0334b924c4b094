' Builds a yearly salary summary from a branch, department, employee and period selection, then
' shows it as a banded grid, a pivot or a printed report. Print checks the three selection lists,
' copies the choices into ParaFR and calls RunSP. RunSP sends those values to the HS_rptSalarySumY
' stored procedure and keeps the returned table in DataDetail. Me_Load must run first: it sets up
' the list filters, the period picker and the grid bands, and it links the three print-bar buttons
' to Print modes 1, 3 and 2.
Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class HS_rptSalarySumY
    Inherits JS_Form
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Holds the table from the last RunSP call. Only grid mode binds it to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Print fills this and RunSP reads it. SessionID is read here in Me_Load and RunSP but never
    ''' set in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#Region "Grid"
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim dgbLayout As New JS_BandedLayout
        With dgbLayout
            ' The saved layout is keyed by the menu ID, so it is loaded before any band work.
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        ' Không cho hiện cột
        With dgbGrid
            ' Columns are generated from the data only when the layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without layout columns, the Columns("...") lookups below would find nothing, so band
        ' building is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Each header band moves existing layout columns under a caption. VisibleIndex 3 to 10
        ' sets the band order after the fixed and scroll bands.
        Dim bndWorkDay As New JS_HeaderBand
        With bndWorkDay
            .Caption = "Tổng công"
            .VisibleIndex = 3
            ' Chuyển từ bandS -> bandF
            .Columns.Add(dgbGrid.Columns("OffDay"))
            .Columns.Add(dgbGrid.Columns("WorkDayO"))
            .Columns.Add(dgbGrid.Columns("WorkDayB"))
        End With
        Dim bndSalTime As New JS_HeaderBand
        With bndSalTime
            .Caption = "Lương thời gian"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SalaryAmt1O"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1"))
        End With

        Dim bndSalSpp As New JS_HeaderBand
        With bndSalSpp
            .Caption = "Lương sản phẩm"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SalaryAmt2S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2"))
        End With

        Dim bndAllow As New JS_HeaderBand
        With bndAllow
            .Caption = ""
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("BonusAmt"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt"))
        End With

        Dim bndIncome As New JS_HeaderBand
        With bndIncome
            .Caption = "Thu nhập khác"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("AllowanceP"))
            .Columns.Add(dgbGrid.Columns("AllowanceM"))
            .Columns.Add(dgbGrid.Columns("Allowance"))
        End With
        Dim bndIncome1 As New JS_HeaderBand
        With bndIncome1
            .Caption = ""
            .VisibleIndex = 8
            .Columns.Add(dgbGrid.Columns("IncomeAmt1"))
        End With
        Dim bndDeduct As New JS_HeaderBand
        With bndDeduct
            .Caption = "Các khoản giảm trừ"
            .VisibleIndex = 9
            .Columns.Add(dgbGrid.Columns("InsurAmt"))
            .Columns.Add(dgbGrid.Columns("UnionAmt"))
            .Columns.Add(dgbGrid.Columns("AmountPIT"))
        End With

        Dim bndIncome2 As New JS_HeaderBand
        With bndIncome2
            .Caption = ""
            .VisibleIndex = 10
            .Columns.Add(dgbGrid.Columns("IncomeAmt2"))
            .Columns.Add(dgbGrid.Columns("AdvanceAmt"))
            .Columns.Add(dgbGrid.Columns("RemainAmt"))
        End With

        With dgbGrid
            .BandFixed.Caption = "Nhân viên"
            .BandScroll.Caption = "Mức lương"
            .Bands.Add(bndWorkDay)
            .Bands.Add(bndSalTime)
            .Bands.Add(bndSalSpp)
            .Bands.Add(bndAllow)
            .Bands.Add(bndIncome)
            .Bands.Add(bndIncome1)
            .Bands.Add(bndDeduct)
            .Bands.Add(bndIncome2)
            ' Sizes columns once the bands hold their final columns.
            .BestFitColumns()
        End With

    End Sub
#End Region
#Region "Print"
    Private Sub Print(ByVal _iReturn As Byte)
        'Nếu không chọn đơn vị
        If Not AP_BranchList.DataSave() Then Exit Sub
        'Nếu không chọn phòng ban
        If Not AP_DepartmentList.DataSave() Then Exit Sub
        'Nếu không chọn nhân viên
        If Not AP_EmpList.DataSave() Then Exit Sub
        '2: Xem table (grid); 3: Xem pivot; 1: Xem In
        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' Combines the menu ID and the chosen report option, so menu "M1" with option 2 gives
            ' "M1.2".
            .ReportID = MenuAllow.MenuID + "." + CStr(AP_Option21.Value)
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' Only grid mode (2) sends True to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = AP_Option21.Value
            .iReturn = _iReturn
            ' The summary text joins the three lists' selected text with no separator.
            .OptionText = AP_BranchList.TextSelected + AP_DepartmentList.TextSelected + AP_EmpList.TextSelected

        End With
        ' Clears old results before the call. If RunSP fails, Print stops and nothing is rebound.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub


        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                'An Panel Tùy chọn in
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim fr As New FR_clsPivot
                With fr
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form's Name with "_frm" replaced by "_rpt". A
                    ' name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Builds the table name from the same JS_OutputName that RunSP passes to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpSalarySumY2]"
                End With
                MenuFR.PivotShow(fr)
            Case Else
                ' Mode 1, and any value other than 2 or 3, opens the printed report with ParaFR.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception is shown, and the caller sees False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                ' ParaFR must already hold the current selection, so only call this after Print
                ' has filled it.
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptSalarySumY"
                ' Clears parameters left on the shared JS_SVR object by earlier calls before
                ' adding this call's ten parameters.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ' The audit flag is always sent as 0 from this form.
                .SqlParaAdd("@IsAudit", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataDetail = .ReturnDataTable()
            End With
            ' Any non-Nothing table counts as success, even one with no rows.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_BranchList
            ' All three lists share the session and menu ID so their choices match what RunSP
            ' later sends.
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
            ' Departments get an empty Except value. Employees get "(IsQuited=0)".
            .Listed.Except = ""
        End With
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With
        With AP_PeriodDate1
            .iPeriodic = 4
            ' The period list is loaded with iPeriodic 4 before PeriodID is set to the current
            ' year, so that year can be selected.
            .DataLoad()
            .PeriodID = JS_CurrentDate.Year
        End With
        ' Bands are built once at load, before any data is bound.
        Grid()

        ' Handlers are added here at load and never removed.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a double click on a data row. Group and header rows have negative row
        ' handles.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

    End Sub
End Class
