' Gathers branch, department, job-title and period filters, runs the HR_rptEmpBirthday stored
' procedure and shows its result in one of three ways. Loading hands each list picker the session
' and menu, then lays out the grid. Each print-bar button calls Print with a mode code. Print
' checks the three pickers, fills ParaFR and runs the procedure through RunSP into DataList, then
' either binds the grid, opens a pivot over the output table, or opens the report viewer.
#Region "Imports"
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
#End Region

Public Class HR_rptEmpBirthday
    Inherits JS_Form

#Region "Property"
    ''' <summary>
    ''' Replaced on every RunSP call with whatever the procedure returned; Print binds it to the
    ''' grid in mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Refilled by every Print call; at load its SessionID is also given to the three pickers.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR
#End Region

#Region "Private Sub & Function"
    '<summary>
    'Chương trình chính
    '</summary>
    '<remarks></remarks>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Each picker gets the session and menu IDs; only the job-title picker is given a
        ' non-empty Except expression, (IsLocked=0).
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

        ' Print later reads Date1 and Date2 from this control.
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    '<summary>
    'Layout grid
    '</summary>
    '<remarks></remarks>
    Private Sub GridView()
        ' The layout keyed by the menu ID is applied first, so the column check below sees its
        ' result; zero columns turns auto-populate on, any other count turns it off.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With
        With dgvView
            .OptionsBehavior.AutoPopulateColumns = IIf(dgvView.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

#Region "JS_PrintBar1"
    ''' <summary>
    ''' The print-bar buttons map to mode codes: grid is 2, pivot is 3, print is 1. Any code other
    ''' than 2 or 3 goes to the report viewer.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Print(3)
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(1)
    End Sub
#End Region

    Private Sub dgvView_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' Returns on single clicks and on negative row handles, such as group rows.
        If e.Clicks <= 1 Then Return
        If e.RowHandle < 0 Then Return
    End Sub

#End Region

    '<summary>
    'bảng điều kiện
    '</summary>
    '<remarks></remarks>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Stops before running anything if a picker's DataSave returns False; the pickers are
        ' checked in the order branch, department, job title.
        If AP_Branch1.DataSave() = False Then Return
        If AP_DepartmentList.DataSave() = False Then Return
        If AP_JobtitleList.DataSave() = False Then Return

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
            ' True only in grid mode: a code of 2 gives True, and 1 or 3 give False. RunSP sends
            ' it as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt

            .iData = 1
            .iReport = 0
            .iReturn = _iReturn
            ' Joins the three pickers' selected-text descriptions with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_DepartmentList.TextSelected & AP_JobtitleList.TextSelected
        End With

        ' If RunSP returns False nothing is shown; any exception has already been reported there.
        If RunSP(_ParaFR) = False Then Return

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim _Pivot As New FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HR_tmpEmpBirthday1]"
                End With
                FR_MenuFR.PivotShow(_Pivot)
            Case Else
                FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub

#Region "Data"
    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        ' Returns True only when the call raises no exception and yields a table that is not
        ' Nothing. On an exception it shows the message and returns False.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpBirthday"
                ' Clears parameters left from any earlier command before these are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                .SqlParaAdd("@Date1", _FR.Date1)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                ' The user and output name come from globals, not from the passed parameters.
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            If DataList Is Nothing = False Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function
#End Region
End Class
