' Builds an item stock-movement report form: filter pickers and a period selector feed the report
' parameters, a stored procedure produces the rows, and the result goes to a banded grid, a pivot
' view or a report. Me_Load configures the pickers and lays out the grid before wiring the
' print-bar buttons to Print with modes 1, 2 and 3. Print validates every picker, fills ParaFR,
' calls RunSP, then dispatches on the mode. ParaFR is shared state: Print rewrites it on each run,
' and a grid double-click reuses it to open the item card or ledger for one row.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.AP

Public Class IM_rptItemTrial
    Inherits JS_Form

    ''' <summary>
    ''' Holds the rows of the last RunSP call; Print resets it to an empty table before each run and
    ''' binds it to the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Applies the saved banded layout for this menu, hides cost columns in quantity-only mode,
    ''' then groups the columns under one band per unit of measure plus an "other info" band.
    ''' </summary>
    Private Sub Grid()

        ' Common
        dgcGrid.Dock = DockStyle.Fill
        Dim _clsLayout As New JS_BandedLayout

        With _clsLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        _clsLayout = Nothing

        With dgbGrid
            ' AutoPopulateColumns is turned on only when the layout produced no columns, and the
            ' method then returns early, because the band code below looks columns up by name and
            ' needs them to exist.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            If .Columns.Count <= 0 Then Exit Sub
            ' In quantity-only mode all four cost-per-unit and amount columns for the A, B, C and
            ' D segments are hidden, leaving quantities only.
            If AP_Shared.DefaultIM.IsOnlyQty Then
                dgbGrid.Columns("ACostUM1").Visible = False
                dgbGrid.Columns("ACostUM2").Visible = False
                dgbGrid.Columns("ACostUM3").Visible = False
                dgbGrid.Columns("ACostAmt").Visible = False
                dgbGrid.Columns("BCostUM1").Visible = False
                dgbGrid.Columns("BCostUM2").Visible = False
                dgbGrid.Columns("BCostUM3").Visible = False
                dgbGrid.Columns("BCostAmt").Visible = False
                dgbGrid.Columns("CCostUM1").Visible = False
                dgbGrid.Columns("CCostUM2").Visible = False
                dgbGrid.Columns("CCostUM3").Visible = False
                dgbGrid.Columns("CCostAmt").Visible = False
                dgbGrid.Columns("DCostUM1").Visible = False
                dgbGrid.Columns("DCostUM2").Visible = False
                dgbGrid.Columns("DCostUM3").Visible = False
                dgbGrid.Columns("DCostAmt").Visible = False
            End If
        End With

        ' Grid
        Dim root1 As New JS_HeaderBand
        Dim band1A2 As New JS_HeaderBand
        Dim band1B2 As New JS_HeaderBand
        Dim band1C2 As New JS_HeaderBand
        Dim band1D2 As New JS_HeaderBand
        With root1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 2
            ' Only the unit 1 band carries the amount columns (ACostAmt through DCostAmt); units 2
            ' and 3 show quantity and unit cost alone.
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Children.Add(band1A2)
            .Children.Add(band1B2)
            .Children.Add(band1C2)
            .Children.Add(band1D2)
        End With
        With band1A2
            .Caption = "Tồn đầu kỳ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM1"))
            .Columns.Add(dgbGrid.Columns("ACostUM1"))
            .Columns.Add(dgbGrid.Columns("ACostAmt"))
        End With
        With band1B2
            .Caption = "Nhập trong kỳ"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM1"))
            .Columns.Add(dgbGrid.Columns("BCostUM1"))
            .Columns.Add(dgbGrid.Columns("BCostAmt"))
        End With
        With band1C2
            .Caption = "Xuất trong kỳ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM1"))
            .Columns.Add(dgbGrid.Columns("CCostUM1"))
            .Columns.Add(dgbGrid.Columns("CCostAmt"))
        End With
        With band1D2
            .Caption = "Tồn cuối kỳ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM1"))
            .Columns.Add(dgbGrid.Columns("DCostUM1"))
            .Columns.Add(dgbGrid.Columns("DCostAmt"))
        End With

        Dim root2 As New JS_HeaderBand
        Dim band2A2 As New JS_HeaderBand
        Dim band2B2 As New JS_HeaderBand
        Dim band2C2 As New JS_HeaderBand
        Dim band2D2 As New JS_HeaderBand
        With root2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Children.Add(band2A2)
            .Children.Add(band2B2)
            .Children.Add(band2C2)
            .Children.Add(band2D2)
        End With
        With band2A2
            .Caption = "Tồn đầu kỳ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM2"))
            .Columns.Add(dgbGrid.Columns("ACostUM2"))
        End With
        With band2B2
            .Caption = "Nhập trong kỳ"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM2"))
            .Columns.Add(dgbGrid.Columns("BCostUM2"))
        End With
        With band2C2
            .Caption = "Xuất trong kỳ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM2"))
            .Columns.Add(dgbGrid.Columns("CCostUM2"))
        End With
        With band2D2
            .Caption = "Tồn cuối kỳ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM2"))
            .Columns.Add(dgbGrid.Columns("DCostUM2"))
        End With

        Dim root3 As New JS_HeaderBand
        Dim band3A2 As New JS_HeaderBand
        Dim band3B2 As New JS_HeaderBand
        Dim band3C2 As New JS_HeaderBand
        Dim band3D2 As New JS_HeaderBand
        With root3
            .Caption = "Đơn vị tính 3"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM3Name"))
            .Children.Add(band3A2)
            .Children.Add(band3B2)
            .Children.Add(band3C2)
            .Children.Add(band3D2)
        End With
        With band3A2
            .Caption = "Tồn đầu kỳ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM3"))
            .Columns.Add(dgbGrid.Columns("ACostUM3"))
        End With
        With band3B2
            .Caption = "Nhập trong kỳ"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM3"))
            .Columns.Add(dgbGrid.Columns("BCostUM3"))
        End With
        With band3C2
            .Caption = "Xuất trong kỳ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM3"))
            .Columns.Add(dgbGrid.Columns("CCostUM3"))
        End With
        With band3D2
            .Caption = "Tồn cuối kỳ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM3"))
            .Columns.Add(dgbGrid.Columns("DCostUM3"))
        End With

        Dim root4 As New JS_HeaderBand
        With root4
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("ItemGrpName1"))
        End With

        ' The fixed and scrolling item bands get the same caption; the four root bands are
        ' appended after them.
        dgbGrid.BandFixed.Caption = "Mặt hàng"
        dgbGrid.BandScroll.Caption = "Mặt hàng"
        dgbGrid.Bands.Add(root1)
        dgbGrid.Bands.Add(root2)
        dgbGrid.Bands.Add(root3)
        dgbGrid.Bands.Add(root4)
        dgbGrid.BestFitColumns()

    End Sub

    ''' <summary>
    ''' _iReturn selects the output: 1 report, 2 grid, 3 pivot; any value other than 2 or 3 goes to
    ''' the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)

        ' Common
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        ' Gọi lưới/Fr
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' ReportID joins the menu ID and the selected option group with a dot; for example
            ' menu "IM05" with ValueGrp 3 gives "IM05.3".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' Colour and size are not filtered from this form; both are fixed to "%" on every run.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for the grid mode, and this flag is passed to the procedure as
            ' @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' OptionText is the five pickers' selected texts concatenated in picker order, with no
            ' separator added here.
            .OptionText = AP_Branch1.TextSelected _
                        & AP_AcctListed1.TextSelected _
                        & AP_StoreListed1.TextSelected _
                        & AP_ItemGrpListed1.TextSelected _
                        & AP_ItemListed1.TextSelected
        End With

        ' Chạy SP: Filter/Run
        DataDetail = New DataTable
        ' A failed or empty run stops here, so none of the three output modes runs without
        ' procedure data.
        If RunSP() = False Then Exit Sub

        ' Đổ dữ liệu lưới/Fr
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows present the filter dock panel auto-hides to give the grid room; with
                ' none it stays visible.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _Pivot As New FR_clsPivot()
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form's Name with "_frm" replaced by "_rpt"; for
                    ' example "X_frmY" becomes "X_rptY".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name embeds the same JS_OutputName passed to
                    ' the procedure as @OutputName, so it depends on RunSP having just run.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpItemTrial2]"
                End With
                MenuFR.PivotShow(_Pivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure returns a non-null table; any exception is shown in a
    ''' critical message box and leaves the result False.
    ''' </summary>
    Function RunSP() As Boolean

        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptItemTrial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' @IsNoneIT is True exactly when the store picker's text is empty.
                .SqlParaAdd("@IsNoneIT", IIf(AP_StoreListed1.Text.Equals("") = True, True, False))
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Every picker gets the session and menu IDs plus its list and filter codes before any data
    ''' loads; the grid layout is built before the handlers are attached.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Common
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
            ' The account picker also receives an exclusion expression on IsParent and iAccount.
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
        Grid()
        AP_PeriodDate1.DataLoad()
        ' Option group 3 is the default; in quantity-only mode the checkbox is forced on and
        ' locked, so double-clicks always open the item card.
        AP_Option2Chk1.ValueGrp = 3
        If AP_Shared.DefaultIM.IsOnlyQty Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If

        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot

    End Sub

    Private Sub AP_Option2Chk1_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option 2 forces the checkbox on; it does not clear it for other options.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double-click on a data row acts; a row handle below zero is not a data row.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            ParaFR.iReturn = 2
            ' This overwrites ParaFR.ItemID and iReturn; the next Print reloads ItemID from the
            ' picker, so the change does not leak into later runs.
            ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
            ' The checkbox decides the drill-down: checked opens the item card, unchecked opens
            ' the item ledger.
            If AP_Option2Chk1.IsChecked Then
                IM_Print.IM_Card(ParaFR)
            Else
                IM_Print.IM_Ledger(ParaFR)
            End If
        End If
    End Sub

End Class
