' Builds a stock summary by item and location for a chosen period and shows it as a banded grid, a
' pivot or a printed report. Print checks each filter control, copies the filters into the shared
' ParaFR object and calls RunSP, which runs the stored procedure into DataDetail. The print bar
' handlers added in Me_Load pick the output mode: 1 prints, 2 fills the grid, 3 opens a pivot.
' Grid is called once at load and arranges the columns under header bands. Double-clicking a data
' row reuses ParaFR to open a card or ledger for that row's item.
Option Compare Text
Imports Libs = Welvotro.Libs
Imports SVR = Welvotro.SVR
Imports AP = Welvotro.AP
Imports FR = Welvotro.FR
Public Class IM_rptLocalTrial : Inherits Libs.JS_Form
    ''' <summary>
    ''' Applies the layout stored under this menu ID, then nests the columns under header bands.
    ''' Each unit-of-measure band has a name column and four period bands: opening balance (A),
    ''' received (B), issued (C) and closing balance (D).
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim jsBandedLayout As New Libs.JS_BandedLayout With {.GridID = MenuAllow.MenuID, .BandedGrid = dgbGrid}
        jsBandedLayout.Layout() : jsBandedLayout = Nothing
        With dgbGrid
            ' Columns are generated from the data only when the layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            ' With no columns yet, the band code below cannot look up its named columns, so no
            ' bands are built in that case.
            If .Columns.Count <= 0 Then Exit Sub
            ' In quantity-only mode every cost and amount column is hidden. Unit 1 also has an
            ' amount column per period, so four more columns are hidden for it.
            If (AP.AP_Shared.DefaultIM.IsOnlyQty = True) Then
                .Columns("ACostUM1").Visible = False : .Columns("BCostUM1").Visible = False : .Columns("CCostUM1").Visible = False : .Columns("DCostUM1").Visible = False
                .Columns("ACostAmt").Visible = False : .Columns("BCostAmt").Visible = False : .Columns("CCostAmt").Visible = False : .Columns("DCostAmt").Visible = False
                .Columns("ACostUM2").Visible = False : .Columns("BCostUM2").Visible = False : .Columns("CCostUM2").Visible = False : .Columns("DCostUM2").Visible = False
                .Columns("ACostUM3").Visible = False : .Columns("BCostUM3").Visible = False : .Columns("CCostUM3").Visible = False : .Columns("DCostUM3").Visible = False
            End If
        End With

        ' Visible indexes 2 to 5 place location, then units 1, 2 and 3, left to right.
        Dim bdLocal As New Libs.JS_HeaderBand With {.Caption = "Kho - Vị trí", .VisibleIndex = 2}
        With bdLocal
            .Columns.Add(dgbGrid.Columns("IvmAcctID"))
            .Columns.Add(dgbGrid.Columns("StoreID"))
            .Columns.Add(dgbGrid.Columns("LocalID"))
            .Columns.Add(dgbGrid.Columns("LocalName1"))
        End With
        'NumFmt
        Dim bdNumFmtUM1 As New Libs.JS_HeaderBand, bdUM1Name As New Libs.JS_HeaderBand, bdAUM1 As New Libs.JS_HeaderBand, bdBUM1 As New Libs.JS_HeaderBand, bdCUM1 As New Libs.JS_HeaderBand, bdDUM1 As New Libs.JS_HeaderBand
        ' Each child band below sets VisibleIndex within its parent. The name band and the opening
        ' band both use 0.
        With bdNumFmtUM1
            .Caption = "Đơn vị tính 1" : .VisibleIndex = 3
            .Children.Add(bdUM1Name) : .Children.Add(bdAUM1) : .Children.Add(bdBUM1) : .Children.Add(bdCUM1) : .Children.Add(bdDUM1)
        End With

        With bdUM1Name
            .Caption = "" : .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UM1Name"))
        End With

        With bdAUM1
            .Caption = "Tồn đầu kỳ" : .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM1"))
            .Columns.Add(dgbGrid.Columns("ACostUM1"))
            .Columns.Add(dgbGrid.Columns("ACostAmt"))
        End With

        With bdBUM1
            .Caption = "Nhập trong kỳ" : .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM1"))
            .Columns.Add(dgbGrid.Columns("BCostUM1"))
            .Columns.Add(dgbGrid.Columns("BCostAmt"))
        End With

        With bdCUM1
            .Caption = "Xuất trong kỳ" : .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM1"))
            .Columns.Add(dgbGrid.Columns("CCostUM1"))
            .Columns.Add(dgbGrid.Columns("CCostAmt"))
        End With

        With bdDUM1
            .Caption = "Tồn cuối kỳ" : .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM1"))
            .Columns.Add(dgbGrid.Columns("DCostUM1"))
            .Columns.Add(dgbGrid.Columns("DCostAmt"))
        End With

        ' Units 2 and 3 carry only quantity and unit cost per period, with no amount column.
        Dim bdNumFmtUM2 As New Libs.JS_HeaderBand, bdUM2Name As New Libs.JS_HeaderBand, bdAUM2 As New Libs.JS_HeaderBand, bdBUM2 As New Libs.JS_HeaderBand, bdCUM2 As New Libs.JS_HeaderBand, bdDUM2 As New Libs.JS_HeaderBand
        With bdNumFmtUM2
            .Caption = "Đơn vị tính 2" : .VisibleIndex = 4
            .Children.Add(bdUM2Name) : .Children.Add(bdAUM2) : .Children.Add(bdBUM2) : .Children.Add(bdCUM2) : .Children.Add(bdDUM2)
        End With

        With bdUM2Name
            .Caption = "" : .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UM2Name"))
        End With

        With bdAUM2
            .Caption = "Tồn đầu kỳ" : .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM2"))
            .Columns.Add(dgbGrid.Columns("ACostUM2"))
        End With

        With bdBUM2
            .Caption = "Nhập trong kỳ" : .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM2"))
            .Columns.Add(dgbGrid.Columns("BCostUM2"))
        End With

        With bdCUM2
            .Caption = "Xuất trong kỳ" : .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM2"))
            .Columns.Add(dgbGrid.Columns("CCostUM2"))
        End With

        With bdDUM2
            .Caption = "Tồn cuối kỳ" : .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM2"))
            .Columns.Add(dgbGrid.Columns("DCostUM2"))
        End With

        Dim bdNumFmtUM3 As New Libs.JS_HeaderBand, bdUM3Name As New Libs.JS_HeaderBand, bdAUM3 As New Libs.JS_HeaderBand, bdBUM3 As New Libs.JS_HeaderBand, bdCUM3 As New Libs.JS_HeaderBand, bdDUM3 As New Libs.JS_HeaderBand
        With bdNumFmtUM3
            .Caption = "Đơn vị tính 3" : .VisibleIndex = 5
            .Children.Add(bdUM3Name) : .Children.Add(bdAUM3) : .Children.Add(bdBUM3) : .Children.Add(bdCUM3) : .Children.Add(bdDUM3)
        End With

        With bdUM3Name
            .Caption = "" : .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UM3Name"))
        End With

        With bdAUM3
            .Caption = "Tồn đầu kỳ" : .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("AQtyUM3"))
            .Columns.Add(dgbGrid.Columns("ACostUM3"))
        End With

        With bdBUM3
            .Caption = "Nhập trong kỳ" : .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM3"))
            .Columns.Add(dgbGrid.Columns("BCostUM3"))
        End With

        With bdCUM3
            .Caption = "Xuất trong kỳ" : .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM3"))
            .Columns.Add(dgbGrid.Columns("CCostUM3"))
        End With

        With bdDUM3
            .Caption = "Tồn cuối kỳ" : .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DQtyUM3"))
            .Columns.Add(dgbGrid.Columns("DCostUM3"))
        End With

        With dgbGrid
            .BandFixed.Caption = "Mặt hàng" : .BandScroll.Caption = "Mặt hàng"
            ' The new bands are added after the fixed and scrolling item bands that come from the
            ' layout.
            .Bands.Add(bdLocal) : .Bands.Add(bdNumFmtUM1) : .Bands.Add(bdNumFmtUM2) : .Bands.Add(bdNumFmtUM3)
            .BestFitColumns()
        End With
    End Sub

    ''' <summary>
    ''' _iReturn selects the output: 1 print, 2 grid, 3 pivot. It is also sent to the procedure
    ''' through IsReturn.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' The checks run in order. The first control whose DataSave is False stops the call before
        ' ParaFR is touched.
        If (AP_Branch1.DataSave = False) Then : Exit Sub : End If
        If (AP_AcctListed1.DataSave = False) Then : Exit Sub : End If
        If (AP_StoreListed1.DataSave = False) Then : Exit Sub : End If
        If (AP_LocalList1.DataSave = False) Then : Exit Sub : End If
        If (AP_ItemGrpListed1.DataSave = False) Then : Exit Sub : End If
        If (AP_ItemListed1.DataSave = False) Then : Exit Sub : End If
        'Paramaters
        With ParaFR
            .ModuleID = "IM" : .MenuID = MenuAllow.MenuID
            ' ReportID joins the menu ID and the option group value with a dot. For example, menu
            ' "IM05" with group 2 gives "IM05.2".
            .iReport = AP_Option2Chk1.ValueGrp : .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID : .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text : .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text : .LocalID = AP_LocalList1.Text : .ItemGrpID = AP_ItemGrpListed1.Text : .ItemID = AP_ItemListed1.Text
            ' Colour and size are fixed to "%" here and are not taken from any control.
            .ColorID = "%" : .SizeID = "%"
            .IsChecked = False : .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode. RunSP passes it on as @IsReturn.
            .IsReturn = (_iReturn = 2) : .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The summary text joins each filter's selected text in the same order as the checks
            ' above.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_LocalList1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        ' DataDetail is replaced before the call. If RunSP fails, the grid stays bound to whatever
        ' table it had before.
        DataDetail = New DataTable : If (RunSP() = False) Then : Exit Sub : End If
        Select Case _iReturn
            Case 2 'Lưới
                dgcGrid.DataSource = DataDetail : dgbGrid.ExpandAllGroups() : dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' When there are rows, the filter panel auto-hides to give the grid room. When
                ' there are none, it stays open so the filters can be changed.
                If (dgbGrid.RowCount > 0) Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 'Pivot
                Dim PivotFR As New Welvotro.FR.FR_clsPivot
                With PivotFR
                    .MenuID = MenuAllow.MenuID : .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name, with "_frm" replaced by
                    ' "_rpt". A name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1 : .Date2 = ParaFR.Date2
                    ' The pivot does not use DataDetail. It reads the table named from
                    ' JS_OutputName, the same value RunSP passes as @OutputName. For example,
                    ' output name "ABC" gives [zABC_IM_tmpLocalTrial2].
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_IM_tmpLocalTrial2]"
                End With

                FR.MenuFR.PivotShow(PivotFR)
            Case Else  'PRINT
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False when the procedure throws or returns no table. An exception is shown to the
    ''' user before Print stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _iReturn As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                ' The shared server object is reconfigured on every call. SqlParaClear drops
                ' parameters left over from any earlier command.
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptLocalTrial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1) : .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID) : .SqlParaAdd("@LocalID", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID) : .SqlParaAdd("@ItemID", ParaFR.ItemID)
                ' @IsNoneIT is True only when the store filter text is empty. String.Equals here
                ' is an exact, case-sensitive comparison.
                .SqlParaAdd("@iData", ParaFR.iData) : .SqlParaAdd("@IsNoneIT", IIf(AP_StoreListed1.Text.Equals(""), True, False))
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch) : .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                ' Whatever the server returns replaces DataDetail, including Nothing. That Nothing
                ' is what the check below turns into False.
                DataDetail = .ReturnDataTable
            End With
            If (DataDetail IsNot Nothing) Then : _iReturn = True : End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return _iReturn
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Each list control gets the session, the menu and a list code that also serves as its
        ' filter code. This must happen before the user can pick values.
        With AP_Branch1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "ADB" : .FilterID = "ADB" : End With
        ' The account list also takes an Except filter string on top of its list code.
        With AP_AcctListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLA" : .FilterID = "CLA" : .Except = "((IsParent=0) AND (iAccount=5))" : End With
        With AP_StoreListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLS" : .FilterID = "CLS" : End With
        With AP_LocalList1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLL" : .FilterID = "CLL" : End With
        With AP_ItemGrpListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLIG" : .FilterID = "CLIG" : End With
        With AP_ItemListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLI" : .FilterID = "CLI" : End With
        '
        AP_PeriodDate1.DataLoad() : Grid()

        ' When iSPC is positive, the checkbox is forced on and locked. A row double-click then
        ' always opens the card.
        If (MenuAllow.iSPC > 0) Then : AP_Option2Chk1.IsChecked = True : AP_Option2Chk1.EnabledChk = False : End If
        '
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub AP_Option2Chk1_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Option value 2 forces the checkbox on. Other values leave it as the user set it.
        If (AP_Option2Chk1.ValueOpt = 2) Then : AP_Option2Chk1.IsChecked = True : End If
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double-click on a data row acts. Negative row handles, such as group rows, are
        ' ignored.
        If (e.Clicks > 1 AndAlso e.RowHandle >= 0) Then
            ' This changes the shared ParaFR in place. ItemID keeps the clicked item until the
            ' next Print copies the filter back.
            ParaFR.iReturn = 2
            ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
            If (AP_Option2Chk1.IsChecked = True) Then
                ' The checkbox decides the drill-down: checked opens the item card, unchecked
                ' opens the ledger, both with the same ParaFR.
                IM_Print.IM_Card(ParaFR)
            Else
                IM_Print.IM_Ledger(ParaFR)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Holds the result of the last RunSP. Print binds it to the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Filter and report parameters shared by Load, Print, RunSP and the row double-click. Its
    ''' SessionID is read here but never set in this class.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
End Class
