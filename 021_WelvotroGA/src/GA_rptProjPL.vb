' A report form that gathers branch, project, job and period filters, runs a stored procedure and
' shows the result in one of three ways. On load it sets up the three pickers and the grid. Each
' print-bar button calls Print with a mode code. Print checks the pickers, copies the filters into
' ParaFR, and fills DataList through RunSP. It then binds the grid (2), opens a pivot (3) or shows
' the report. Double-clicking a grid row opens that row's source entry.
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR
Imports Welvotro.Libs
Public Class GA_rptProjPL
#Region "Phần biến"
    ''' <summary>
    ''' Replaced by each RunSP call; grid mode binds this table directly.
    ''' </summary>
    Private Property DataList As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
#End Region
#Region "Xử lý sự kiện trên form"
    ''' <summary>
    ''' Each picker gets the session and this form's menu ID, plus its own list and filter code,
    ''' before the period data and grid layout load.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_ProjListed.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLR"
            .FilterID = "CLR"
        End With

        With AP_JobListed.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLJ"
            .FilterID = "CLJ"
        End With

        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    Private Sub GridView()
        Dim ObjGrid As JS_GridLayout = New JS_GridLayout
        With ObjGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
        With dgvView
            ' Columns are generated from the data only when the stored layout left the grid with
            ' none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgvView.Columns.Count <= 0, True, False)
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

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' Single clicks and negative row handles, which are not data rows, are ignored, so only a
        ' double-click on a data row opens an entry.
        If e.Clicks <= 1 OrElse e.RowHandle < 0 Then Return

        Dim ObjMenu As JS_MenuAllow = New JS_MenuAllow
        With ObjMenu
            ' The result set must contain TransID and DocumentID columns; they become the target
            ' menu and entry.
            .MenuID = dgvView.GetRowCellValue(e.RowHandle, "TransID")
            .EntryID = dgvView.GetRowCellValue(e.RowHandle, "DocumentID")
        End With

        AP_Menu.MenuMdi(ObjMenu)
    End Sub
#End Region

#Region "Xử lý dữ liệu"
    ''' <summary>
    ''' _iReturn comes from the print-bar handlers: 1 prints, 2 fills the grid, 3 opens the pivot.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If any picker's DataSave returns False, printing stops before ParaFR is changed.
        If AP_Branch1.DataSave = False Then Return
        If AP_ProjListed.DataSave = False Then Return
        If AP_JobListed.Datasave = False Then Return

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .ProjID = AP_ProjListed.Text
            .JobID = AP_JobListed.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode; it reaches the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_ProjListed.TextSelected & AP_JobListed.TextSelected
        End With

        ' On failure nothing is shown; RunSP has already displayed any exception.
        If RunSP() = False Then Return

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = Me.DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim ObjPivot As FR_clsPivot = New FR_clsPivot
                With ObjPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP sends as @OutputName, so it depends on that procedure run.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpProjPL2]"
                End With

                MenuFR.PivotShow(ObjPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when ReturnDataTable yields a table; an exception is shown in a message
    ''' box and False is kept.
    ''' </summary>
    Private Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptProjPL"
                ' Clearing first drops parameters left on JS_SVR by an earlier command.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ProjID", ParaFR.ProjID)
                .SqlParaAdd("@JobID", ParaFR.JobID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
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
