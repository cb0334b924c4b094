' Builds a yearly bonus report from a form. On load it sets up branch, department and employee
' pickers and a period selector, and each print-bar button calls Print with a mode. Print checks
' the three pickers and copies their selections into the shared ParaFR object. RunSP then sends
' those values to the HS_rptBonusYear stored procedure and keeps the result in DataList. Mode 2
' binds that table to the grid, mode 3 opens a pivot over a temporary table, and any other mode
' hands ParaFR to the report viewer.
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class HS_rptBonusYear
    ''' <summary>
    ''' Holds the last table returned by RunSP; in mode 2 it becomes the grid's data source.
    ''' </summary>
    Private Property DataList As DataTable = New DataTable
    ''' <summary>
    ''' ParaFR is an auto-property, so the _ParaFR filled in Print is its backing field, and RunSP
    ''' reads those same values.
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
            .Listed.Except = "(IsQuited=0)"
        End With
        AP_PeriodDate1.DataLoad()
        ' Sets the default period to the current year, which RunSP later sends as @YearID.
        AP_PeriodDate1.PeriodID = JS_CurrentDate.Year
        GridView(1)
    End Sub

    Private Sub GridView(ByVal _iReport As byte)
        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
        With dgvView
            ' After the saved layout is applied, columns are generated from the data only when the
            ' layout left the view with no columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    ''' <summary>
    ''' The grid button uses mode 2, pivot uses mode 3 and print uses mode 1; Print branches on
    ''' these values.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Print(3)
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvView.RowCellClick
        If e.Clicks <= 1 Then Return
        If e.RowHandle < 0 Then Return
    End Sub
    Private Sub Print(ByVal _iReturn As byte)
        ' Any picker whose DataSave returns False stops printing before any parameter is changed.
        If AP_BranchList.DataSave = False Then Return
        If AP_DepartmentList.DataSave = False Then Return
        If AP_EmpList.DataSave = False Then Return

        With _ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' Joins the menu ID and the selected option with a dot, so menu M with option 2 gives
            ' M.2.
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' True only in grid mode; it reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = AP_Option21.Value
            .iReturn = _iReturn
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With
        ' If the procedure throws or returns no table, no grid, pivot or report is shown.
        If RunSP() = False Then Return
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim myPivot As New FR.FR_clsPivot
                With myPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name embeds JS_OutputName, the same value RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpBonusYear2]"
                End With
                FR.MenuFR.PivotShow(myPivot)
            ' Mode 1 and any other value not handled above open the report viewer with the filled
            ' parameters.
            Case Else
                FR.MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' True only when a table comes back. Any exception shows its message and gives False.
    ''' </summary>
    Private Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = ("HS_rptBonusYear")
                .SqlParaClear()
                ' These values come from ParaFR as Print filled it, so RunSP is only meaningful
                ' after that block has run.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@YearID", ParaFR.PeriodID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Text)
            Return False
        End Try

    End Function
End Class
