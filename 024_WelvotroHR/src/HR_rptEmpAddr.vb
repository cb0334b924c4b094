' Employee address report form. On load it sets up the branch, department and job-title pickers
' with the session and menu IDs, loads the date period and restores the saved grid layout. Each
' print-bar button calls Print with a mode: 1 for the report, 2 for the grid, 3 for the pivot.
' Print checks the pickers, fills the shared ParaFR object and runs the HR_rptEmpAddr stored
' procedure through RunSP, which stores its result in DataList. The mode then decides whether
' DataList is bound to the grid, a pivot is opened, or ParaFR goes to the report viewer.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class HR_rptEmpAddr
    Inherits Libs.JS_Form
#Region "Declare"
    Private Property DataList As New DataTable
    Private Property ParaFR As New Libs.JS_ParaFR
#End Region

#Region "Event"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
            ' Only the job-title list gets a non-empty Except value; the department list sets it
            ' to an empty string.
            .Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    Private Sub GridView()
        Dim FC As New JS_GridLayout
        With FC
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With
        With dgvView
            ' Columns are auto-built only when the restored layout has none, so a saved column set
            ' is kept as it is.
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
#End Region

#Region ""
    Private Sub Print(_iReturn As Byte)
        'Kiểm tra data nhập
        If AP_Branch1.DataSave = False Then Return
        ' Like the branch check above, each picker's DataSave must return True, or Print returns
        ' before ParaFR is filled or the procedure runs.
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

            ' True only in grid mode 2; modes 1 and 3 send False as @IsReturn.
            .IsReturn = IIf(_iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = 0
            .iReturn = _iReturn

            ' The caption joins the three pickers' selection texts in branch, department,
            ' job-title order.
            .OptionText = AP_Branch1.TextSelected + AP_DepartmentList.TextSelected _
                        + AP_JobtitleList.TextSelected
        End With

        ' _ParaFR is the backing field of the ParaFR property, so this passes the object just
        ' filled above. If the procedure fails, no report, grid or pivot is shown.
        If RunSP(_ParaFR) = False Then Return
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                ' Expanding all groups makes the rows of a grouped layout visible at once.
                dgvView.ExpandAllGroups()

            Case 3
                Dim PivotCls As New FR.FR_clsPivot
                With PivotCls
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP sends as @OutputName, so it depends on the procedure having just
                    ' run.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_HR_tmpEmpAddr1]"
                End With
                FR_MenuFR.PivotShow(PivotCls)
            Case Else
                FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub

#End Region

#Region "SQL"
    ''' <summary>
    ''' Only SessionID, Date2, DepartID, JobID, IsBranch and IsReturn are sent from ParaFR; Date1
    ''' and BranchID are not. Each call replaces DataList.
    ''' </summary>
    Private Function RunSP(_FR As Libs.JS_ParaFR) As Boolean
        Dim Rtn As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpAddr"
                ' Clearing first keeps parameters from an earlier command on JS_SVR out of this
                ' call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' An empty table still counts as success; only Nothing, or an exception shown in the
            ' message box, returns False.
            If DataList IsNot Nothing Then Rtn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Return Rtn
    End Function
#End Region

End Class
