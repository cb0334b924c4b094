' Runs an HR report of employee contract due dates, filtered by branch, department, job title, a
' period and a due-day count. Me_Load sets the session and menu IDs on the three list pickers,
' loads the period control and restores the grid layout. Each print-bar button calls Print with a
' mode: 1 for a report, 2 for the grid, 3 for a pivot. Print checks the pickers, fills the shared
' ParaFR object and calls RunSP, which runs the stored procedure into DataList. Print then shows
' the chosen output.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports Welvotro
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Public Class HR_rptEmpContractDue

    ''' <summary>
    ''' Holds the table from the last RunSP call, and grid mode binds it directly.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Load reads SessionID from this object, and Print overwrites its other fields on each run;
    ''' _ParaFR in Print is this property's backing field, the same object.
    ''' </summary>
    Private Property ParaFR As New Libs.JS_ParaFR

#Region "Form"

    ''' <summary>
    ''' The job title list passes (IsLocked=0) as its Except value, while the department list passes
    ''' an empty one.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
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

    Private Sub GridView()
        Dim _GridLayout As New JS_GridLayout
        With _GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
            ' Columns are built from the data only when the saved layout gave none: 0 columns
            ' gives True, and any restored column set is kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgvView.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' The buttons map to Print modes: grid is 2, pivot is 3 and print is 1.
    ''' </summary>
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
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then

            End If
        End If
    End Sub

#End Region

    Private Sub Print(_iReturn As Byte)
        ' Any picker whose DataSave returns False stops the run before ParaFR is changed.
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
            ' True only in grid mode (2); pivot and print modes pass False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' CInt rounds any fractional spinner value to a whole number, which RunSP sends as
            ' @iDueDay.
            .iFilter = CInt(nudiDueDay.Value)
            .iReport = 0
            .iReturn = _iReturn
            .OptionText = AP_Branch1.TextSelected & AP_DepartmentList.TextSelected & AP_JobtitleList.TextSelected
        End With
        ' If RunSP fails, no output is shown.
        If RunSP(_ParaFR) = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim _Pivot As New FR.FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP passes as
                    ' @OutputName, so both must match.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HR_tmpEmpContractDue1]"
                End With
                FR.FR_MenuFR.PivotShow(_Pivot)
            Case Else
                ' Mode 1, and any value other than 2 or 3, opens the report viewer with the filled
                ' parameters.
                FR.FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Of the period, only Date2 is sent, together with the department, job, due-day, branch and
    ''' return filters.
    ''' </summary>
    Private Function RunSP(_FR As JS_ParaFR) As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpContractDue"

                ' JS_SVR is a shared object, so its parameters are cleared first so that none from
                ' an earlier command remain.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@iDueDay", _FR.iFilter)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)

                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                DataList = .ReturnDataTable
            End With
            ' RunSP returns False on any exception or a Nothing table, and Print then stops
            ' without showing the output; an exception message is shown to the user.
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function

End Class
