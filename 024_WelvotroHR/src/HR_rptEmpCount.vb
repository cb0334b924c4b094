' Builds an employee count report. On load it sets up branch, department and job title pickers and
' the grid layout, and each print-bar button calls Print with a mode. Print checks the three
' pickers, fills the shared ParaFR and runs the HR_rptEmpCount stored procedure through RunSP,
' which stores the rows in DataList. Mode 2 binds DataList to the grid, mode 3 opens a pivot, and
' any other mode opens the report.
Imports Welvotro.Libs

Public Class HR_rptEmpCount
    Inherits JS_Form

    Private Property DataList As New DataTable
    Private Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
                ' The department and job title pickers also get the (IsLocked=0) restriction,
                ' which the branch picker does not have.
                .Except = "(IsLocked=0)"
            End With
        End With

        With AP_JobtitleList
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLHJ"
                .FilterID = "CLHJ"
                .Except = "(IsLocked=0)"
            End With
        End With

        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    Private Sub GridView()
        Dim GridView1 As New JS_GridLayout
        With GridView1
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
            ' Columns are generated from the data source only when the saved layout left the view
            ' with no columns, so a stored layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' Only double clicks on data rows pass these checks, since a negative RowHandle marks a
        ' group row or another non-data row in the DevExpress grid.
        If e.Clicks <= 1 Then Exit Sub

        If e.RowHandle < 0 Then Exit Sub

    End Sub

    Private Sub Print(_iReturn As Byte)
        ' Each picker must accept its selection through DataSave before anything is sent, and the
        ' first one that refuses stops the print.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_DepartmentList.DataSave Then Exit Sub
        If Not AP_JobtitleList.DataSave Then Exit Sub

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
            ' IsReturn is True only in grid mode 2, and it reaches the stored procedure as
            ' @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 0
            .iReturn = _iReturn
            ' OptionText joins the three selected texts in branch, department, job title order,
            ' with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_DepartmentList.TextSelected & AP_JobtitleList.TextSelected
        End With

        ' _ParaFR is the backing field of the ParaFR auto-property, so RunSP sees the values just
        ' set.
        If Not RunSP(_ParaFR) Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' If JS_OutputName is A1, the pivot runs SELECT * FROM [zA1_HR_tmpEmpCount1].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HR_tmpEmpCount1]"
                End With
                FR.FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub

    Private Function RunSP(_FR As JS_ParaFR) As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpCount"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                ' Only Date2 goes to the procedure, while Date1 is used by the pivot and the
                ' report through ParaFR.
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' DataList is replaced by the returned table, and a Nothing result makes RunSP
                ' return False without a message.
                DataList = .ReturnDataTable()
            End With
            ' Any exception leaves the result False, and Print then stops after the error
            ' message is shown.
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function
End Class
