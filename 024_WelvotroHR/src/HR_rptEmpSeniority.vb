' Collects branch, department, job-title and period filters, runs the HR_rptEmpSeniority stored
' procedure with them, and shows the result as a grid, a pivot or a printed report. Load binds the
' three lists to the menu and to the session held in ParaFR, loads the period, then lays out the
' grid. Each print-bar button calls Print with a mode code: 1 print, 2 grid, 3 pivot. Print saves
' the list selections, fills ParaFR, calls RunSP, which stores the returned table in DataList, and
' then routes by mode.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class HR_rptEmpSeniority
    Inherits Welvotro.Libs.JS_Form

#Region "Khai bao bien"
    Private Property DataList As DataTable = New DataTable
    Private Property ParaFR As JS_ParaFR = New JS_ParaFR
#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            ' The same SessionID is later sent to the procedure as @SessionID, so the lists and
            ' the report run share one session.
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
            ' Only the job-title list gets an Except filter string; the department list's is set
            ' empty and the branch list's is left as it is.
            .Listed.Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()

        GridView()
    End Sub

    Private Sub GridView()
        Dim FLayout As JS_GridLayout = New JS_GridLayout

        With FLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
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

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)

        ' The checks run in order and stop at the first list whose DataSave fails, leaving ParaFR
        ' unchanged in that case.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_DepartmentList.DataSave() = False Then Exit Sub
        If AP_JobtitleList.DataSave() = False Then Exit Sub

        With ParaFR
            .ModuleID = "HR"
            .MenuID = MenuAllow.MenuID          'Dung de xac dinh quy tri mo
            .ReportID = MenuAllow.MenuID          'Dung de xac dinh quy tri in

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_Branch1.Text
            .DepartID = AP_DepartmentList.Text
            .JobID = AP_JobtitleList.Text

            .IsBranch = AP_Branch1.IsBranch
            ' This is a Boolean comparison: IsReturn is True only in grid mode (2), and False for
            ' print and pivot.
            .IsReturn = _iReturn = 2

            .CanPrt = MenuAllow.IsPrt

            .iReport = AP_Option21.Value

            .iData = 1
            .iReturn = _iReturn
            ' Joins the three selection captions into one text, with no separator added here.
            .OptionText = AP_Branch1.TextSelected + AP_DepartmentList.TextSelected + AP_JobtitleList.TextSelected
        End With
        ' RunSP is False when the procedure throws or returns no table, and no result is shown then.
        If RunSP(ParaFR) = False Then Exit Sub

        ' Grid mode binds DataList directly, pivot mode queries a table by name, and any other
        ' code, including 1, goes to the report viewer.
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim FPivot As FR.FR_clsPivot = New FR.FR_clsPivot
                With FPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    ' _ParaFR is the backing field of the auto-implemented ParaFR property, so
                    ' these are the dates just set above.
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name embeds JS_OutputName, the same value passed to the procedure
                    ' as @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_HR_tmpEmpSeniority1]"
                End With
                FR_MenuFR.PivotShow(FPivot)
            Case Else
                FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub
    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpSeniority"
                ' Clearing first keeps parameters from an earlier call on the shared JS_SVR out of
                ' this one.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)

                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                ' The report option value taken from AP_Option21 is sent as @iDate.
                .SqlParaAdd("@iDate", _FR.iReport)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' Any exception is shown to the user, leaving RunSP False.
            If DataList Is Nothing = False Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
