' Shows allowance data filtered by branch, department, employee, allowance and period, as a
' printed report, a banded grid or a pivot. On load the form sets up the four pick lists, loads
' the periods, builds the grid bands and connects the print bar buttons to Print with modes 1, 2
' and 3. Print saves each list's selection and fills ParaFR. RunSP then passes those values to the
' stored procedure and puts the result in DataDetail. ParaFR must be filled before RunSP runs,
' because RunSP reads its parameters only from ParaFR.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base

Imports Welvotro
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class HS_rptAllowanceA
    Inherits Libs.JS_Form

#Region " Properties "
    ''' <summary>
    ''' Holds the latest stored-procedure result. It is replaced on every Print and bound to the
    ''' grid only in grid mode.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable()
    ''' <summary>
    ''' Parameter set shared by RunSP and the report viewer. Its SessionID is never assigned in this
    ''' form, so load and RunSP use it as it stands.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR()
#End Region


#Region " Report "
    ''' <summary>
    ''' Applies the saved layout for this menu and then groups the named columns under four header
    ''' bands. If the layout produced no columns, it stops before the bands are built.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim BandedLayout As JS_BandedLayout = New JS_BandedLayout()
        Dim row As JS_HeaderBand, row1 As JS_HeaderBand, row2 As JS_HeaderBand, row3 As JS_HeaderBand
        With BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Auto-populate is switched on only when the layout left no columns, so the first data
            ' bind creates them.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(dgbGrid.Columns.Count <= 0, True, False))
            .OptionsBehavior.ReadOnly = True
        End With
        ' The band code below looks up columns by name, so it needs the columns from the layout.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' The four bands get visible indexes 2 to 5, after the fixed "Bộ phận" band and the
        ' scrolling "Nhân viên" band.
        row = New JS_HeaderBand()
        With row
            .Caption = "Phụ cấp"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("AllowanceID"))
            .Columns.Add(dgbGrid.Columns("AllowanceName1"))
        End With

        row1 = New JS_HeaderBand()
        With row1
            .Caption = "Ngày/Kỳ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("PeriodID"))
            .Columns.Add(dgbGrid.Columns("Workdate"))
        End With


        row2 = New JS_HeaderBand()
        With row2
            .Caption = ""
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("AllowanceAmt"))
        End With


        row3 = New JS_HeaderBand()
        With row3
            .Caption = "Trong đó"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("AllowancePIT"))
        End With

        dgbGrid.BandFixed.Caption = "Bộ phận"
        dgbGrid.BandScroll.Caption = "Nhân viên"

        With dgbGrid
            .Bands.Add(row)
            .Bands.Add(row1)
            .Bands.Add(row2)
            .Bands.Add(row3)
        End With

        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Mode 1 prints, 2 shows the grid and 3 shows the pivot, as set by the click handlers. If any
    ''' list fails to save its selection, nothing runs.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte) 'Showreport-Grid-Pivot

        If Not AP_BranchList.DataSave() Then Exit Sub
        If Not AP_DepartmentList.DataSave() Then Exit Sub
        If Not AP_EmpList.DataSave() Then Exit Sub
        If Not AP_Allowance1.DataSave() Then Exit Sub
        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' The report variant comes from the option control. For example, an option value of 2
            ' appends ".2" to the menu ID.
            .ReportID = MenuAllow.MenuID & "." & CStr(AP_Option21.Value)
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .AccountID = AP_Allowance1.Text
            .IsBranch = AP_BranchList.IsBranch
            ' True only in grid mode. The same flag reaches the stored procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = CInt(AP_Option21.Value)
            .iReturn = _iReturn
            .OptionText = AP_BranchList.TextSelected + AP_DepartmentList.TextSelected + AP_EmpList.TextSelected + AP_Allowance1.TextSelected
        End With

        ' Resets the result before each run. Print exits when RunSP fails, so nothing is displayed
        ' in that case.
        DataDetail = New DataTable()
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2  'Show Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows are returned, the filter panel auto-hides to give the grid room. When
                ' no rows come back, it stays visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3  'Show Pivot
                Dim clsPivot As FR_clsPivot = New FR_clsPivot()
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a work table whose name is built from the output name. It
                    ' depends on the stored procedure having just run; for example, output name
                    ' "U1" gives [zU1_HS_tmpAllowanceA2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpAllowanceA2]"
                End With
                MenuFR.PivotShow(clsPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
#End Region


#Region " Data Processing"
    ''' <summary>
    ''' Returns True only when the call hands back a table. Any exception is shown in a message box,
    ''' and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptAllowanceA"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@AllowanceID", ParaFR.AccountID)
                ' The audit flag is always sent as 0 from this form.
                .SqlParaAdd("@IsAudit", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region " Process Event"
    ''' <summary>
    ''' Each list gets its source and filter ID. The employee list leaves out employees who have
    ''' quit. The allowance list leaves out locked allowances and keeps only menu HRA.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        With AP_Allowance1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRA"
            .Listed.FilterID = "HRA"
            .Listed.Except = "(IsLocked=0) AND (MenuID='HRA')"
        End With
        AP_PeriodList1.DataLoad()
        Grid()
        ' The handlers are attached once, at load, and each one maps a print bar button to a Print
        ' mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        With e
            If .Clicks > 1 AndAlso Not .RowHandle < 0 Then
            End If
        End With
    End Sub

    ''' <summary>
    ''' Cells in three named columns turn tomato when progress is below 99 and DevDate is already
    ''' past. For example, a DevDate of yesterday gives a DateDiff of -1, so the cell is coloured.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        With e
            If .Column Is Nothing Then Exit Sub
            ' Negative handles are not data rows, and GetDataRow below needs a data row.
            If .RowHandle < 0 Then Exit Sub
            Select Case .Column.Name
                Case "DevDate", "QtyUM1RM", "QtyUM2RM"
                    Dim dr As DataRow = dgbGrid.GetDataRow(.RowHandle)
                    If dr("ProgPer") >= 99 Then Exit Sub
                    If DateDiff(DateInterval.Day, Today, CDate(dr("DevDate"))) < 0 Then
                        .Appearance.BackColor = Color.Tomato
                        .Appearance.BackColor2 = Color.Tomato
                    End If
            End Select
        End With
    End Sub
End Class
