' Collects report filters (apply code, unit, branch selection, period range and an option value)
' into ParaFR, runs the BM_rptSalesActual stored procedure, and shows the result as a banded grid,
' a pivot or a printed report. Load fills the combos and branch list, builds the grid layout, then
' wires the three print-bar buttons to Print with modes 1, 2 and 3. Print must fill ParaFR before
' calling RunSP, because RunSP reads every procedure parameter from ParaFR.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class BM_rptSalesActual
    ''' <summary>
    ''' Holds the latest procedure result; only grid mode binds it to dgcGrid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
#Region " 1. Grid  --------------------------------------------------------------------------------"
    ''' <summary>
    ''' Layout comes from the saved banded layout keyed by this menu's ID.
    ''' </summary>
    Private Sub Grid()
        '1. Grid ------------------------------------------------
        Me.dgcGrid.Dock = DockStyle.Fill
        Dim iBand As New JS_BandedLayout
        With iBand
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the bound data only when the saved layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The bands below look up columns by name, so they are skipped until the layout has
        ' created columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        ' Visible indexes 2 and 3 place the sales band and the difference band after the fixed and
        ' scroll bands.
        Dim iBand1 As New JS_HeaderBand
        With iBand1
            .Caption = "Doanh số"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UMID"))
            .Columns.Add(dgbGrid.Columns("BudgetValue"))
            .Columns.Add(dgbGrid.Columns("ImplmValue"))
            .Columns.Add(dgbGrid.Columns("ActualValue"))
        End With
        Dim iBand2 As New JS_HeaderBand
        With iBand2
            .Caption = "Chênh lệch"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("ImplmRm"))
            .Columns.Add(dgbGrid.Columns("ActualRm"))
        End With

        dgbGrid.BandFixed.Caption = "Thời gian"
        dgbGrid.BandScroll.Caption = "Kế hoạch cho"

        dgbGrid.Bands.Add(iBand1)
        dgbGrid.Bands.Add(iBand2)


        dgbGrid.BestFitColumns()
    End Sub
#End Region

#Region "4. Print Report"
    ''' <summary>
    ''' _iReturn picks the output: 1 printed report, 2 grid, 3 pivot, as set by the click handlers.
    ''' A failed apply-code check or branch save stops before ParaFR is changed.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If JS_ErrorValidate(cmbApplyID, "") Then Return
        If AP_Branch1.DataSave = False Then Return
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
            ' True only in grid mode; the procedure receives it as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1

            .OptionText = AP_Branch1.TextSelected
            .iFilter = AP_Option21.Value
        End With

        DataDetail = New DataTable
        ' A False result means the procedure threw (its error is shown) or returned no table. Print
        ' then stops, and the grid keeps its earlier data.
        If RunSP() = False Then Return

        Select Case _iReturn
            Case 2
                Me.dgcGrid.DataSource = DataDetail
                Me.dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides; with an empty result it stays open.
                If Me.dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim iPivot As New FR_clsPivot
                With iPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name such as "XX_frmSales" gives the pivot file name "XX_rptSales"; a
                    ' name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    'Output Temp Table
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_BM_tmpSalesActual2]"
                End With
                ' The pivot queries a table whose name is built from JS_OutputName, the same value
                ' sent to the procedure as @OutputName.
                MenuFR.PivotShow(iPivot)
            Case Else
                ' Mode 1 and any other value open the report with the filled ParaFR.
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Public Function RunSP() As Boolean
        Dim iReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "BM_rptSalesActual"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@ApplyID", ParaFR.EntryID)
                .SqlParaAdd("@UMID", ParaFR.ItemID)
                .SqlParaAdd("@iDate", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                .SqlParaAdd("@OutputName", JS_OutputName)

                DataDetail = .ReturnDataTable
            End With

            If DataDetail IsNot Nothing Then
                iReturn = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return iReturn
    End Function
#End Region

#Region " 2. Event ------------------------------------------------------------------------------------"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The apply-code list is filtered by "BMS", and the unit list keeps only unlocked rows.
        Dim iAP As New CL.AP_cmbSystemList
        With iAP
            .Combo = cmbApplyID
            .FilterID = "BMS"
            .DataLoad()
        End With

        Dim iCL As New CL.CL_cmbItemUM
        With iCL
            .Combo = cmbUMID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With AP_Branch1
            ' The branch list is scoped to the current session and menu.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        AP_PeriodList1.DataLoad()

        Grid()

        ' Handlers are attached here, once per load of the form.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Overloads Sub cmbApplyID_TextChanged(sender As Object, e As EventArgs) Handles cmbApplyID.TextChanged
        ' Shows the CodeName column of the selected row next to the code.
        txtApplyName.Text = cmbApplyID.GetColumnValue("CodeName")
    End Sub

    Private Overloads Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub

    Private Overloads Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(2)
    End Sub

    Private Overloads Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(3)
    End Sub

#End Region
End Class
