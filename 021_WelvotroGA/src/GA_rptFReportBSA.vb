' Report form that collects period, branch and option choices, runs a stored procedure into a data
' table, and shows the result as a printed report, an in-form grid and pivot, or a separate pivot
' window. Load sets the branch list filters, loads periods, applies saved layouts and wires the
' print bar's three buttons to Print with modes 1, 2 and 3. Print checks the inputs, fills the
' shared ParaFR, then calls RunSP, which reads ParaFR and stores its result in DataList. That
' order matters, because RunSP sends only ParaFR's current values to the procedure.
Imports Welvotro.Libs
Public Class GA_rptFReportBSA
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Replaced on each successful RunSP; in grid mode the same table feeds both the pivot control
    ''' and the grid.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Print fills this before RunSP; RunSP then sends its fields as procedure parameters, and the
    ''' report and pivot viewers receive its values too.
    ''' </summary>
    Private Property ParaFR As New Libs.JS_ParaFR
    Private Sub Grid()
        '-----------------------Pivot Layout-----------------------------
        With New AP.AP_PivotLayout
            .PivotID = MenuAllow.MenuID
            .PivotGrid = PivotGridControl1
            .PivotLayout()
        End With

        With PivotGridControl1.OptionsView
            .ShowColumnGrandTotals = False
            .ShowRowGrandTotals = False
        End With

        'Grid Layout
        dgcGrid.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvGrid
            .GridLayout()
        End With
        With dgvGrid
            ' Columns are generated from the data only when the saved layout left the view with no
            ' columns, so saved column setups are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgvGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        '1: Print
        '2: Grid
        '3: Pivot
        If AP_PeriodList1.IsErrorValidate Then Exit Sub
        If AP_Branch1.DataSave = False Then Exit Sub

        With ParaFR
            .iReport = optForm.Value
            .iFilter = optPeriod.Value
            .MenuID = MenuAllow.MenuID
            ' The period option is appended to the menu ID, so each optPeriod value yields a
            ' different ReportID.
            .ReportID = MenuAllow.MenuID & .iFilter.ToString
            ' The stored start date is one day before the selected period start, and this shifted
            ' value is also what the pivot receives as Date1.
            .Date1 = AP_PeriodList1.Date1.AddDays(-1)
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid mode, and sent as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected
        End With
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2 '2: Grid
                PivotGridControl1.DataSource = DataList
                dgcGrid.DataSource = DataList
                dgvGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the dock panel collapses to auto-hide; with an empty result it stays
                ' visible.
                If dgvGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3 '3: Pivot
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table whose name includes JS_OutputName, the same value RunSP passes
                    ' as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_GA_tmpFReportABS2]"
                End With
                FR.MenuFR.PivotShow(clsPivot)

            Case Else
                ' Mode 1 and any other value go to the report viewer with the filled ParaFR.
                FR.MenuFR.ReportShow(ParaFR)

        End Select

    End Sub

    ''' <summary>
    ''' Returns True only when a table comes back. Any exception is shown in a message and gives
    ''' False, and Print then stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Set first so that the exception path and a Nothing result both return False.
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptFReportBSA"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iPeriod", ParaFR.iFilter)
                .SqlParaAdd("@iForm", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataList = .ReturnDataTable
            End With
            If Not DataList Is Nothing Then RunSP = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            ' Print never assigns SessionID, so this same value is what RunSP later sends as
            ' @SessionID.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        AP_PeriodList1.DataLoad()
        Grid()

        'Xét sự kiện
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        ' Each print bar button calls Print with its own mode: print 1, grid 2, pivot 3.
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Print(3)

    End Sub

End Class
