' Builds an inventory report of item quantities and costs over a period, filtered by branch,
' inventory account, store, ABC class, item group and item. Load sets up the filter pickers, loads
' the period, builds the banded grid and hooks the print bar's three buttons to Print with 1, 2 or
' 3. Print checks every picker, copies the choices into the shared ParaFR, then calls RunSP, which
' runs the stored procedure IM_rptAbcTrial into DataDetail. The result is then shown as a printed
' report, in the grid, or as a pivot. Double-clicking a grid row reuses ParaFR with that row's
' ItemID to open an item card or ledger, so Print must have filled ParaFR first.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.AP
Imports Welvotro.FR
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.SVR
Imports Welvotro.AD

Public Class IM_rptAbcTrial : Inherits JS_Form

    ''' <summary>
    ''' Lays out dgbGrid under a header per unit of measure, each with opening, receipts, issues and
    ''' closing sub-bands. It runs once, from Load, after the saved layout is applied.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        ' Applies the layout saved for this menu ID. This is what normally creates the named
        ' columns that every later lookup depends on.
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Auto-population is turned on only when the layout gave no columns, so the first
            ' bound DataDetail supplies them. The exit on the next line then skips hiding columns
            ' and building bands, because every column lookup would find nothing.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            If .Columns.Count <= 0 Then Exit Sub
            ' These lookups need the saved layout to have created every named column.
            ' When only quantities are allowed, all unit-cost and amount columns are hidden for
            ' the three units of measure.
            If AP_Shared.DefaultIM.IsOnlyQty Then
                .Columns("ACostUM1").Visible = False
                .Columns("BCostUM1").Visible = False
                .Columns("CCostUM1").Visible = False
                .Columns("DCostUM1").Visible = False
                .Columns("ACostAmt").Visible = False
                .Columns("BCostAmt").Visible = False
                .Columns("CCostAmt").Visible = False
                .Columns("DCostAmt").Visible = False
                .Columns("ACostUM2").Visible = False
                .Columns("BCostUM2").Visible = False
                .Columns("CCostUM2").Visible = False
                .Columns("DCostUM2").Visible = False
                .Columns("ACostUM3").Visible = False
                .Columns("BCostUM3").Visible = False
                .Columns("CCostUM3").Visible = False
                .Columns("DCostUM3").Visible = False
            End If
        End With

        'Kho - Vị trí
        Dim bandStore As New JS_HeaderBand
        ' Account, store and location sit together under one band placed at visible index 2, after
        ' the item bands.
        With bandStore
            .Caption = "Kho - Vị trí"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("IvmAcctID"))
            .Columns.Add(dgbGrid.Columns("StoreID"))
            .Columns.Add(dgbGrid.Columns("LocalID"))
        End With

        'Đơn vị tính 1
        Dim bandUM1 As New JS_HeaderBand
        Dim bandUM1Name As New JS_HeaderBand
        Dim bandUM1Begin As New JS_HeaderBand
        Dim bandUM1In As New JS_HeaderBand
        Dim bandUM1Out As New JS_HeaderBand
        Dim bandUM1End As New JS_HeaderBand
        ' Unit 1 holds five child bands: the unit name, then opening, receipts, issues and
        ' closing. Each of the last four has a quantity, a unit cost and an amount.
        With bandUM1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Children.Add(bandUM1Name)
            .Children.Add(bandUM1Begin)
            .Children.Add(bandUM1In)
            .Children.Add(bandUM1Out)
            .Children.Add(bandUM1End)
        End With
        With bandUM1Name
            .Caption = ""
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UM1Name"))
        End With
        With bandUM1Begin
            .Caption = "Tồn đầu kỳ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM1"))
            .Columns.Add(dgbGrid.Columns("ACostUM1"))
            .Columns.Add(dgbGrid.Columns("ACostAmt"))
        End With
        With bandUM1In
            .Caption = "Nhập trong kỳ"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM1"))
            .Columns.Add(dgbGrid.Columns("BCostUM1"))
            .Columns.Add(dgbGrid.Columns("BCostAmt"))
        End With
        With bandUM1Out
            .Caption = "Xuất trong kỳ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM1"))
            .Columns.Add(dgbGrid.Columns("CCostUM1"))
            .Columns.Add(dgbGrid.Columns("CCostAmt"))
        End With
        With bandUM1End
            .Caption = "Tồn cuối kỳ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM1"))
            .Columns.Add(dgbGrid.Columns("DCostUM1"))
            .Columns.Add(dgbGrid.Columns("DCostAmt"))
        End With

        'Đơn vị tính 2
        Dim bandUM2 As New JS_HeaderBand
        Dim bandUM2Name As New JS_HeaderBand
        Dim bandUM2Begin As New JS_HeaderBand
        Dim bandUM2In As New JS_HeaderBand
        Dim bandUM2Out As New JS_HeaderBand
        Dim bandUM2End As New JS_HeaderBand
        With bandUM2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Children.Add(bandUM2Name)
            .Children.Add(bandUM2Begin)
            .Children.Add(bandUM2In)
            .Children.Add(bandUM2Out)
            .Children.Add(bandUM2End)
        End With
        With bandUM2Name
            .Caption = ""
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UM2Name"))
        End With
        ' Unlike unit 1, units 2 and 3 have only quantity and unit cost per period part. The
        ' amount columns appear once, under unit 1.
        With bandUM2Begin
            .Caption = "Tồn đầu kỳ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM2"))
            .Columns.Add(dgbGrid.Columns("ACostUM2"))
        End With
        With bandUM2In
            .Caption = "Nhập trong kỳ"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM2"))
            .Columns.Add(dgbGrid.Columns("BCostUM2"))
        End With
        With bandUM2Out
            .Caption = "Xuất trong kỳ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM2"))
            .Columns.Add(dgbGrid.Columns("CCostUM2"))
        End With
        With bandUM2End
            .Caption = "Tồn cuối kỳ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM2"))
            .Columns.Add(dgbGrid.Columns("DCostUM2"))
        End With

        'Đơn vị tính 3
        Dim bandUM3 As New JS_HeaderBand
        Dim bandUM3Name As New JS_HeaderBand
        Dim bandUM3Begin As New JS_HeaderBand
        Dim bandUM3In As New JS_HeaderBand
        Dim bandUM3Out As New JS_HeaderBand
        Dim bandUM3End As New JS_HeaderBand
        With bandUM3
            .Caption = "Đơn vị tính 3"
            .VisibleIndex = 5
            .Children.Add(bandUM3Name)
            .Children.Add(bandUM3Begin)
            .Children.Add(bandUM3In)
            .Children.Add(bandUM3Out)
            .Children.Add(bandUM3End)
        End With
        With bandUM3Name
            .Caption = ""
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UM3Name"))
        End With
        With bandUM3Begin
            .Caption = "Tồn đầu kỳ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM3"))
            .Columns.Add(dgbGrid.Columns("ACostUM3"))
        End With
        With bandUM3In
            .Caption = "Nhập trong kỳ"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM3"))
            .Columns.Add(dgbGrid.Columns("BCostUM3"))
        End With
        With bandUM3Out
            .Caption = "Xuất trong kỳ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM3"))
            .Columns.Add(dgbGrid.Columns("CCostUM3"))
        End With
        With bandUM3End
            .Caption = "Tồn cuối kỳ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM3"))
            .Columns.Add(dgbGrid.Columns("DCostUM3"))
        End With

        ' Both the fixed and the scrolling item bands get the same caption. The four bands built
        ' above are appended and columns are sized to content.
        With dgbGrid
            .BandFixed.Caption = "Mặt hàng"
            .BandScroll.Caption = "Mặt hàng"
            .Bands.Add(bandStore)
            .Bands.Add(bandUM1)
            .Bands.Add(bandUM2)
            .Bands.Add(bandUM3)
            .BestFitColumns()
        End With
    End Sub
    ''' <summary>
    ''' Holds the table from the last RunSP. Print replaces it before every run, and the grid view
    ''' binds to it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the row double-click. Its SessionID is read at load and by RunSP
    ''' but is never assigned in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' _iReturn selects the output: 1 prints, 2 shows the grid, 3 opens the pivot. Any picker whose
    ''' DataSave returns False stops the run with no output.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_AbcList1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        'Get Para
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            ' The report variant comes from the option group. For example, a menu ID "IM05" with
            ' ValueGrp 1 gives ReportID "IM05.1".
            .iReport = AP_Option2Chk1.ValueGrp
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            ' LocalID carries the ABC class picker's text, which RunSP passes as @AbcID.
            .LocalID = AP_AbcList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for grid output, and it is sent to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The ABC class text is appended last, after items, although its picker sits in the
            ' middle of the filter order above.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_AbcList1.TextSelected
        End With

        'Tao bang
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        ' No output is shown when RunSP fails.
        Select Case _iReturn
            Case 2
                ' The data is bound and groups expanded before switching tabs. When rows came
                ' back, the filter dock auto-hides; when the result is empty it stays visible so
                ' the filters can be changed.
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim clsPivot As New FR_clsPivot()
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Every "_frm" in the form's Name is replaced with "_rpt", ignoring case; for
                    ' example, "IM_frmAbcTrial" becomes "IM_rptAbcTrial".
                    .PivotFile = Replace(Name, "_frm", "_rpt", 1, , CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2

                    ' The pivot does not use DataDetail. It queries a table whose name is built
                    ' from the same JS_OutputName sent as @OutputName. For example, "U1" gives
                    ' [zU1_IM_tmpAbcTrial2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpAbcTrial2]"
                End With
                MenuFR.PivotShow(clsPivot)
            Case Else
                ' Covers 1 and any other value, handing the filled ParaFR to the report viewer.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False when the call throws, after showing its message, or when no table comes back. Callers
    ''' treat False as "show nothing".
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Stays False unless a table is returned, so both an exception and a Nothing result report
        ' failure.
        Dim _Return As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptAbcTrial"
                ' Parameters are cleared first so that only this call's parameters go with the
                ' command.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@AbcID", ParaFR.LocalID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' Reads the store picker directly rather than ParaFR.StoreID; it is True only when
                ' no store text was entered.
                .SqlParaAdd("@IsNoneIT", IIf(AP_StoreListed1.Text.Equals(""), True, False))
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' Any non-Nothing table counts as success, even with zero rows, so Print still binds
            ' and shows an empty grid.
            If DataDetail IsNot Nothing Then _Return = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return _Return
    End Function

    ''' <summary>
    ''' Every picker gets the session, menu, list and filter IDs before the form is used. The
    ''' period, grid and print-bar handlers follow.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Lấy Đơn vị
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        'Lấy Tài khoản tồn kho
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' The account picker is the only one given an Except expression, which is passed
            ' through unchanged.
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
        End With
        'Lấy Kho hàng
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With
        'Lấy Phân loại Abc
        With AP_AbcList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIA"
            .Listed.FilterID = "CLIA"
        End With
        'Lấy Nhóm mặt hàng
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With
        'Lấy Mặt hàng
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With
        'Lấy Kỳ
        AP_PeriodDate1.DataLoad()
        ' Grid runs after the pickers and period are set, and before any data is bound.
        Grid()
        ' When iSPC is above zero, the option is forced on and locked, so a row double-click
        ' always opens the item card.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If

        ' Handlers are attached here rather than with Handles, once per load. Each button maps to
        ' one Print mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub AP_Option2Chk1_ValueChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option value 2 forces the check on, which steers the double-click to the card
        ' view.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
    Private Sub dgbGrid_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double-click over a data row. Group rows have negative handles and are
        ' ignored.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                ParaFR.iReturn = 2
                ' Overwrites ParaFR.ItemID with the clicked item. The value stays until the next
                ' Print copies the item picker back in.
                ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
                ' A checked option opens the item card; otherwise the ledger opens, both with the
                ' same ParaFR.
                If AP_Option2Chk1.IsChecked Then
                    IM_Print.IM_Card(ParaFR)
                Else
                    IM_Print.IM_Ledger(ParaFR)
                End If
            End If
        End If
    End Sub
End Class
