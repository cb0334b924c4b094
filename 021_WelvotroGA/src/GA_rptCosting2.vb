' A reporting form that collects branch, account, project, job, cost and period filters, runs the
' GA_rptCosting2 stored procedure, and shows the result as a read-only banded grid, a pivot view
' or a printed report. On load it sets up the filter lists, builds the grid and connects the three
' print-bar buttons. Each button calls Print with a mode number. Print fills the shared ParaFR
' from the filters before RunSP reads it, so that order must be kept. DataDetail holds the latest
' result and is bound to the grid only in grid mode.
Option Compare Text
Imports Welvotro.AD.JS_Langue
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class GA_rptCosting2
    ''' <summary>
    ''' Holds the latest stored-procedure result; Print replaces it on every run.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Applies the saved layout for this menu first. When that layout leaves no columns, the grid
    ''' is switched to auto-populate from the first bound table and the method returns before any
    ''' bands are built.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim bl As JS_BandedLayout = New JS_BandedLayout
        With bl

            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Auto-populate is turned on only when the layout produced no columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)

            .OptionsBehavior.ReadOnly = True
        End With
        ' Without columns, the field-name lookups below would have nothing to find.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' The bands look up columns by field name, so the saved layout must use these names.
        Dim jsbd0 As Welvotro.Libs.JS_HeaderBand = New JS_HeaderBand
        With jsbd0
            .Caption = "Trung tâm chi phí"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("JobID"))
            .Columns.Add(dgbGrid.Columns("JobName1"))
        End With
        Dim jsbd1 As Welvotro.Libs.JS_HeaderBand = New JS_HeaderBand
        With jsbd1
            .Caption = "Khoản mục chi phí"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("CostID"))
            .Columns.Add(dgbGrid.Columns("CostName1"))
        End With
        Dim jsbd2 As Welvotro.Libs.JS_HeaderBand = New JS_HeaderBand
        With jsbd2
            .Caption = "Số tiền"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("BaseDeb"))
            .Columns.Add(dgbGrid.Columns("BaseCrd"))
            .Columns.Add(dgbGrid.Columns("Amount"))
        End With
        With dgbGrid
            .BandFixed.Caption = "Tài khoản"
            .BandScroll.Caption = "Dự án"
            dgbGrid.Bands.Add(jsbd0)
            dgbGrid.Bands.Add(jsbd1)
            dgbGrid.Bands.Add(jsbd2)
            .BestFitColumns()
        End With
    End Sub
    ''' <summary>
    ''' Stops if any filter control's DataSave returns False, before ParaFR is touched. Mode 2 shows
    ''' the grid and mode 3 the pivot; any other value, including the 1 from ClickPrint, shows the
    ''' report.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed.DataSave = False Then Exit Sub
        If AP_ProjListed.DataSave = False Then Exit Sub
        If AP_JobListed.DataSave = False Then Exit Sub
        If AP_CostListed1.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed.Text
            .ProjID = AP_ProjListed.Text
            .JobID = AP_JobListed.Text
            .CostID = AP_CostListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode; it reaches the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' Joins the five filters' selected texts in a fixed order with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed.TextSelected & AP_ProjListed.TextSelected & AP_JobListed.TextSelected & AP_CostListed1.TextSelected

        End With
        ' Cleared before each run so an earlier result is not reused.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel auto-hides when rows came back and stays visible when the result
                ' is empty.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else : DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                Dim obj As New FR.FR_clsPivot
                With obj
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Swaps "_frm" for "_rpt" in the form name. A name with no "_frm", such as
                    ' GA_rptCosting2, is left unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is "z" plus the output name plus a fixed suffix. For an
                    ' output name "U1" this gives [zU1_GA_tmpCosting2], and RunSP passes the same
                    ' output name as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_GA_tmpCosting2]"
                End With
                MenuFR.PivotShow(obj)
            Case Else
                ' Report mode passes ParaFR with IsReturn set to False.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when a non-null table came back. Any exception is shown to the user,
    ''' and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptCosting2"
                ' JS_SVR is shared through JS_Common, so parameters left from an earlier command
                ' are cleared first.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ProjID", ParaFR.ProjID)
                .SqlParaAdd("@JobID", ParaFR.JobID)
                .SqlParaAdd("@CostID", ParaFR.CostID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#Region "Event"
    ''' <summary>
    ''' Each filter list gets the session, menu and its own list and filter code. Only the account
    ''' list adds an Except condition. The grid is built before the button handlers are attached.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_AcctListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "(IsParent=0)"
        End With

        With AP_ProjListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLR"
            .Listed.FilterID = "CLR"
        End With

        With AP_JobListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLJ"
            .Listed.FilterID = "CLJ"
        End With

        With AP_CostListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLC"
            .Listed.FilterID = "CLC"
        End With
        AP_PeriodDate1.DataLoad()
        Grid()
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Mode 1 goes to the report branch of Print.
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region
End Class
