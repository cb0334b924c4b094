' Builds an inventory aging report and shows it in one of three ways. On load, the form wires its
' branch, account, store, item-group and item pickers to the session and menu, sets default dates
' and options, lays out the banded grid and hooks the print bar. Each print-bar button calls Print
' with a mode: 1 prints, 2 fills the grid, 3 opens a pivot. Print fills the shared ParaFR, runs
' the stored procedure through RunSP into DataDetail, then shows the result for that mode.
' Double-clicking a grid row reuses ParaFR, narrowed to that row's item, to open a card or ledger
' report.
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class IM_rptItemAged

    ''' <summary>
    ''' Print replaces this with an empty table before each run, and RunSP fills it. Only grid mode
    ''' binds it to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Print, RunSP and the row double-click all share this parameter set. This class only reads
    ''' SessionID and never assigns it.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ' ------------------------------------------------------------------------------------- Grid ------------------------------  
    Private Sub Grid()
        ' _______________________________________________________________________________________________________________________
        '                                              Thiết lập các Grid
        dgcGrid.Dock = DockStyle.Fill

        ' _______________________________________________________________________________________________________________________
        '                                              Tạo cột các Grid
        Dim GridLayout As New JS_BandedLayout

        ' The layout helper is keyed by the menu ID and builds dgbGrid's columns. The local
        ' reference is dropped once the columns exist.
        With GridLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        GridLayout = Nothing

        ' _______________________________________________________________________________________________________________________
        '                                              Mở/khóa/Ẩn/hiện lưới 
        With dgbGrid
            ' If the layout created no columns, the view is left to create them from the data
            ' source when it is first bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Banding needs the named columns, so with no layout columns the grid stays flat and no
        ' bands are added.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub


        ' ------------------------------------------------------------Gom nhóm ---------------  
        Dim ImpAmt = New JS_HeaderBand
        ' Four header bands group the columns. The first holds import date, age and value, and the
        ' others hold the quantity and cost columns for each of the three units. VisibleIndex 2 to
        ' 5 orders them left to right.
        With ImpAmt
            .Caption = "Giá trị - Tuổi tồn kho"
            .VisibleIndex = 2
            ' The band columns are looked up by field name. These names must match the columns the
            ' saved layout provides.
            .Columns.Add(dgbGrid.Columns("ImpDate"))
            .Columns.Add(dgbGrid.Columns("StoreAged"))
            .Columns.Add(dgbGrid.Columns("DCostAmt"))
        End With

        Dim DUM1 = New JS_HeaderBand
        With DUM1
            .Caption = "Số lượng tồn Đvt 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("DQtyUM1"))
            .Columns.Add(dgbGrid.Columns("DCostUM1"))
        End With

        Dim DUM2 = New JS_HeaderBand
        With DUM2
            .Caption = "Số lượng tồn Đvt 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("DQtyUM2"))
            .Columns.Add(dgbGrid.Columns("DCostUM2"))
        End With

        Dim DUM3 = New JS_HeaderBand
        With DUM3
            .Caption = "Số lượng tồn Đvt 3"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("UM3Name"))
            .Columns.Add(dgbGrid.Columns("DQtyUM3"))
            .Columns.Add(dgbGrid.Columns("DCostUM3"))
        End With

        ' Both item bands get the same caption. The four new bands are appended, and columns are
        ' fitted only after every band exists.
        With dgbGrid
            .BandFixed.Caption = "Mặt hàng"
            .BandScroll.Caption = "Mặt hàng"
            .Bands.Add(ImpAmt)
            .Bands.Add(DUM1)
            .Bands.Add(DUM2)
            .Bands.Add(DUM3)
            .BestFitColumns()
        End With
    End Sub

    ' ------------------------------------------------------------------------------------- Process ------------------------------  
    Private Sub Print(ByVal _iReturn As Byte)
        ' -----------------------------Kiểm tra hợp lệ -----------------------------------------------------  
        If Not AP_Branch1.DataSave() Then Exit Sub
        ' The pickers are checked in order, and the first whose DataSave returns False ends the
        ' run before ParaFR is touched.
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_StoreListed1.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub

        ' -----------------------------------------------Lấy tham số -------------------------------------------  
        With Me.ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' ReportID joins the menu ID and the option group, so group 3 yields the menu ID
            ' followed by ".3".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' Color and size always get "%", and IsChecked is always cleared here whatever the
            ' checkbox shows.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode (2). RunSP passes it to the procedure as
            ' @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iFilter = AP_Option21.Value
            ' The picker texts are joined in picker order with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        ' -----------------------------------------------Xử lý -------------------------------------------  
        DataDetail = New DataTable
        ' RunSP returns False on any exception or when no table comes back. An exception shows
        ' its message; the run then ends and the grid keeps its old rows.
        If Not RunSP() Then Exit Sub

        ' -----------------------------------------------Kết xuất -------------------------------------------  
        Select Case _iReturn
            Case 2
                ' Grid mode binds the fresh table, expands every group and refits the columns.
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel is set to auto-hide; with none, it stays visible so
                ' the filters can be changed and run again.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim PivotJS = New FR_clsPivot
                With PivotJS
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with every "_frm" replaced by "_rpt",
                    ' matched without regard to case.
                    .PivotFile = Replace(Name, "_frm", "_rpt", 1, , CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP passes as @OutputName. That table therefore comes from the
                    ' procedure run earlier in this call.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpItemAged2]"
                End With
                Call MenuFR.PivotShow(PivotJS)
            Case Else
                ' Mode 1, or any mode other than 2 and 3, hands ParaFR to the report viewer.
                Call MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ' ------------------------------------------------------------------------- Xử lý dữ liệu -------------------------------  
    Public Function RunSP() As Boolean
        ' Starts as False, so both an exception and a missing table return False.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptItemAged"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' @iDate receives the AP_Option21 value held in iFilter, not a date.
                .SqlParaAdd("@iDate", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' ReturnDataTable runs the command. Whether its result is Nothing decides what
                ' RunSP returns.
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Every picker gets the same session and menu, plus its own list and filter code, before any
    ''' defaults are set.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' ---------------------------------------------------------------------- Khởi tạo màn hình ------------------------------  
        ' -----------------------------------------------------------------------------Phần khai báo dữ liệu -----------------------  
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' The account picker also gets a fixed exclusion expression on IsParent and iAccount.
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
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

        ' -----------------------------------------------------------------------------Thiết lập giá trị mặc định -----------------------  
        AP_PeriodDate1.DataLoad()
        AP_PeriodDate1.Date2 = JS_CurrentDate
        AP_Option2Chk1.ValueGrp = 3
        ' When iSPC is positive, the checkbox is forced on and locked, so row double-clicks always
        ' open the card report.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If

        ' The grid is built after the defaults are set and before the print-bar handlers exist, so
        ' no button can run against an unbuilt grid.
        Call Grid()

        ' -----------------------------------------------------------------------------Thiết lập nút Menu -----------------------  
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint   ' Click nút In
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid    ' Click nút Grid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot   ' Click nút Pivot

    End Sub
    ' ------------------------------------------------------------------------------------- Click Print -------------  
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As EventArgs)
        ' The three handlers differ only in the mode they pass to Print.
        Call Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub


    Private Sub AP_Option2Chk1_ValueChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option 2 turns the checkbox on; other options leave it as it was.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks on data rows continue; single clicks and negative row handles such as
        ' group rows are ignored.
        If e.Clicks < 2 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' --------------------------------------------------------------------------------------------------Xử lý -------------------------------- 
        Me.ParaFR.iReturn = 2
        Me.ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
        ' The checkbox picks the report: checked opens the item card, unchecked opens the ledger.
        If AP_Option2Chk1.IsChecked Then
            Call IM_Print.IM_Card(ParaFR)
        Else
            Call IM_Print.IM_Ledger(ParaFR)
        End If
    End Sub
End Class
