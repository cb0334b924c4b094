' Collects branch, department, employee, allowance and period filters, runs the HS_rptAllowanceG
' stored procedure and shows the rows as a grid, a pivot or a printed report. Load sets up each
' picker with the session, menu, list and filter codes, loads the period picker and lays out the
' grid. Each print-bar button calls Print with a mode: 1 print, 2 grid, 3 pivot. Print saves the
' pickers, fills the shared ParaFR, calls RunSP to fill DataList, then branches on the mode.
Imports Welvotro.Libs
Public Class HS_rptAllowanceG
    ''' <summary>
    ''' Holds the table from the last RunSP; the grid binds to it in mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Carries the session and filter values from Print to RunSP and to the report viewer.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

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
            ' The employee list gets the condition (IsQuited=0), and the allowance list below gets
            ' unlocked rows under menu HRG.
            .Listed.Except = "(IsQuited=0)"
        End With

        With AP_Allowance1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRA"
            .Listed.FilterID = "HRA"
            .Listed.Except = "(IsLocked=0) AND (MenuID='HRG')"
        End With

        AP_PeriodDate1.DataLoad()
        GridView(1)

    End Sub

    ''' <summary>
    ''' Applies the layout saved under the menu ID to dgvView and makes the grid read-only.
    ''' </summary>
    Private Sub GridView(_iReport As Byte)
        Dim GridLayout = New JS_GridLayout

        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With

        With dgvView

            ' Columns are generated from the data source only when the saved layout produced none,
            ' so a grid with zero columns gets one column per DataList field when it is bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgvView.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True

        End With
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' Single clicks and group or header rows (negative handles) return at once.
        If e.Clicks <= 1 Then Return
        If e.RowHandle < 0 Then Return
    End Sub
    Private Sub Print(_iReturn As Byte)

        ' Each picker must save its selection first; the first failure ends Print before ParaFR
        ' changes or the procedure runs.
        If Not AP_BranchList.DataSave() Then Return
        If Not AP_DepartmentList.DataSave() Then Return
        If Not AP_EmpList.DataSave() Then Return
        If Not AP_Allowance1.DataSave() Then Return

        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' Joins the menu ID and the chosen option, so menu "X" with option 2 gives "X.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .AccountID = AP_Allowance1.Text
            .IsBranch = AP_BranchList.IsBranch
            ' True only in grid mode; RunSP passes it on as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1 'Báo phát sinh khác 0
            .iReport = AP_Option21.Value
            .iReturn = _iReturn 'In hay xem lưới 
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected & AP_Allowance1.TextSelected
        End With


        ' On failure RunSP has already shown the error, so Print only stops.
        If Not RunSP() Then Return

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim Pvt = New FR.FR_clsPivot
                With Pvt
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' Reads the table named with the same JS_OutputName that RunSP passed as
                    ' @OutputName, so this depends on the run just before.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpAllowanceG2]"
                End With
                FR.MenuFR.PivotShow(Pvt)
            Case Else
                ' Mode 1, and any mode other than 2 or 3, opens the report viewer with ParaFR.
                FR.MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub
    Private Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptAllowanceG"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@AllowanceID", ParaFR.AccountID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()
            End With
            If Not DataList Is Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function
End Class
