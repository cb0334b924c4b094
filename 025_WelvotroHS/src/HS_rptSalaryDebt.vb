' A report form lists employee salary debt for a chosen period and filters, and shows it as a
' printed report, a banded grid or a pivot. On load it configures the branch, department and
' employee pickers, lays out the grid and wires the three print-bar buttons. Every button goes
' through Print with a mode number, which copies the filters into ParaFR and runs RunSP before
' routing the result. RunSP reads ParaFR and writes DataDetail, so Print must fill ParaFR first.
Imports Welvotro.Libs
Public Class HS_rptSalaryDebt
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim dLayout As New JS_BandedLayout
        With dLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid 'Luoi
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without layout columns, the lookups of SexName1 and the other named columns would find
        ' nothing, so the extra band is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Groups three descriptive columns under their own band at visible position 3.
        Dim gbInfo2 As Libs.JS_HeaderBand 'Thong tin them
        gbInfo2 = New JS_HeaderBand
        With gbInfo2
            .Caption = "Thông tin thêm"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("SexName1"))
            .Columns.Add(dgbGrid.Columns("JobTitleName1"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        dgbGrid.BandFixed.Caption = "" : dgbGrid.BandScroll.Caption = ""
        dgbGrid.Bands.Add(gbInfo2)
        dgbGrid.BestFitColumns()
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker's DataSave must return True, or printing stops here without running the
        ' query.
        If AP_BranchList.DataSave = False Then Exit Sub
        If AP_DepartmentList.DataSave = False Then Exit Sub
        If AP_EmpList.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "HS" : .MenuID = MenuAllow.MenuID : .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID : .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text : .DepartID = AP_DepartmentList.Text : .StaffID = AP_EmpList.Text : .IsBranch = AP_BranchList.IsBranch
            ' Only grid mode (2) sets IsReturn, which RunSP sends as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt

            .iData = 1 : .iReturn = _iReturn : .iFilter = 1
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With

        ' DataDetail is reset before every run, so an earlier result is never shown after a failed
        ' call.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2 'In SD/Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides when rows came back and stays visible on an empty
                ' result.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3 'In Pivot
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID : .PivotTitle = Me.Text
                    ' The file name swaps "_frm" for "_rpt" in the form name; for example,
                    ' "HS_frmX" gives "HS_rptX".
                    .PivotFile = Replace(Name, "_frm", "_rpt") : .Date1 = ParaFR.Date1 : .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP passes as
                    ' @OutputName; for example, "A" gives [zA_HS_tmpSalaryDebt2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpSalaryDebt2]"
                End With
                FR.MenuFR.PivotShow(Pivot)

            ' Mode 1 from ClickPrint, and any other value, opens the standard report with ParaFR.
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Returns True only when a table comes back; any exception is caught and leaves False, so
    ''' Print stops after its message.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' The result stays False unless a non-Nothing table is returned.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptSalaryDebt"
                ' The parameter list is cleared before the parameters for this procedure are
                ' added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID) : .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch) : .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID) : .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            ' A Nothing result returns False with no message, unlike an exception.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every picker gets the session and menu IDs plus its own list and filter codes; only the
        ' employee list gets a non-empty Except expression.
        With AP_BranchList : .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB" : .Listed.FilterID = "ADB" : End With

        With AP_DepartmentList : .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD" : .Listed.FilterID = "ADD" : .Listed.Except = "" : End With

        With AP_EmpList : .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE" : .Listed.FilterID = "HRE" : .Listed.Except = "(IsQuited=0)" : End With

        ' The period and grid are set up before the button handlers are attached.
        AP_PeriodDate1.DataLoad() : Call Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub
    ''' <summary>
    ''' Each button maps to one Print mode: 1 report, 2 grid, 3 pivot.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(3)
    End Sub
End Class
