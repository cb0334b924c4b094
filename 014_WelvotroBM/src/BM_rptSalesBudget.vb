' Shows a sales budget report for a chosen apply ID, unit, branch selection and period range.
' Me_Load fills the combos, branch list and period list, lays out the banded grid, then wires the
' print bar's three buttons to Print with modes 1, 2 and 3. Print checks the inputs, copies them
' into ParaFR and calls RunSP, which runs the stored procedure and stores its table in DataDetail.
' Print then binds that table to the grid, opens a pivot over a named output table, or hands
' ParaFR to the report viewer.
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.FR
Imports Welvotro.FR.MenuFR
Imports Welvotro.SVR
Imports DevExpress.XtraBars.Docking
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Public Class BM_rptSalesBudget
    ''' <summary>
    ''' Shared between Print and RunSP: Print resets it before each run and RunSP replaces it with
    ''' the procedure's table.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
#Region "Local_Grid"
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim dgBandLayout As New JS_BandedLayout
        Dim dgBand As JS_HeaderBand
        With dgBandLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' After Layout, if no columns were defined, the grid builds its columns from the data
            ' source when it is bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The budget band looks up the UMID and BudgetValue columns by name, so it is only built
        ' once the layout has defined columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        dgBand = New JS_HeaderBand
        With dgBand
            .Caption = "Doanh số kế hoạch"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UMID"))
            .Columns.Add(dgbGrid.Columns("BudgetValue"))
        End With
        dgbGrid.BandFixed.Caption = "Thời gian"
        dgbGrid.BandScroll.Caption = "Kế hoạch cho"
        dgbGrid.Bands.Add(dgBand)
        dgbGrid.BestFitColumns()
    End Sub
#End Region
    Private Sub Print(ByVal _iReturn As Byte)
        If JS_ErrorValidate(cmbApplyID, "") Then
            Exit Sub
        End If
        ' Stops here when the branch control reports that saving its selection failed.
        If Not AP_Branch1.DataSave() Then
            Exit Sub
        End If
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .EntryID = cmbApplyID.Text
            .ItemID = cmbUMID.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode (2). This flag is also passed to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .OptionText = AP_Branch1.TextSelected
            ' Counts the calendar months in the range, inclusive. DateDiff counts month boundaries
            ' crossed, so 15 Jan to 1 Mar gives 2, plus 1, which is 3.
            .iFilter = DateDiff(DateInterval.Month, .Date1, .Date2) + 1
        End With

        ' Cleared first so an earlier run's rows are not reused if the procedure call fails.
        DataDetail = New DataTable
        If Not RunSP() Then
            Exit Sub
        End If
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows come back, the filter panel auto-hides to give the grid room. When
                ' none come back, it stays open so the criteria can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim _classPivot As New FR_clsPivot
                With _classPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file from the form name. For example, "BM_frmSalesBudget"
                    ' becomes "BM_rptSalesBudget"; a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' This table name uses the same JS_OutputName value sent to the procedure as
                    ' @OutputName, so the pivot reads the table that this run filled.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_BM_tmpSalesBudget2]"
                End With
                PivotShow(_classPivot)
            Case Else
                ' Every other mode, including 1 from the print button, opens the report from the
                ' parameters filled above.
                ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns False when the procedure returns Nothing or throws; when it throws, the error message
    ''' is shown before the caller stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _value As Boolean
        _value = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "BM_rptSalesBudget"
                ' Removes parameters left from any earlier command before this run's set is added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@ApplyID", ParaFR.EntryID)
                .SqlParaAdd("@UMID", ParaFR.ItemID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If Not DataDetail Is Nothing Then
                _value = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _value
    End Function
#Region "Load, Click"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With New CL.AP_cmbSystemList
            .Combo = cmbApplyID
            .FilterID = "BMS"
            .DataLoad()
        End With

        With New CL.CL_cmbItemUM
            .Combo = cmbUMID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"

        End With
        AP_PeriodList1.DataLoad()

        Grid()

        ' Handlers are attached last, so a click can only reach Print once the combos, lists and
        ' grid are loaded.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub cmbApplyID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbApplyID.TextChanged
        ' Keeps the name box in step with the selected code on every text change.
        txtApplyName.Text = cmbApplyID.GetColumnValue("CodeName")
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region
End Class
