' Collects branch, department, job title and period filters, runs the HR_rptEmpContractCate stored
' procedure, and shows the result in one of three ways. Me_Load binds each picker to the session,
' the menu and a list code, loads the period, and applies the saved grid layout. Each print-bar
' button calls Print with a mode: 1 for the report, 2 for the grid, 3 for the pivot. Print copies
' the filters into the shared ParaFR, calls RunSP to refill DataList, and then sends the output to
' the chosen view.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.FR
Imports DevExpress.XtraGrid
Public Class HR_rptEmpContractCate
    ''' <summary>
    ''' Replaced on every RunSP call, and bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Its SessionID goes to the pickers at load; Print rewrites the other fields before each run.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim My_AP_Branch1 As AP.AP_ucBranch = AP_Branch1
        With (My_AP_Branch1.Listed)
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        Dim My_AP_DepartmentList As AP.AP_ucPrintListed = AP_DepartmentList
        With (My_AP_DepartmentList.Listed)
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADD"
            .FilterID = "ADD"
            .Except = ""
        End With
        Dim My_AP_JobtitleList As AP.AP_ucPrintListed = AP_JobtitleList
        With (My_AP_JobtitleList.Listed)
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLHJ"
            .FilterID = "CLHJ"
            ' Unlike the department list, the job title list passes the expression (IsLocked=0) as
            ' Except.
            .Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub
    Private Sub GridView()

        Dim My_GridLayout As New JS_GridLayout
        With (My_GridLayout)
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With (dgvView)
            ' Columns are auto-populated only when the loaded layout defines none, so a saved
            ' layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' Single clicks end the handler, and so do negative row handles, which DevExpress uses for
        ' group and special rows.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker's DataSave must return True before any parameter is set; a False from any of
        ' them cancels the output.
        If Not (AP_Branch1.DataSave) Then Exit Sub
        If Not (AP_DepartmentList.DataSave) Then Exit Sub
        If Not (AP_JobtitleList.DataSave) Then Exit Sub
        With (ParaFR)

            .ModuleID = "HR"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_Branch1.Text
            .DepartID = AP_DepartmentList.Text
            .JobID = AP_JobtitleList.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode; both pivot and print send False to the procedure.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = 0
            .iReport = 0
            .iReturn = _iReturn
            ' Joins the three pickers' selection texts in order, adding no separator here.
            .OptionText = AP_Branch1.TextSelected +
                          AP_DepartmentList.TextSelected +
                          AP_JobtitleList.TextSelected
        End With
        ' A False result shows nothing, and the grid keeps its previous data.
        If Not (RunSP(ParaFR)) Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim My_Pivot As New FR_clsPivot
                With (My_Pivot)
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value passed to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HR_tmpEmpContractCate1]"
                End With
                FR_MenuFR.PivotShow(My_Pivot)
            ' Mode 1, and any other value, opens the report viewer with ParaFR.
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpContractCate"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                ' Only the period end date is sent; Date1 and BranchID are set in ParaFR but are
                ' not passed to the procedure here.
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' An exception, or no table returned, leaves the result False, so Print stops without
            ' showing a report.
            If Not (DataList Is Nothing) Then RunSP = True
        Catch ex As Exception
            ' The error is shown under the form title, and the result stays False.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
End Class
