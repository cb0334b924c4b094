' Builds a report form where the user picks branches, departments, job titles, a period and a
' due-day count, then runs the HR_rptEmpTrialDue stored procedure with those choices. On load, the
' picker controls are bound to the session and menu, and the saved grid layout is restored. Each
' print-bar button calls Print with a mode code: 1 shows the report, 2 binds the returned rows to
' the grid, and 3 opens a pivot. Print validates the pickers, fills the shared ParaFR object, and
' goes on only when RunSP returns a table.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.FR
Imports Welvotro.AP
Public Class HR_rptEmpTrialDue
    ''' <summary>
    ''' Holds the last table returned by RunSP, which mode 2 binds to the grid.
    ''' </summary>
    Private Property DataList As New DataTable
    Private Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Each picker is given the session and menu IDs before use, and ListID and FilterID choose
    ''' which list it shows.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB" 'Branch
            .Listed.FilterID = "ADB"  'Branch
        End With

        With AP_DepartmentList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD" 'Department
            .Listed.FilterID = "ADD"  'Department
            .Listed.Except = ""
        End With

        With AP_JobtitleList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLHJ" 'Job title
            .Listed.FilterID = "CLHJ"  'Job title
            .Listed.Except = "(IsLocked=0)"
        End With

        AP_PeriodDate1.DataLoad()

        Call GridView()

    End Sub

    Private Sub GridView()
        Dim clsGridLayout As New JS_GridLayout
        With clsGridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
            ' Columns are generated from the data only when the restored layout has none. A stored
            ' layout of, say, five columns is kept as it is.
            .OptionsBehavior.AutoPopulateColumns() = IIf(dgvView.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvView.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then

        End If
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Any picker whose DataSave returns False stops the run before parameters are built or the
        ' procedure is called.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_DepartmentList.DataSave() = False Then Exit Sub
        If AP_JobtitleList.DataSave() = False Then Exit Sub

        With ParaFR
            .ModuleID = "HR"
            .MenuID = MenuAllow.MenuID()
            .ReportID = MenuAllow.MenuID()

            'Period
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_Branch1.Text
            .DepartID = AP_DepartmentList.Text
            .JobID = AP_JobtitleList.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode 2, so the procedure is told to return rows for
            ' binding. Modes 1 and 3 pass False.
            .IsReturn = If(_iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = nudiDueDay.Value
            .iReport = 0
            .iReturn = _iReturn
            .OptionText = AP_Branch1.TextSelected & AP_DepartmentList.TextSelected & AP_JobtitleList.TextSelected
        End With

        ' _ParaFR is the backing field of the auto-implemented ParaFR property, so this passes the
        ' object that was just filled.
        If RunSP(_ParaFR) = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()

            Case 3
                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name is built from the login's output name. For example, output
                    ' name ABC gives [zABC_HR_tmpEmpTrialDue1].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HR_tmpEmpTrialDue1]"
                End With
                FR_MenuFR.PivotShow(clsPivot)

            Case Else
                FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub

    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        ' Starting at False means both a thrown exception and a Nothing result make Print stop.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpTrialDue"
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

            If DataList IsNot Nothing Then RunSP = True

        Catch ex As Exception
            ' The error is shown and swallowed, so the function returns False and Print exits
            ' quietly.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function


End Class
