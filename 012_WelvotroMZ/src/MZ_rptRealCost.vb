' Real production cost report. Print copies the filter controls into the shared ParaFR, and RunSP
' runs the MZ_rptRealCost stored procedure into DataDetail. The result is then shown one of three
' ways: as a report, as a banded grid, or as a pivot over an output table. Me_Load sets up each
' filter list, loads periods, builds the grid bands and wires the print bar's buttons to Print
' with codes 1, 2 and 3. Double-clicking a grid row reuses ParaFR to open a per-item card.
Option Compare Text
Imports Welvotro.Libs
Public Class MZ_rptRealCost
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        ' The layout helper gets the menu ID and the band grid before Layout runs, so any columns
        ' it adds exist before the check below.
        Dim oGrid As New JS_BandLayout
        With oGrid
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With : oGrid = Nothing

        'Display dữ liệu
        With dgbGrid
            ' Columns are auto-populated from the data source only when the layout left the grid
            ' with no columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The bands below look columns up by field name, so they are built only when columns
        ' already exist.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim CostBand As New JS_HeaderBand
        With CostBand
            .Caption = "Chi phí tính giá thành"
            .VisibleIndex = 2
            ' These field names must match the columns the stored procedure returns.
            .Columns.Add(dgbGrid.Columns("CostAmtA"))
            .Columns.Add(dgbGrid.Columns("CostAmtB1"))
            .Columns.Add(dgbGrid.Columns("CostAmtB2"))
            .Columns.Add(dgbGrid.Columns("CostAmtB7"))
            .Columns.Add(dgbGrid.Columns("CostAmtB"))
            .Columns.Add(dgbGrid.Columns("CostAmtC"))
            .Columns.Add(dgbGrid.Columns("CostAmtD"))
        End With

        Dim UM1Band As New JS_HeaderBand
        With UM1Band
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("CostUM1"))
        End With
        Dim UM2Band As New JS_HeaderBand
        With UM2Band
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
            .Columns.Add(dgbGrid.Columns("CostUM2"))
        End With

        ' This assumes the grid already holds at least two bands; both get the same caption.
        dgbGrid.Bands(0).Caption = "Sản phẩm"
        dgbGrid.Bands(1).Caption = "Sản phẩm"
        dgbGrid.Bands.Add(CostBand)
        dgbGrid.Bands.Add(UM1Band)
        dgbGrid.Bands.Add(UM2Band)
    End Sub
    ''' <summary>
    ''' _iReturn selects the output: 1 is the printed report, 2 is the grid and 3 is the pivot.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each filter must save its selection first; any failure stops here, before ParaFR is
        ' touched.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ColorListed1.DataSave = False Then Exit Sub
        If AP_SizeListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "MZ"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option21.Value
            ' For example, menu ID M with option 1 gives ReportID "M.1".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .BranchID = AP_Branch1.Text
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID = AP_PeriodDate1.PeriodID
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' IsReturn is True only in grid mode and reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            ' The selected texts are joined with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With : DataDetail = New DataTable
        ' RunSP shows the error of any exception and returns False, so a failed call ends here.
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows came back and stays visible on an empty
                ' result, so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form named X_frm gives the pivot file X_rpt.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot does not use DataDetail; it reads a table named from the same
                    ' JS_OutputName that RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MZ_tmpRealCost2]"
                End With
                FR.FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Private Property DataDetail As DataTable = New DataTable

    ''' <summary>
    ''' Returns True only when the procedure yields a non-Nothing table. Any exception is shown in a
    ''' message box and gives False. BranchID, Date1 and Date2 are not sent; only PeriodID
    ''' identifies the time range.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim blnReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptRealCost"
                ' Clearing the list first keeps parameters from an earlier command on JS_SVR from
                ' piling up.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then blnReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' The filter lists must be configured before periods load and the grid is built. Handlers are
    ''' added here, once per load.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Color and size filters may be hidden by setup, but Print still reads their DataSave
            ' and Text.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()
        Call Grid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Call Print(3)
    End Sub

    ''' <summary>
    ''' The one parameter object shared by Load, Print, RunSP and the row double-click.
    ''' </summary>
    Public Property ParaFR() As New Libs.JS_ParaFR
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double-click on a row with a non-negative handle opens the card.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            ' This changes the shared ParaFR; the next Print reassigns ItemID and iReturn from the
            ' controls.
            ParaFR.iReturn = 2
            ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
            Call MZ_Print.MZ_RealCard(ParaFR)
        End If
    End Sub
End Class
