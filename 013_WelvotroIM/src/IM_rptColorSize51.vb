' A color-and-size inventory report form. On load it ties each filter picker to its list, builds
' the banded grid and hooks the print bar buttons. Every button calls Print with a mode: 1 prints,
' 2 shows the grid and 3 shows a pivot. Print checks the seven pickers, copies their values into
' ParaFR, fills DataDetail through RunSP, then shows the result. ParaFR is shared state: Print
' fills it, and RunSP and the row double-click handler read it.
Option Compare Text

Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class IM_rptColorSize51

    ''' <summary>
    ''' Holds the last table from RunSP. Print replaces it with an empty table before each run, so a
    ''' failed run never keeps old rows.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Public, so SessionID can be supplied from outside. This class reads SessionID in Me_Load and
    ''' RunSP but never assigns it.
    ''' </summary>
    Property ParaFR As JS_ParaFR = New JS_ParaFR

#Region "Print"
    ''' <summary>
    ''' Restores the saved layout keyed by MenuID before anything else. The bands below are built
    ''' only when that layout already holds columns, because they look columns up by name.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim oLayout = New JS_BandedLayout() With {.GridID = MenuAllow.MenuID, .BandedGrid = dgbGrid}
        oLayout.Layout()

        With dgbGrid
            ' With no saved columns, the grid fills its columns from whatever data source it gets
            ' later, and the method stops before building bands.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' The unit-1 band holds the unit name plus four child bands. The prefixes match the
        ' children: A opening balance, B receipts, C issues, D closing balance. Each child has
        ' quantity, unit cost and amount columns.
        Dim bdFixed As JS_HeaderBand = New JS_HeaderBand
        Dim bdUM1 As JS_HeaderBand = New JS_HeaderBand
        Dim bdBegin As JS_HeaderBand = New JS_HeaderBand
        Dim bdDebit As JS_HeaderBand = New JS_HeaderBand
        Dim bdEnd As JS_HeaderBand = New JS_HeaderBand
        With bdFixed
            bdFixed.Caption = "Đơn vị tính 1"
            bdFixed.VisibleIndex = 2
            bdFixed.Columns.Add(dgbGrid.Columns("UM1Name"))
            bdFixed.Children.Add(bdUM1)
            bdFixed.Children.Add(bdBegin)
            bdFixed.Children.Add(bdDebit)
            bdFixed.Children.Add(bdEnd)
        End With

        With bdUM1
            .Caption = "Tồn đầu kỳ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM1"))
            .Columns.Add(dgbGrid.Columns("ACostUM1"))
            .Columns.Add(dgbGrid.Columns("ACostAmt"))
        End With


        With bdBegin
            .Caption = "Nhập trong kỳ"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM1"))
            .Columns.Add(dgbGrid.Columns("BCostUM1"))
            .Columns.Add(dgbGrid.Columns("BCostAmt"))
        End With

        With bdDebit
            .Caption = "Xuất trong kỳ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM1"))
            .Columns.Add(dgbGrid.Columns("CCostUM1"))
            .Columns.Add(dgbGrid.Columns("CCostAmt"))
        End With

        With bdEnd
            .Caption = "Tồn cuối kỳ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM1"))
            .Columns.Add(dgbGrid.Columns("DCostUM1"))
            .Columns.Add(dgbGrid.Columns("DCostAmt"))
        End With

        ' Units 2 and 3 carry only a name and the four A–D quantities, with no cost or amount
        ' columns.
        Dim bdUM2, bdUM3, bdTemp As JS_HeaderBand

        bdUM2 = New JS_HeaderBand
        With bdUM2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("AQtyUM2"))
            .Columns.Add(dgbGrid.Columns("BQtyUM2"))
            .Columns.Add(dgbGrid.Columns("CQtyUM2"))
            .Columns.Add(dgbGrid.Columns("DQtyUM2"))

        End With

        bdUM3 = New JS_HeaderBand
        With bdUM3
            .Caption = "Đơn vị tính 3"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM3Name"))
            .Columns.Add(dgbGrid.Columns("AQtyUM3"))
            .Columns.Add(dgbGrid.Columns("BQtyUM3"))
            .Columns.Add(dgbGrid.Columns("CQtyUM3"))
            .Columns.Add(dgbGrid.Columns("DQtyUM3"))
        End With

        bdTemp = New JS_HeaderBand
        With bdTemp
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("ItemGrpID"))
            .Columns.Add(dgbGrid.Columns("IvmAcctID"))

        End With

        ' Both built-in bands get the same "item" caption, so fixed and scrolling columns read as
        ' one group.
        dgbGrid.BandFixed.Caption = "Mặt hàng"
        dgbGrid.BandScroll.Caption = "Mặt hàng"

        ' Bands are added in this order, and each one's VisibleIndex was set above.
        dgbGrid.Bands.Add(bdFixed)
        dgbGrid.Bands.Add(bdUM2)
        dgbGrid.Bands.Add(bdUM3)
        dgbGrid.Bands.Add(bdTemp)

        dgbGrid.BestFitColumns()


    End Sub

    ''' <summary>
    ''' _iReturn picks the output: 2 is the grid, 3 is the pivot, and any other value, such as 1,
    ''' shows the report. The pickers are saved in the order shown, and the first one whose DataSave
    ''' returns False stops the whole run.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)

        If Not AP_Branch1.DataSave Then Exit Sub

        If Not AP_Acct.DataSave Then Exit Sub

        If Not AP_Store.DataSave Then Exit Sub

        If Not AP_ItemGrp.DataSave Then Exit Sub

        If Not AP_Item.DataSave Then Exit Sub

        If Not AP_Color.DataSave Then Exit Sub

        If Not AP_Size.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' Combines the menu and the chosen option group. For example, menu "M" with group 2
            ' gives "M.2".
            .ReportID = MenuAllow.MenuID & "." & .iReport

            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_Branch1.Text
            .AccountID = AP_Acct.Text
            .StoreID = AP_Store.Text
            .ItemGrpID = AP_ItemGrp.Text
            .ItemID = AP_Item.Text
            .ColorID = AP_Color.Text
            .SizeID = AP_Size.Text


            ' True only when no store is picked. It reaches the procedure as @IsNoneIT.
            .IsChecked = IIf(ParaFR.StoreID.Equals(""), True, False)
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode.
            .IsReturn = _iReturn = 2

            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value


            ' Joins each picker's selected text in a fixed order, with no separator added here.
            .OptionText = AP_Branch1.TextSelected & AP_Acct.TextSelected & AP_Store.TextSelected & AP_ItemGrp.TextSelected &
                AP_Item.TextSelected & AP_Color.TextSelected & AP_Size.TextSelected

        End With

        DataDetail = New DataTable
        ' On failure RunSP has already shown a message, so the method just stops.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn

            Case 2 'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid
                ' Hides the filter panel when rows came back, to give the grid room. It stays open
                ' on an empty result so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3 'Pivot

                ' The pivot reads a table whose name includes JS_OutputName, the same value sent
                ' to the procedure as @OutputName. PivotFile swaps "_frm" for "_rpt" in the form
                ' name, so "X_frmY" becomes "X_rptY".
                Dim oPivot As New FR_clsPivot With {
                    .MenuID = MenuAllow.MenuID,
                    .PivotTitle = Me.Text,
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt"),
                    .Date1 = ParaFR.Date1,
                    .Date2 = ParaFR.Date2,
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmpColorSize512]"
                }

                MenuFR.PivotShow(oPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)

        End Select


    End Sub
    ''' <summary>
    ''' Any exception inside the call is shown to the user and reported as False, so callers stop
    ''' after the message. An empty but non-null table still counts as success.
    ''' </summary>
    Function RunSP() As Boolean
        ' Stays False unless the command returns a table.
        Dim bRunSP As Boolean = False

        Try


            ' JS_SVR is a shared command object. The parameters are cleared first so values from
            ' an earlier call do not carry over. BranchID and ItemGrpID are set in ParaFR but not
            ' sent here.
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptColorSize51"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)

                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsNoneIT", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            If Not (DataDetail Is Nothing) Then bRunSP = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return bRunSP

    End Function

#End Region


    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub
    ''' <summary>
    ''' Each picker's list is tied to this session and menu with its own list and filter IDs before
    ''' any picking happens. The account picker also gets an Except filter on IsParent and iAccount.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_Acct
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
        End With

        With AP_Store
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With

        With AP_ItemGrp
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        With AP_Item
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_Color
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
        End With

        With AP_Size
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
        End With

        ' The period dates load before Grid builds the layout, and both happen before the print
        ' bar handlers are attached.
        AP_PeriodDate1.DataLoad()
        Grid()


        ' When iSPC is positive, the option check is forced on and locked, so double-clicks always
        ' open the card view.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If

        ' Handlers are attached in Load, so each button runs Print once per click.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot


    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Choosing option 2 switches the check on but leaves it editable.
    ''' </summary>
    Private Sub AP_Option2Chk1_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

    ''' <summary>
    ''' Only double-clicks on data rows count. Group and special rows have negative handles and are
    ''' ignored.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick


        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                ' Sets iReturn on the shared ParaFR. Print never resets it, so it stays 2 from
                ' then on.
                ParaFR.iReturn = 2
                ' Overwrites ParaFR.ItemID with the clicked row's item. The next Print restores it
                ' from the item picker. The dates and filters come from the last Print, or from
                ' defaults if none ran.
                ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
                ' Checked opens the item card; unchecked opens the ledger.
                If AP_Option2Chk1.IsChecked Then
                    IM_Print.IM_Card(ParaFR)
                Else
                    IM_Print.IM_Ledger(ParaFR)
                End If
            End If
        End If

    End Sub
End Class
