' Runs a bank payment report for the HS module and shows it as a printed report, a banded grid or
' a pivot view. On load, the form sets up four list pickers, loads the period picker, lays out the
' grid and wires the print bar buttons. Each button calls Print with a mode number. Print checks
' the pickers, copies their values into ParaFR and calls RunSP. RunSP fills DataDetail from the
' HS_rptPayment stored procedure, and Print then sends the result to the view for that mode.
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class HS_rptPaymentB

    ''' <summary>
    ''' Holds the rows returned by RunSP. Print replaces it before every run, and it is bound to the
    ''' grid only in grid mode.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Applies the saved layout for this menu first, then adds two header bands that group the bank
    ''' and extra-info columns by name.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim bandedParent, bandedChild As JS_HeaderBand
        Dim objLayout As New JS_BandedLayout
        With objLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-populated only when the saved layout left the grid with no columns,
            ' so they then come from the first bound data source.
            .OptionsBehavior.AutoPopulateColumns = CType(IIf(.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns yet, banding is skipped, and nothing in this form adds the bands after
        ' data is bound.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        'Bang 1
        bandedParent = New JS_HeaderBand With {.Caption = "Ngân hàng thụ hưởng", .VisibleIndex = 2}
        bandedParent.Columns.Add(dgbGrid.Columns("BankNo"))
        bandedParent.Columns.Add(dgbGrid.Columns("OwnerName"))
        bandedParent.Columns.Add(dgbGrid.Columns("BankName"))
        bandedParent.Columns.Add(dgbGrid.Columns("BankBranch"))
        bandedParent.Columns.Add(dgbGrid.Columns("BankAddress"))
        bandedChild = New JS_HeaderBand With {.Caption = "Thông tin thêm", .VisibleIndex = 3}
        bandedChild.Columns.Add(dgbGrid.Columns("SexName1"))
        bandedChild.Columns.Add(dgbGrid.Columns("JobTitleName1"))
        bandedChild.Columns.Add(dgbGrid.Columns("ObjectName1"))
        dgbGrid.BandFixed.Caption = ""
        dgbGrid.BandScroll.Caption = ""
        dgbGrid.Bands.Add(bandedParent)
        dgbGrid.Bands.Add(bandedChild)
        dgbGrid.BestFitColumns()
    End Sub
    ''' <summary>
    ''' _iReturn is 1 for report, 2 for grid and 3 for pivot, as set by the print bar handlers. If
    ''' any picker's DataSave returns False, nothing is run.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)

        If Not AP_BranchList.DataSave Then Exit Sub
        If Not AP_BankListed1.DataSave Then Exit Sub
        If Not AP_DepartmentList.DataSave Then Exit Sub
        If Not AP_EmpList.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' For example, MenuID "M" with AP_Option21.Value 2 gives ReportID "M.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value.ToString
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .AccountID = AP_BankListed1.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' True only in grid mode, and passed on to the stored procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReturn = _iReturn
            .iFilter = 1
            .iReport = AP_Option21.Value
            .OptionText = AP_BranchList.TextSelected + AP_BankListed1.TextSelected + AP_DepartmentList.TextSelected + AP_EmpList.TextSelected
        End With
        ' Print exits here when RunSP fails, so no view is opened on a failed run.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel auto-hides when rows came back, and stays visible when the result
                ' is empty.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide _
                Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                ' Hiển thị Pivot
                Dim _Pivot As New FR.FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name comes from the form name, so a name such as
                    ' "HS_frmPayment" gives "HS_rptPayment".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table named from JS_OutputName, the same value RunSP passes as
                    ' @OutputName. For output name "A" this is [zA_HS_tmpPayment2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpPayment2]"
                End With
                MenuFR.PivotShow(_Pivot)
            ' Mode 1, and any other value, opens the report viewer with ParaFR.
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception is caught, shown to the user and returned as False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim res As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptPayment"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@BankObjID", ParaFR.AccountID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@iFilter", 1)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then res = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return res
    End Function
    ''' <summary>
    ''' The bank picker gets no MenuID, unlike the other three pickers. The Except strings filter
    ''' the bank and employee lists.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With AP_BranchList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_BankListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.ListID = "CLB"
            .Listed.FilterID = "CLB"
            .Listed.Except = "(IsOwner=0)"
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

        ' Loads the period picker so Print can read PeriodID, Date1 and Date2 from it.
        AP_PeriodDate1.DataLoad()

        Grid()

        ' Each print bar button is wired to one fixed Print mode.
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
End Class
