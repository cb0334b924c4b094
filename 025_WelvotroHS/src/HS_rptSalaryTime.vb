' A salary and work-hours report form. On load it sets up four filter lists and a period picker,
' builds a banded grid and wires three print-bar buttons that call Print with mode 1, 2 or 3.
' Print checks the filters, copies them into ParaFR and runs the stored procedure through RunSP,
' which fills DataDetail. It then binds the grid in mode 2, opens a pivot in mode 3, or passes
' ParaFR to the report viewer. ParaFR is shared state: Me_Load and RunSP both read its SessionID.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class HS_rptSalaryTime
    ''' <summary>
    ''' RunSP replaces this table on each call, and the grid reads it only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim lLayout As New JS_BandedLayout
        With lLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data only when the saved layout added none. Otherwise
            ' the layout's columns stay as they are.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The bands below look up columns by name, so they are built only when the layout supplied
        ' columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        'Group Lương
        Dim lGr1 As New JS_HeaderBand
        With lGr1
            .Caption = "Mức lương"
            .VisibleIndex = 2
            ' Each lookup uses the column name from the layout, so a name the layout lacks adds no
            ' real column to the band.
            .Columns.Add(dgbGrid.Columns("SalaryM1"))
            .Columns.Add(dgbGrid.Columns("SalaryM2"))
            .Columns.Add(dgbGrid.Columns("SalaryM3"))
        End With
        Dim lGr2 As New JS_HeaderBand
        With lGr2
            .Caption = "Giờ công"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("OffHour2"))
            .Columns.Add(dgbGrid.Columns("WorkHour1S"))
            .Columns.Add(dgbGrid.Columns("WorkHour1T"))
            .Columns.Add(dgbGrid.Columns("WorkHour1N"))
        End With
        Dim lGr3 As New JS_HeaderBand
        With lGr3
            .Caption = "Tiền lương"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SalaryAmt1O"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt"))
            .Columns.Add(dgbGrid.Columns("SalaryPIT"))
        End With
        Dim lGr4 As New JS_HeaderBand
        With lGr4
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SexName1"))
            .Columns.Add(dgbGrid.Columns("JobTitleName1"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With
        ' The two existing bands get captions, and the four new bands are added after them with
        ' VisibleIndex values 2 to 5 in that order.
        dgbGrid.BandFixed.Caption = "Nhân viên"
        dgbGrid.BandScroll.Caption = "Thông số ca"
        dgbGrid.Bands.Add(lGr1)
        dgbGrid.Bands.Add(lGr2)
        dgbGrid.Bands.Add(lGr3)
        dgbGrid.Bands.Add(lGr4)
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' If any DataSave returns False, the print stops before ParaFR or the data change.
        If AP_BranchList.DataSave() = False Then Exit Sub
        If AP_DepartmentList.DataSave() = False Then Exit Sub
        If AP_EmpList.DataSave = False Then Exit Sub
        If AP_ShiftList.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' The report ID is the menu ID, a dot and the chosen option, so option 2 on menu "X"
            ' gives "X.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .EntryID = AP_ShiftList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' Only grid mode sets this, and RunSP passes it to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = AP_Option21.Value
            .iReturn = _iReturn
            ' The selected texts of the four lists are joined in the order branch, department,
            ' employee, shift.
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected & AP_ShiftList.TextSelected
        End With

        ' The table is reset before the call. If RunSP fails, Print exits and the grid keeps its
        ' old data source.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid
                ' When rows came back, the filter panel auto-hides to make room. With no rows it
                ' stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _FR As New FR_clsPivot
                With _FR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HS_tmpSalaryTime2]"
                End With
                MenuFR.PivotShow(_FR)

            Case Else
                ' Mode 1, and any value other than 2 or 3, opens the report viewer with ParaFR.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Any exception is shown to the user and gives False, so Print exits.
    ''' </summary>
    Function RunSP() As Boolean
        ' Stays False if the call throws.
        Dim _Rtn As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptSalaryTime"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@ShiftID", ParaFR.EntryID)
                ' @IsAudit is always 0 from this form.
                .SqlParaAdd("@IsAudit", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' Any table that is not Nothing counts as success, even one with no rows.
            If DataDetail IsNot Nothing Then _Rtn = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Return _Rtn
    End Function

#Region "Events"
    ''' <summary>
    ''' Each list is pointed at its list and filter ID for this session and menu. The period picker
    ''' is loaded before Grid builds the bands.
    ''' </summary>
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
            ' The employee list is restricted with the filter "(IsQuited=0)".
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

        '---------------------
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        ' The three print-bar handlers differ only in the mode they pass to Print.
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are skipped, so only data rows reach GetDataRow.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "WorkDate"
                Dim _DRV As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' With the default first day of week, Sunday gives 1 and Saturday gives 7. A
                ' WorkDate on a Sunday is drawn orange-red, a Saturday light salmon, and any other
                ' day is left unchanged.
                Select Case DatePart(DateInterval.Weekday, _DRV("WorkDate"))
                    Case 1
                        e.Appearance.BackColor = Color.OrangeRed
                        e.Appearance.BackColor2 = Color.OrangeRed
                    Case 7
                        e.Appearance.BackColor = Color.LightSalmon
                        e.Appearance.BackColor2 = Color.LightSalmon
                End Select
        End Select

    End Sub
#End Region
End Class
