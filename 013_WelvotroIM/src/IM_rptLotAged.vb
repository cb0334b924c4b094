' Builds a lot-aging inventory report screen. Load sets up the filter controls and grid, and each
' print-bar button calls Print with a mode number. Print validates the filters, copies them into
' the shared ParaFR, and runs the IM_rptLotAged stored procedure through RunSP. Depending on the
' mode, it then binds the result to the banded grid (2), opens a pivot over a temporary table
' named from JS_OutputName (3), or passes ParaFR to the report viewer. Double-clicking a grid row
' reuses ParaFR, so the filters from the last Print carry into the drill-down.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP

Public Class IM_rptLotAged
    Inherits JS_Form
    ''' <summary>
    ''' Holds the last stored-procedure result; Print replaces it before each run, and only mode 2
    ''' binds it to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the row double-click handler; its SessionID is read at load and
    ''' by RunSP, while Print fills the filter fields.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim _Layout As New JS_BandedLayout

        With _Layout
            ' The saved layout is keyed by the menu ID, so each menu entry can keep its own column
            ' set.
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Auto-population is turned on only when Layout() supplied no columns; the next check
            ' then exits, so the bands are built only over a loaded layout.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim _bandLot As New JS_HeaderBand
        With _bandLot
            .Caption = "Thông tin lô"
            .VisibleIndex = 2
            ' Columns are found by field name, so these fields must exist after Layout().
            .Columns.Add(dgbGrid.Columns("LotNo"))
            .Columns.Add(dgbGrid.Columns("MfdDate"))
            .Columns.Add(dgbGrid.Columns("ExpDate"))
            .Columns.Add(dgbGrid.Columns("iAged"))
            .Columns.Add(dgbGrid.Columns("iExp"))
        End With

        Dim _band1 As New JS_HeaderBand
        With _band1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("DQtyUM1"))
            .Columns.Add(dgbGrid.Columns("DCostUM1"))
            .Columns.Add(dgbGrid.Columns("DCostAmt"))
        End With

        Dim _band2 As New JS_HeaderBand
        With _band2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("DQtyUM2"))
            .Columns.Add(dgbGrid.Columns("DCostUM2"))
        End With

        Dim _bandOther As New JS_HeaderBand
        With _bandOther
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("ItemGrpName1"))
        End With

        dgbGrid.BandFixed.Caption = "Mặt hàng"
        dgbGrid.BandScroll.Caption = "Mặt hàng"
        dgbGrid.Bands.Add(_bandLot)
        dgbGrid.Bands.Add(_band1)
        dgbGrid.Bands.Add(_band2)
        dgbGrid.Bands.Add(_bandOther)

        ' Best-fit runs after all bands are attached so widths reflect the final grouping.
        dgbGrid.BestFitColumns()
    End Sub

#Region "Print"
    Private Sub Print(_iReturn As Byte)
        ' kiểm tra dữ liệu nhập
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_LotList1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' The report ID joins the menu ID and the chosen option, e.g. menu IM05 with option 2
            ' gives IM05.2.
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_LotList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' Color and size are fixed at "%" rather than taken from a control.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for the grid (mode 2); report and pivot send False to the
            ' procedure's @IsReturn.
            .IsReturn = IIf(_iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The selected texts are joined in a different order from the checks above, with the
            ' lot text last.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & _
                AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_LotList1.TextSelected
        End With

        ' A fresh table is set before the call, so on failure DataDetail is empty rather than a
        ' previous result.
        DataDetail = New DataTable
        ' When RunSP fails, nothing is shown in any mode.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to free space; with none it stays visible
                ' so the user can change the filters.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _para As New FR_clsPivot()
                With _para
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name with "_frm" replaced by "_rpt";
                    ' a name without "_frm" passes through unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the temporary table the procedure was told to use through @OutputName,
                    ' e.g. JS_OutputName "ABC" gives [zABC_IM_tmpLotAged2], so RunSP must have run
                    ' first with the same name.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpLotAged2]"
                End With
                MenuFR.PivotShow(_para)
            Case Else
                ' Mode 1 and any other value open the formatted report.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when a table comes back; any exception is shown to the user and ends
    ''' in False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                ''-- Khai bao cho chay Stored Procedure
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptLotAged"
                ' Parameters are cleared first so values from an earlier call on the shared JS_SVR
                ' don't carry over.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only the end date is sent; Date1 reaches only the pivot and report viewer.
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                ' The lot number travels in ParaFR.LocalID, which Print fills from AP_LotList1.
                .SqlParaAdd("@LotNo", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With

            ' On an exception the function keeps the False set at its start.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Function
#End Region

    ''' <summary>
    ''' The filter lists are configured before the period data and grid, and the print-bar handlers
    ''' are attached last, so the buttons do nothing until load completes.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
#Region "Load data parameter"
        ' Load Đơn vị
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        ' Load tài khoản tồn kho
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' The account list is given the expression ((IsParent=0) AND (iAccount=5)), with the 5
            ' concatenated as text.
            .Listed.Except = "((IsParent=0) AND (iAccount=" & 5 & "))"
        End With

        ' Load kho hàng
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With

        ' Load lô
        With AP_LotList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIL"
            .Listed.FilterID = "CLIL"
        End With

        ' Load nhóm hàng
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        ' Load mặt hàng
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With
#End Region

        ' Tháng
        AP_PeriodDate1.DataLoad()

        ' Grid
        Call Grid()

        ' In
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs)
        ' Báo cáo
        Call Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs)
        ' Lưới
        Call Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs)
        ' Pivot
        Call Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double-click on a data row reacts; group rows have negative row handles and are
        ' ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            With ParaFR
                ' This overwrites iReturn and ItemID in the shared ParaFR; the next Print resets
                ' ItemID from AP_ItemListed1.
                .iReturn = 2
                .ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
            End With

            IM_Print.IM_Local(ParaFR)
        End If
    End Sub
End Class
