' Builds a salary payment report and shows it as a printed report, a banded grid or a pivot. On
' load the branch, department and employee filter lists and the period control are set up, the
' grid is laid out, and the three print-bar buttons are wired to Print. Print checks the filter
' lists, copies the period, filter and option values into ParaFR, and then calls RunSP. RunSP runs
' the HS_rptSalaryPay stored procedure with those values and stores the result in DataDetail. The
' mode passed to Print decides whether that result is bound to the grid, a pivot is opened, or
' ParaFR goes to the report viewer.
Imports Welvotro.Libs

Public Class HS_rptSalaryPay : Inherits Libs.JS_Form
    ''' <summary>
    ''' Reset to a new table at the start of each Print, then replaced by the table RunSP returns.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Carries the filter values from Print to RunSP and the report viewer; its SessionID is read
    ''' on load and sent to the procedure, but this form does not set it.
    ''' </summary>
    Public Property ParaFR As Libs.JS_ParaFR = New Libs.JS_ParaFR
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim xLayout As New Libs.JS_BandedLayout
        Dim xBand1 As Libs.JS_HeaderBand
        Dim xBand2 As Libs.JS_HeaderBand
        Dim xBand3 As Libs.JS_HeaderBand
        Dim xBand4 As Libs.JS_HeaderBand

        With xLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The bands below look up columns by name, so an empty column set leaves the grid
        ' unbanded.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Bands 2 to 5 follow the grid's fixed and scrolling bands; each amount band holds two
        ' amounts followed by their total column.
        xBand1 = New Libs.JS_HeaderBand
        With xBand1
            .Caption = "Chuyển khoản"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("PayAmtB1"))
            .Columns.Add(dgbGrid.Columns("PayAmtB2"))
            .Columns.Add(dgbGrid.Columns("PayAmtB"))
        End With
        xBand2 = New Libs.JS_HeaderBand
        With xBand2
            .Caption = "Tổng cộng"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("PayAmtT1"))
            .Columns.Add(dgbGrid.Columns("PayAmtT2"))
            .Columns.Add(dgbGrid.Columns("PayAmtT"))
        End With
        xBand3 = New Libs.JS_HeaderBand
        With xBand3
            .Caption = "Ngân hàng"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("BankFee"))
        End With

        xBand4 = New Libs.JS_HeaderBand
        With xBand4
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SexName1"))
            .Columns.Add(dgbGrid.Columns("JobTitleName1"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        ' The grid's built-in fixed and scrolling bands are relabelled here rather than created.
        dgbGrid.BandFixed.Caption = "Nhân viên"
        dgbGrid.BandScroll.Caption = "Tiền mặt"
        dgbGrid.Bands.Add(xBand1)
        dgbGrid.Bands.Add(xBand2)
        dgbGrid.Bands.Add(xBand3)
        dgbGrid.Bands.Add(xBand4)

        dgbGrid.BestFitColumns()
    End Sub
    ''' <summary>
    ''' _iReturn selects the output: 1 prints, 2 fills the grid, 3 opens a pivot, as the print-bar
    ''' handlers pass it.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)

        ' If any list control's DataSave fails, nothing runs, because each control's Text is read
        ' as a filter below.
        If Not AP_BranchList.DataSave Then Exit Sub
        If Not AP_DepartmentList.DataSave Then Exit Sub
        If Not AP_EmpList.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' ReportID joins the menu id, a dot and both option values; options 1 and 2 give the
            ' menu id followed by ".12", so each time and mode pair selects its own report.
            .ReportID = MenuAllow.MenuID & "." & optPayTime.Value.ToString & optPayMode.Value.ToString
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' True only in grid mode; RunSP sends it as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReturn = _iReturn
            .iFilter = optPayTime.Value
            .iReport = optPayMode.Value
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected

        End With
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                ' With rows the filter panel auto-hides; with no rows it stays visible so the
                ' filters can be changed and run again.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim xPivot As New FR.FR_clsPivot
                With xPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot queries a table named from JS_OutputName rather than DataDetail;
                    ' doubling each "]" keeps the name inside the brackets, so "a]b" gives
                    ' [za]]b_HS_tmpSalaryPay2].
                    .PivotStr = "SELECT * FROM [z" & Replace(JS_OutputName, "]", "]]") & "_HS_tmpSalaryPay2]"
                End With

                FR.MenuFR.PivotShow(xPivot)

            Case Else
                ' Mode 1 and any other value send ParaFR to the report viewer, which does not use
                ' DataDetail.
                FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Any exception is shown to the user and returns False. True means only that a table came back, even
    ''' if it is empty.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptSalaryPay"
                ' Clearing first keeps parameters from an earlier command on JS_SVR out of this
                ' call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            If DataDetail IsNot Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub Me_Load(ByVal sender As Object,
                        ByVal e As EventArgs) _
                        Handles Me.Load
        ' Each list needs its session, menu and list ids before Print calls its DataSave and reads
        ' its Text.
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
            ' Only employees whose IsQuited value is 0 are offered in the employee list.
            .Listed.Except = "(IsQuited=0)"
        End With
        AP_PeriodDate1.DataLoad()
        Grid()

        ' Each print-bar button maps to one Print mode: report 1, grid 2, pivot 3.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The pivot mode still runs the procedure through Print before the pivot is opened.
        Call Print(3)
    End Sub
End Class
