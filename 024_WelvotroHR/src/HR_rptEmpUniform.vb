' Builds an employee uniform report from branch, department, job-title and date-range selections
' on the form. Load wires each selection list to the session and menu, then restores the saved
' grid layout. Each print-bar button calls Print with a mode: 1 shows the report, 2 fills the
' on-form grid and 3 opens a pivot. Print copies the selections into ParaFR, and RunSP passes them
' to the HR_rptEmpUniform stored procedure, whose result goes into DataList before the chosen
' output is shown.
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR
Imports Welvotro.AP

Public Class HR_rptEmpUniform

    ''' <summary>
    ''' Holds the table from the last successful RunSP call, and mode 2 binds the grid to it.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Print fills this object, and RunSP receives it through the property's _ParaFR backing field,
    ''' so both work on the same instance.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_DepartmentList.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADD"
            .FilterID = "ADD"
            .Except = ""
        End With
        With AP_JobtitleList.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLHJ"
            .FilterID = "CLHJ"
            ' Unlike the branch and department lists, this list gets a filter and offers only job
            ' titles that are not locked.
            .Except = "(IsLocked=0)"
        End With

        AP_PeriodDate1.DataLoad()

        GridView()
    End Sub

    Private Sub GridView()
        Dim _GridLayout As New JS_GridLayout
        With _GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
            ' Columns are generated from the data only when the saved layout created none, so a
            ' restored layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub


    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvView.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
        End If
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Each list's DataSave must return True, and the first that fails stops the print before
        ' any parameters are set.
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
            ' This is True only for grid mode 2; the numeric mode is kept separately in iReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = 0
            .iReport = 0
            .iReturn = _iReturn
            .OptionText = AP_Branch1.TextSelected & AP_DepartmentList.TextSelected & AP_JobtitleList.TextSelected
        End With

        ' If the procedure call fails or returns no table, nothing is displayed.
        If Not RunSP(_ParaFR) Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim pivot As New Welvotro.FR.FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name is built from JS_OutputName, the value RunSP sends as
                    ' @OutputName. For example, "ABC" gives [zABC_HR_tmpEmpUniform2].
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HR_tmpEmpUniform2]"
                End With
                FR_MenuFR.PivotShow(pivot)
            Case Else
                FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub

    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpUniform"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                .SqlParaAdd("@Date1", _FR.Date1)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' The function returns True only when a table came back. Any exception is shown in a
            ' message box and leaves the result False.
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function

End Class
