' Builds an employee pause report. Three list pickers and a period picker collect the filters, and
' the print bar picks the output. Print saves each picker's selection and copies the filters into
' the shared ParaFR. RunSP then runs the HR_rptEmpPause procedure and keeps its table in DataList.
' The mode number decides whether that table fills the grid, a pivot opens, or the report viewer
' gets ParaFR.
Imports Welvotro.Libs, DevExpress.XtraGrid.Views.Grid
Public Class HR_rptEmpPause
    ''' <summary>
    ''' Replaced by each RunSP call; the grid binds it only in mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Shared by Me_Load, which reads its session ID, and by Print. _ParaFR below is this
    ''' property's backing field, so both names reach the same object.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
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
            ' Limits job titles to rows whose IsLocked is 0; the branch and department pickers
            ' pass no such filter.
            .Listed.Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub
    Private Sub GridView()
        Dim _Layout As New JS_GridLayout
        With _Layout
            ' The saved layout is looked up by menu ID, so each menu keeps its own column setup.
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With
        With dgvView
            ' Columns are generated from the data only when the layout added none. For example,
            ' zero columns gives True, and stored columns are otherwise kept as they are.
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
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
        End If
    End Sub

    ''' <summary>
    ''' _iReturn picks the output: 2 fills the grid, 3 opens a pivot, and 1 or any other value goes
    ''' to the report viewer.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' If any picker fails to save its selection, nothing is queried or shown.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_DepartmentList.DataSave() Then Exit Sub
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
            ' Only grid mode sets this flag; Print(1) and Print(3) send IsReturn as False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 0
            .iReturn = _iReturn
            ' The three selected-text strings are joined with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_DepartmentList.TextSelected & AP_JobtitleList.TextSelected
        End With
        ' When RunSP fails nothing is shown; an exception's message is displayed by RunSP.
        If Not RunSP(ParaFR) Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP sends as @OutputName,
                    ' wrapped as "z" + name + "_HR_tmpEmpPause1".
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HR_tmpEmpPause1]"
                End With
                FR.FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when a table comes back; any exception is shown to the user and gives False.
    ''' </summary>
    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        Dim _Run As Boolean
        ' Starting at False makes the exception path return False.
        _Run = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpPause"
                ' Clears parameters left on the shared server object by earlier commands before
                ' this call's are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                ' Only Date2 of the period goes to the procedure; Date1 reaches only the pivot and
                ' the report viewer.
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' A Nothing table counts as failure even when no exception was raised.
            If DataList IsNot Nothing Then _Run = True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

        End Try

        Return _Run
    End Function
End Class
