' Runs a loan report from a form: the user picks a period, branch, department and employee, then a
' print bar button runs the HS_rptLoan stored procedure. Print copies the selections into ParaFR
' and calls RunSP to fill DataDetail. It then shows that table in the banded grid, opens a pivot,
' or passes ParaFR to the report viewer. Me_Load must run first, because it sets up the pickers,
' applies the saved grid layout and wires the buttons to Print. Grid cells in the DevDate and
' remaining-quantity columns turn red when DevDate has passed and ProgPer is below 99.
Imports DevExpress.Data.Filtering
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid

Public Class HS_rptLoan
    ''' <summary>
    ''' Holds the last table returned by RunSP and is replaced on every Print, so the grid only
    ''' shows the most recent run.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Applies the saved banded layout first, then adds a third band only when that layout already
    ''' provides columns.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim zLayout As New JS_BandedLayout
        With zLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' When the layout restores no columns, the view builds them from the first data source
            ' it receives; otherwise the layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without columns, the lookups by name below would find nothing, so the extra band is
        ' skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Moves ObjectName1, JobTitleName1 and SexName1 into a separate band at visible index 2,
        ' after the fixed and scrolling bands.
        Dim zBand1 As New JS_HeaderBand
        With zBand1
            .Caption = "Thông tin thêm"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("JobTitleName1"))
            .Columns.Add(dgbGrid.Columns("SexName1"))
        End With

        dgbGrid.BandFixed.Caption = "Nhân viên"
        dgbGrid.BandScroll.Caption = "Số tiền"

        dgbGrid.Bands.Add(zBand1)
        dgbGrid.BestFitColumns()
    End Sub

    Private Sub Print(_iReturn As Byte)
        ' Each picker's DataSave must succeed before its Text is read into the parameters; a
        ' failure stops the run silently.
        If Not AP_BranchList.DataSave Then Exit Sub
        If Not AP_DepartmentList.DataSave Then Exit Sub
        If Not AP_EmpList.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' IsReturn is True only for the grid call (2); print (1) and pivot (3) send False to
            ' the procedure.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReturn = _iReturn
            ' The three selection summaries are joined with no separator.
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With

        ' Reset before the call so a failed run cannot show the previous result.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2 'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to give the grid room; with none it stays
                ' visible.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 'Pivot
                Dim zFR As New FR_clsPivot
                With zFR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpLoan2]"
                End With

                MenuFR.PivotShow(zFR)
            Case Else 'In
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Function RunSP() As Boolean
        Dim bRes As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptLoan"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            ' Any returned table counts as success, even an empty one. An exception leaves False,
            ' and Print stops without showing the report.
            If DataDetail IsNot Nothing Then bRes = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return bRes
    End Function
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

        AP_PeriodList1.DataLoad()
        Grid()

        ' Each button calls Print with its own mode: 1 prints, 2 shows the grid, 3 opens the
        ' pivot.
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
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate", "QtyUM1RM", "QtyUM2RM"
                Dim zDR As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' A ProgPer of 99 or more keeps the default colours, whatever the date.
                If zDR("ProgPer") >= 99 Then Exit Sub

                ' DateDiff is DevDate minus today in days, so a DevDate of yesterday gives -1 and
                ' is coloured, while today gives 0 and is not.
                If DateDiff(DateInterval.Day, Today, zDR("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If

            Case Else
        End Select
    End Sub
End Class
