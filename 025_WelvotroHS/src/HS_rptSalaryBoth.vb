' Collects branch, department, employee, shift and period choices, runs the HS_rptSalaryBoth
' procedure and shows its result in one of three ways chosen on the print bar: a printed report, a
' banded grid or a pivot. Me_Load sets up the list pickers and the period, builds the grid and
' wires the print bar buttons. Every button goes through Print, which copies the choices into
' ParaFR before RunSP reads them into the procedure's parameters. DataDetail is shared state:
' RunSP fills it and the grid mode binds it.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports Welvotro.Libs
Imports System.Drawing
Imports System.Data

Public Class HS_rptSalaryBoth
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR


    ''' <summary>
    ''' Restores the saved banded layout for this menu, then groups its columns under captioned
    ''' bands.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim gBase As New JS_BandedLayout
        With gBase
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

#Region " Formatstring "

        With dgbGrid
            ' Columns are created from the data source only when the restored layout brought none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

#End Region

        Dim bPayDate As New JS_HeaderBand
        With bPayDate
            .Caption = "Lương thời gian"
            ' Visible indexes 2 to 5 place these bands after the fixed and scroll bands.
            .VisibleIndex = 2
            ' The bands are built only from saved columns, because they take them by name from
            ' dgbGrid.Columns.
            .Columns.Add(dgbGrid.Columns("SalaryAmt1S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1"))
        End With

        Dim bProductDate As New JS_HeaderBand
        With bProductDate
            .Caption = "Lương sản phẩm"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("SalaryAmt2S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2"))
        End With

        Dim bTotalDate As New JS_HeaderBand
        With bTotalDate
            .Caption = "(TG + SP)"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SalaryAmt"))
        End With

        Dim botherMoney As New JS_HeaderBand
        With botherMoney
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SexName1"))
            .Columns.Add(dgbGrid.Columns("JobTitleName1"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        ' The fixed and scroll bands only get new captions here; their columns come from the
        ' layout.
        dgbGrid.BandFixed.Caption = "Nhân viên"
        dgbGrid.BandScroll.Caption = "Giờ công"
        dgbGrid.Bands.Add(bPayDate)
        dgbGrid.Bands.Add(bProductDate)
        dgbGrid.Bands.Add(bTotalDate)
        dgbGrid.Bands.Add(botherMoney)

    End Sub

    ''' <summary>
    ''' The mode in _iReturn comes from the print bar: 1 prints a report, 2 fills the grid and 3
    ''' opens a pivot.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)

        ' Print stops before ParaFR is changed unless every list picker's DataSave is True.
        If AP_BranchList.DataSave = False Then Exit Sub
        If AP_DepartmentList.DataSave = False Then Exit Sub
        If AP_EmpList.DataSave = False Then Exit Sub
        If AP_ShiftList.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' The report ID joins the menu ID and the chosen option with a dot, so menu M and
            ' option 2 give "M.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .EntryID = AP_ShiftList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' Only grid mode sets IsReturn, which is passed on to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = AP_Option21.Value
            .iReturn = _iReturn
            ' The four selection texts are joined with no separator between them.
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected & AP_ShiftList.TextSelected
        End With

        ' A fresh table is set before the run, so a failed run never leaves rows from an earlier
        ' run.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    ' The filter panel is hidden only when rows came back, and stays visible for
                    ' an empty result.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim obj As New FR.FR_clsPivot
                With obj
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a per-output table whose name embeds JS_OutputName, so
                    ' output name X gives [zX_HS_tmpSalaryBoth2].
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HS_tmpSalaryBoth2]"
                End With
                FR.MenuFR.PivotShow(obj)
            Case Else
                ' Mode 1, and any other value, hands ParaFR to the report viewer.
                FR.MenuFR.ReportShow(ParaFR)

        End Select

    End Sub

    ''' <summary>
    ''' Fills DataDetail from the procedure. Any exception is shown to the user and reported as False.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Stays False unless a table comes back without an exception.
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptSalaryBoth"

                ' JS_SVR is a shared object, so parameters left from an earlier command are
                ' cleared first.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                ' The procedure's @EmpID and @ShiftID take ParaFR's StaffID and EntryID.
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@ShiftID", ParaFR.EntryID)
                .SqlParaAdd("@IsAudit", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' A table with zero rows still counts as success; only Nothing gives False.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' The list pickers get their session, menu and list IDs before Grid runs and before any button
    ''' can call Print.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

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
            ' The employee list is limited to rows where IsQuited is 0.
            .Listed.Except = "(IsQuited=0)"
        End With

        With AP_ShiftList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HTS"
            .Listed.FilterID = "HTS"
            .Listed.Except = ""
        End With

        AP_PeriodDate1.DataLoad()

        Grid()

        ' These handlers are added in code each time Load runs, not by Handles clauses.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        ' Negative row handles are skipped, so only data rows are coloured.
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        Select Case e.Column.Name
            ' The match is on the column's Name, not its field name.
            Case "WorkDate"

                Dim rw As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' With the default first day of week, Weekday returns 1 for Sunday and 2 for
                ' Monday, so the colours follow those two values.
                Select Case DatePart(DateInterval.Weekday, CDate(rw("WorkDate")))
                    Case 1
                        e.Appearance.BackColor = Color.LightSalmon
                        e.Appearance.BackColor2 = Color.LightSalmon
                    Case 2
                        e.Appearance.BackColor = Color.OrangeRed
                        e.Appearance.BackColor2 = Color.OrangeRed
                End Select
        End Select
    End Sub

End Class
