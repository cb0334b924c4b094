' Produces an employee contract report from a period and filters for branch, department and job
' title, shown as a printed report, a read-only grid or a pivot. On load, the three filter lists
' are tied to the current session and menu, the period control is loaded and the grid layout is
' applied. Each print button calls Print with its own mode. Print checks the filters, fills
' ParaFR, runs the stored procedure into DataList through RunSP and then passes the result to the
' chosen output.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Public Class HR_rptEmpContractInc
    Private Property DataList As New DataTable
    Private Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Each filter list gets its own list and filter code, and only the job-title list adds a row
    ''' filter that limits it to unlocked entries.
    ''' </summary>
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
            .Listed.Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    ''' <summary>
    ''' The saved layout for this menu is applied first, so columns are created from the data only
    ''' when that layout left the grid with none.
    ''' </summary>
    Private Sub GridView()
        Dim zGrid As New JS_GridLayout
        With zGrid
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

    Private Sub dgvView_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvView.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
        End If
    End Sub
    ''' <summary>
    ''' _iReturn picks the output: 1 shows the report, 2 fills the grid and 3 opens a pivot. If any
    ''' filter list's DataSave returns False, nothing runs.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        If AP_Branch1.DataSave = False Then Return
        If AP_DepartmentList.DataSave = False Then Return
        If AP_JobtitleList.DataSave = False Then Return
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
            ' This is True only in grid mode (2), and RunSP sends it to the procedure as
            ' @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = 0
            .iReport = 0
            .iReturn = _iReturn
            .OptionText = AP_Branch1.TextSelected + AP_DepartmentList.TextSelected + AP_JobtitleList.TextSelected
        End With
        ' When the procedure call fails, Print returns here, so no grid, pivot or report opens.
        If RunSP(_ParaFR) = False Then Return
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim zPivot As New FR.FR_clsPivot
                With zPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name uses JS_OutputName, the same value RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_HR_tmpEmpContractInc1]"
                End With
                FR.FR_MenuFR.PivotShow(zPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when the call produced a table. Any exception is shown in a message box
    ''' and leaves the result False. DataList is replaced on every call.
    ''' </summary>
    Private Function RunSP(_FR As JS_ParaFR) As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpContractInc"
                ' Clearing first stops parameters from an earlier call on the shared JS_SVR from
                ' reaching this one.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                .SqlParaAdd("@Date1", _FR.Date1)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()
            End With
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function
End Class
