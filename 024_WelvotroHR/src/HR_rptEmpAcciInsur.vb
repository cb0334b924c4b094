' A report form that sets up branch, department and job-title pickers plus a period picker at
' load. On a print-bar click it validates the pickers, copies their values into the form-wide
' ParaFR and runs the HR_rptEmpAcciInsur stored procedure into DataList. It then shows the result
' by mode code: 2 binds the grid, 3 opens a pivot over the output table, and any other code hands
' ParaFR to the report viewer. The SessionID that ParaFR gives the pickers at load is the same one
' later sent to the query.
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class HR_rptEmpAcciInsur

    ''' <summary>
    ''' Replaced on every RunSP call, and grid mode binds it directly as the data source.
    ''' </summary>
    Private Property DataList As DataTable = New DataTable()
    Private Property ParaFR As New JS_ParaFR()

#Region "[1. FORM LOAD - GRID DESIGN]"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADB"
                .FilterID = "ADB"
            End With
        End With
        With AP_DepartmentList
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADD"
                .FilterID = "ADD"
                .Except = ""
            End With
        End With

        With AP_JobtitleList
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLHJ"
                .FilterID = "CLHJ"
                ' The job-title list gets the filter "(IsLocked=0)", while the department list
                ' gets an empty Except.
                .Except = "(IsLocked=0)"
            End With
        End With

        AP_PeriodDate1.DataLoad()
        GridView()

    End Sub
    Private Sub GridView()
        Dim gridLayout As New JS_GridLayout()
        With gridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
            ' Columns are auto-created only when the saved layout applied above left none, so
            ' Layout() must run before this line.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgvView.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
#End Region

#Region "[2. PRINT - PIVOT - GRID]"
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
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then

            End If
        End If
    End Sub

    Private Sub Print(_iReturn As Byte)
        ' The first picker whose DataSave returns False stops the print before ParaFR is filled or
        ' the query runs.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_DepartmentList.DataSave() Then Exit Sub
        If Not AP_JobtitleList.DataSave() Then Exit Sub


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

            ' True only in grid mode (2) and sent as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 0
            .iReturn = _iReturn

            ' Joins the selected texts in branch, department, job-title order.
            .OptionText = AP_Branch1.TextSelected + AP_DepartmentList.TextSelected + AP_JobtitleList.TextSelected

        End With

        ' Nothing is shown if the query threw or returned no table.
        If Not RunSP(ParaFR) Then Exit Sub
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim clsPivot As New FR_clsPivot()
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' Reads the table named from the same JS_OutputName sent as @OutputName, so
                    ' the pivot sees what this run produced.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_HR_tmpEmpAcciInsur1]"
                End With
                FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Private Function RunSP(_FR As JS_ParaFR) As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpAcciInsur"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                ' Of the period only Date2 is passed, and branch selection reaches the query only
                ' through IsBranch.
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()
            End With
            ' Any non-Nothing table, even an empty one, counts as success, while an exception
            ' shows a message and leaves the result False.
            If DataList IsNot Nothing Then
                bRunSP = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        Return bRunSP
    End Function
#End Region
End Class
