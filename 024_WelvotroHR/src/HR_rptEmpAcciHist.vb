Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

''' <summary>
''' Report screen for the work accidents recorded between the two dates, filtered by branch, department and
''' job title. The other HR reports with these filters (HR_rptEmpActive, HR_rptEmpAllowance, HR_rptEmpBank, HR_rptEmpEnter,
''' HR_rptEmpInsur, HR_rptEmpPunish, HR_rptEmpRetire, HR_rptEmpSalaryInc, HR_rptFoods, HR_rptMaternity, HR_rptViewChange) are
''' this screen under their own name: it runs the procedure named after the screen, whose pivot table is [z<OutputName>_HR_tmp<name after HR_rpt>1].
''' </summary>
Public Class HR_rptEmpAcciHist : Inherits JS_Form
    Private Property DataList As New DataTable
    Private Property ParaFR As New JS_ParaFR
    ''' <summary>False for a report on one date: its procedure takes no @Date1 (the start date is then disabled).</summary>
    Protected Property IsRange As Boolean = True

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim oListed As AP_ucBranch = AP_Branch1
        With oListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        Dim oListed1 As AP_ucPrintListed = AP_DepartmentList
        With oListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With

        Dim oListed2 As AP_ucPrintListed = AP_JobtitleList
        With oListed2
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLHJ"
            .Listed.FilterID = "CLHJ"
            .Listed.Except = $"(IsLocked=0)"
        End With

        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub
    Private Sub GridView()
        Dim gridLayout As New JS_GridLayout
        With gridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
            ' Columns are generated from data only when the saved layout added none, so Layout
            ' must run first.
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

    ''' <summary>
    ''' _iReturn selects the output: 1 = print preview, 2 = grid, 3 = pivot.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' Every filter must save its selection before its Text is read; the first one that fails
        ' stops the run.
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
            ' Only grid mode sends IsReturn as True; print and pivot send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 0    '=0: Lưới, =1: Bieu mau
            .iReturn = _iReturn
            .OptionText = AP_Branch1.TextSelected + AP_DepartmentList.TextSelected + AP_JobtitleList.TextSelected
        End With
        ' RunSP returns False when the call throws or yields no table, so no report is shown and
        ' DataList keeps its previous rows.
        If RunSP(_ParaFR) = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim _strSQL As String

                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' Closing brackets in the output name are doubled so it stays inside one
                    ' bracketed identifier. It uses the
                    ' same JS_OutputName passed to the procedure as @OutputName.
                    _strSQL = "SELECT * " &
                                  "FROM [z" & Replace(JS_OutputName, "]", "]]") & "_HR_tmp" & Mid(Name, 7) & "1]"
                    .PivotStr = _strSQL
                End With
                FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Runs the procedure named after the screen with the current filters and stores the result in DataList.
    ''' </summary>
    Private Function RunSP(_FR As JS_ParaFR) As Boolean
        Dim bRunSQL As Boolean = False
        Try
            Dim cmd As JS_SqlSvr = JS_SVR
            With cmd
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = Name

                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                If IsRange Then .SqlParaAdd("@Date1", _FR.Date1)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            If DataList IsNot Nothing Then bRunSQL = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        Return bRunSQL
    End Function
End Class
