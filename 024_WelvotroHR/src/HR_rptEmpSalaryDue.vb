' Builds an employee salary-due report. On load it configures the branch, department and job title
' lists and the period picker, then applies the saved grid layout. Each print-bar button calls
' Print with a mode: 1 for the report, 2 for the grid, 3 for the pivot. Print copies the filter
' values into the shared ParaFR object and calls RunSP, which runs the HR_rptEmpSalaryDue
' procedure and stores its table in DataList. Print then binds that table to the grid, opens a
' pivot, or shows the report.
Imports System.Data.SqlClient
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Public Class HR_rptEmpSalaryDue
    Private Property DataList As New DataTable
    Private Property ParaFR As New JS_ParaFR
#Region "Control Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            ' Each list reuses the session ID held by ParaFR, the same object Print later fills
            ' and passes to the procedure.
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
        With AP_JobtitleList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLHJ"
            .Listed.FilterID = "CLHJ"
            ' Limits the job title list to rows whose IsLocked is 0.
            .Listed.Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub
    Private Sub GridView()
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With
        With dgvView
            ' Columns are generated from the data only when the stored layout added none, so a
            ' saved layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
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

    Private Sub dgvView_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvView.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Return
        End If
    End Sub
#End Region

#Region "Custom Define"
    Private Sub Print(_iReturn As Byte)
        ' Each list must save its selection before anything runs; any False ends the call without
        ' querying.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_DepartmentList.DataSave = False Then Exit Sub
        If AP_JobtitleList.DataSave = False Then Exit Sub
        With ParaFR
            .ModuleID = "HR"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_DepartmentList.Text
            .JobID = AP_JobtitleList.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode 2; report mode 1 and pivot mode 3 send False.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' The spinner value becomes iFilter, which RunSP passes as @iDueDay.
            .iFilter = Convert.ToInt32(nudiDueDay.Value)
            .iReport = 0
            .iReturn = _iReturn
            .OptionText = AP_Branch1.TextSelected & AP_DepartmentList.TextSelected & AP_JobtitleList.TextSelected
        End With
        ' _ParaFR is the backing field of the ParaFR property, so this is the object filled just
        ' above.
        If RunSP(_ParaFR) = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim _Pivot As New FR.FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name comes from JS_OutputName, the same value RunSP sends as
                    ' @OutputName. For an output name "A", the query reads
                    ' [zA_HR_tmpEmpSalaryDue1].
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HR_tmpEmpSalaryDue1]"
                End With
                FR.FR_MenuFR.PivotShow(_Pivot)
            Case Else
                ' Mode 1, and any value other than 2 or 3, shows the report.
                FR.FR_MenuFR.ReportShow(_ParaFR)
        End Select

    End Sub
    Private Function RunSP(_FR As JS_ParaFR) As Boolean
        Dim _bReturn As Boolean = False
        ' Any exception leaves the result False and shows its message.
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpSalaryDue"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@iDueDay", _FR.iFilter)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()
            End With
            ' Any non-null table counts as success, even one with no rows.
            If DataList Is Nothing = False Then _bReturn = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
        Return _bReturn
    End Function
#End Region
End Class
