' Fills ParaFR from the branch, account, object and period pickers, runs the procedure
' DM_rpt52Interest once, and then prints, fills the grid or opens a pivot over its output table.
' Me_Load prepares the pickers and the grid, and the three print bar events all enter Print with a
' different mode. Print must fill ParaFR before it calls RunSP, which takes its parameters from
' ParaFR and leaves the rows in DataDetail for the grid.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
''' <summary>
''' Interest report (menu DM52), beside DM_rpt51Credit: the interest lines that DM_frmInterest
''' (DM_clsInterest) computed and saved, by branch, debt account and object over a date range.
''' </summary>
Public Class DM_rpt52Interest
    ''' <summary>
    ''' Rows from the last RunSP; they are bound to the grid only when the grid is requested.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    ''' <summary>
    ''' Loads the saved grid layout for this menu. Columns come from the data only when that layout
    ''' supplied none.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvGrid
            .Layout()
        End With
        dgvGrid.OptionsBehavior.AutoPopulateColumns = (dgvGrid.Columns.Count <= 0)
        dgvGrid.OptionsBehavior.ReadOnly = True
    End Sub

    ''' <summary>
    ''' _iReturn 2 fills the grid, 3 opens the pivot, any other value prints the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Every picker must save its selection, and the first failure ends the request before the
        ' procedure runs.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_ObjectListed1.DataSave() Then Exit Sub

        ' ModuleID, PeriodID, BranchID, iReturn and the fixed iData of 1 are not sent to the
        ' procedure. They stay in ParaFR, which as a whole goes to ReportShow on the print path.
        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjectID = AP_ObjectListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjectListed1.TextSelected
        End With

        ' When RunSP returns no table, nothing is shown and the previous grid contents stay.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                ' Only a result with rows auto-hides the filter dock; with none, the dock keeps
                ' whatever state it had.
                If dgvGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name depends only on the shared output name: an output name X
                    ' gives [zX_DM_tmp52Interest].
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmp52Interest]"
                End With
                FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Sends the dates, account, object, IsBranch, IsReturn and output name. It returns True when
    ''' the server returned a table, which is then held in DataDetail.
    ''' </summary>
    Public Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_rpt52Interest"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@Date1", ParaFR.Date1)
            .SqlParaAdd("@Date2", ParaFR.Date2)
            .SqlParaAdd("@AccountID", ParaFR.AccountID)
            .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
            .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
            .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            DataDetail = .ReturnDataTable()
        End With
        Return DataDetail IsNot Nothing
    End Function

    ''' <summary>
    ''' Each picker gets this session, the menu and its list and filter ID. The period is loaded
    ''' before the grid is laid out.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = "CLA"
            ' The debt accounts that DM_frmInterest computes interest on (iAccount 3).
            .Except = "((IsLocked=0) AND (IsParent=0) AND (iAccount=3))"
        End With
        With AP_ObjectListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
        End With
        AP_PeriodDate1.DataLoad()
        IniGrid()
    End Sub

    ''' <summary>
    ''' The three print bar buttons map through Handles to Print modes 1, 2 and 3.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
End Class
