' Builds a report form that gathers branch, department, employee, production line and period
' selections, runs the YP_rpt36Group stored procedure with them, and shows the result as a printed
' report, a grid or a pivot. Me_Load sets up each picker's list and wires the print bar's three
' buttons. Each button calls Print with a different mode. Print fills ParaFR from the pickers and
' calls RunSP to fill DataRpt. Only then does it pick the display. ParaFR is the shared state:
' RunSP reads only what Print has just written.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views

Public Class YP_rpt36Group
    Private Property DataRpt As DataTable = New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = "YP36G"
            .BandGrid = dgbGrid
            .Layout()
        End With
        ' Columns are auto-created only when the saved band layout supplied none, so a stored
        ' layout is never overwritten.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
    End Sub

    ''' <summary>
    ''' iReturn is 1 for the report, 2 for the grid and 3 for the pivot, matching the three click
    ''' handlers.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        ' Every picker must accept its current entry before any parameter is copied; the first
        ' refusal ends the run without querying.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_Depart1.DataSave = False Then Exit Sub
        If AP_ProdLine1.DataSave = False Then Exit Sub
        If AP_EmpList1.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            .ObjGrpID = AP_ProdLine1.Text
            ' IsReturn is True only in grid mode, and RunSP forwards it as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0
            ' The picker captions are joined with no separator, in branch, department, employee,
            ' production line order.
            .OptionText = AP_Branch1.TextSelected + AP_Depart1.TextSelected + AP_EmpList1.TextSelected + AP_ProdLine1.TextSelected
        End With
        ' A fresh table means a failed RunSP can't leave an earlier run's rows in DataRpt.
        DataRpt = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The docked panel's visibility changes only when the query returned rows.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = 2
            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For a form name containing "_frm", such as X_frm36, PivotFile becomes
                    ' X_rpt36; otherwise the name is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from the same JS_OutputName that
                    ' RunSP sent as @OutputName, not from DataRpt.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_YP_tmp36Group]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure call yields a non-Nothing table. Any exception is shown
    ''' to the user and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt36Group"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ProdLineID", ParaFR.ObjGrpID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                ' @TransID is the first three characters of MenuID; a shorter MenuID throws here,
                ' which RunSP shows before it returns False.
                .SqlParaAdd("@TransID", Me.MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable
            End With
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Each picker gets the session, the menu, and its list and filter IDs before the period
    ''' control loads and the grid is set up.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With
        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With
        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        IniGrid()
        ' The handlers are attached here, once per load, so the buttons do nothing before Me_Load
        ' runs.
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

    ''' <summary>
    ''' Shades the suffix-1 hour and salary columns in one colour and the suffix-2 columns in
    ''' another so the two sets stand apart.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles aren't data rows, so they keep their default look.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "WorkHourD1", "WorkHourN1", "WorkHour1", "SalaryAmtD1", "SalaryAmtN1", "SalaryAmt1"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
            Case "WorkHourD2", "WorkHourN2", "WorkHour2", "SalaryAmtD2", "SalaryAmtN2", "SalaryAmt2"
                e.Appearance.BackColor = Color.LightGray
                e.Appearance.BackColor2 = Color.LightGray
        End Select
    End Sub

End Class
