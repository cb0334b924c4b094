' Salary-per-item report form. On load it sets up six filter pickers and the banded grid, and each
' print bar button calls Print with a mode: 1 for the report, 2 for the grid, 3 for the pivot.
' Print stops if any picker's DataSave returns False; otherwise it copies the filters into ParaFR.
' RunSP then runs the stored procedure from ParaFR and fills DataDetail, and Print sends that
' result to the grid, the pivot viewer or ReportShow. ParaFR and DataDetail are shared between
' Print and RunSP, so RunSP depends on Print having filled ParaFR first.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Public Class HS_rptSalaryItem
    ''' <summary>
    ''' Loaded in Me_Load by DataGet; its iItemWork value decides which of the series and item
    ''' pickers is shown.
    ''' </summary>
    Private Property HT As New HT_clsSetup
    ''' <summary>
    ''' Reset by Print before each run and replaced by RunSP with the procedure's result; bound to
    ''' the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

#Region " Grid -------------------------- "
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim BandedLayout As New JS_BandedLayout()
        With BandedLayout
            ' The saved band layout is keyed by the menu id, so each menu keeps its own grid
            ' arrangement.
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-populated from the data source only when the layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without columns the band setup below would look up nonexistent columns, so the grid is
        ' left without the extra bands until it has columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        ' Setup Header Band
        Dim HB1 As New JS_HeaderBand : With HB1
            .Caption = "Đơn giá"
            ' VisibleIndex values 2 through 6 order the five added bands from left to right.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("Price1"))
            .Columns.Add(dgbGrid.Columns("Price2"))
            .Columns.Add(dgbGrid.Columns("Price3"))
        End With
        Dim HB2 As New JS_HeaderBand : With HB2
            .Caption = "Sản lượng tính lương"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("QtyUMS"))
            .Columns.Add(dgbGrid.Columns("QtyUMT"))
            .Columns.Add(dgbGrid.Columns("QtyUMN1"))
            .Columns.Add(dgbGrid.Columns("QtyUMN2"))
        End With
        Dim HB3 As New JS_HeaderBand : With HB3
            .Caption = "Tiền lương"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SalaryAmt2S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt"))
            .Columns.Add(dgbGrid.Columns("SalaryPIT"))
        End With
        Dim HB4 As New JS_HeaderBand : With HB4
            .Caption = "Ca làm việc"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("ShiftID"))
            .Columns.Add(dgbGrid.Columns("Factor1"))
            .Columns.Add(dgbGrid.Columns("Factor2"))
            .Columns.Add(dgbGrid.Columns("Factor3"))
            .Columns.Add(dgbGrid.Columns("Factor4"))
        End With
        Dim HB5 As New JS_HeaderBand : With HB5
            .Caption = "Thông tin khác"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("SexName1"))
            .Columns.Add(dgbGrid.Columns("JobTitleName1"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With
        ' Captions only; the fixed band holds employee columns and the scrolling band holds
        ' product columns.
        dgbGrid.BandFixed.Caption = "Nhân viên"
        dgbGrid.BandScroll.Caption = "Sản phẩm"
        dgbGrid.Bands.Add(HB1)
        dgbGrid.Bands.Add(HB2)
        dgbGrid.Bands.Add(HB3)
        dgbGrid.Bands.Add(HB4)
        dgbGrid.Bands.Add(HB5)
    End Sub
#End Region
#Region " Function -------------------------- "
    Private Sub Print(_iReturn As Byte)
        ' Pickers are checked in this order, and the first DataSave that returns False ends Print
        ' before any parameters are set or the procedure runs.
        If AP_BranchList.DataSave() = False Then Exit Sub
        If AP_DepartmentList.DataSave() = False Then Exit Sub
        If AP_EmpList.DataSave() = False Then Exit Sub
        If AP_ShiftList.DataSave() = False Then Exit Sub
        If AP_SeriesListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub

        With ParaFR

            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' Joins the menu id and the chosen report option; a menu id M with option 2 gives
            ' "M.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value

            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .EntryID = AP_ShiftList.Text
            .ProductID = AP_SeriesListed1.Text
            .ItemID = AP_ItemListed1.Text


            .IsBranch = AP_BranchList.IsBranch
            ' True only in grid mode, and RunSP passes it to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = AP_Option21.Value
            .iReturn = _iReturn
            ' The selected texts of all six pickers, joined in picker order with no separator.
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected & AP_ShiftList.TextSelected & AP_SeriesListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        ' An exception inside RunSP therefore leaves an empty table here rather than the previous
        ' run's rows.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2  ' Tra Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when there are rows and stays open on an empty
                ' result, so the filters can be changed straight away.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 ' Tra Pivot
                Dim PivotFR As New FR_clsPivot
                With PivotFR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derived from the form name; for example "HS_frmSalaryItem" becomes
                    ' "HS_rptSalaryItem".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP passes to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HS_tmpSalaryItem2]"
                End With
                PivotShow(PivotFR)
            Case Else
                ' Mode 1, and any mode other than 2 or 3, opens the printed report.
                ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        ' Any exception shows its message and leaves the result False, and Print then exits without showing the report.
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                ' ParaFR.BranchID is not sent as a parameter; branch scope reaches the procedure
                ' only through @IsBranch.
                .SqlText = "HS_rptSalaryItem"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@ShiftID", ParaFR.EntryID)
                .SqlParaAdd("@SeriesID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                ' Always 0 from this form.
                .SqlParaAdd("@IsAudit", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A Nothing result counts as failure without any message.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
#Region " Control -------------------------- "
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Must run before the Visible settings below, which read HT.iItemWork.
        HT.DataGet()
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
            ' Except holds a filter expression; here only employees with IsQuited=0 are listed.
            .Listed.Except = "(IsQuited=0)"
        End With
        With AP_ShiftList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HTS"
            .Listed.FilterID = "HTS"
            .Listed.Except = ""
        End With
        With AP_SeriesListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLID"
            .Listed.FilterID = "CLID"
            .Listed.Except = "(IsLocked=0)"
            ' An iItemWork of 1 hides the series picker and 2 hides the item picker; any other
            ' value shows both.
            .Visible = IIf(HT.iItemWork = 1, False, True)
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(IsLocked=0) AND (iItem IN (0,7,8,9))"
            .Visible = IIf(HT.iItemWork = 2, False, True)
        End With
        AP_PeriodDate1.DataLoad()
        Me.Grid()
        ' The handlers are attached only after the grid is set up, so the print bar buttons do
        ' nothing until the form has loaded.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs)
        Call Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs)
        Call Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs)
        Call Print(3)
    End Sub
    ''' <summary>
    ''' Colours the WorkDate cell of each data row by weekday.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are group rows, which have no data row to read.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "WorkDate"
                Dim drv As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' With Sunday as the first day, DatePart returns 1 for Sunday and 7 for Saturday;
                ' a Saturday WorkDate gives 7 and a LightSalmon cell. Setting both BackColor and
                ' BackColor2 gives a solid fill.
                Select Case DatePart(DateInterval.Weekday, CDate(drv("WorkDate")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    Case 1 ' Chu Nhat
                        e.Appearance.BackColor = Color.OrangeRed
                        e.Appearance.BackColor2 = Color.OrangeRed
                    Case 7 ' Thu Bay
                        e.Appearance.BackColor = Color.LightSalmon
                        e.Appearance.BackColor2 = Color.LightSalmon
                End Select

        End Select
    End Sub
#End Region
End Class
