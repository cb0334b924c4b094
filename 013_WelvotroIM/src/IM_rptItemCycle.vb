' Runs an inventory item-cycle report form: on load it configures the filter list controls, lays
' out the banded result grid and hooks the print bar's three buttons to Print with codes 1, 2 or
' 3. Print validates the filters, copies them into the shared ParaFR object, and then calls RunSP,
' which passes those values to the IM_rptItemCycle stored procedure and keeps the returned table
' in DataDetail. The code then shows the result as a grid, a pivot or a report. Double-clicking a
' grid row reuses ParaFR to open a card or ledger for that item.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Public Class IM_rptItemCycle
#Region " Các thuộc tính"
    ''' <summary>
    ''' Holds the most recent stored-procedure result; it is bound to the grid only in the grid mode
    ''' (code 2).
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared parameter object: Print fills it, and RunSP, the report and pivot paths, and the row
    ''' double-click all read it; SessionID is read here but never assigned in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region " Các phương thức"
    ''' <summary>
    ''' Loads the saved layout for this menu, then groups result columns into four header bands
    ''' beside the fixed item band.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim BandLay As New JS_BandedLayout()
        With BandLay
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        BandLay = Nothing

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without columns there is nothing to group, so no extra bands are built.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim BandKQ As New JS_HeaderBand()
        With BandKQ
            .Caption = "Giá trị - Vòng quay"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("ACostAmt"))
            .Columns.Add(dgbGrid.Columns("BCostAmt"))
            .Columns.Add(dgbGrid.Columns("CCostAmt"))
            .Columns.Add(dgbGrid.Columns("DCostAmt"))
            .Columns.Add(dgbGrid.Columns("StoreCycle"))
        End With
        Dim BandQty1 As New JS_HeaderBand()
        With BandQty1
            .Caption = "Số lượng Đvt 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("AQtyUM1"))
            .Columns.Add(dgbGrid.Columns("BQtyUM1"))
            .Columns.Add(dgbGrid.Columns("CQtyUM1"))
            .Columns.Add(dgbGrid.Columns("DQtyUM1"))
        End With
        Dim BandQty2 As New JS_HeaderBand()
        With BandQty2
            .Caption = "Số lượng Đvt 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("AQtyUM2"))
            .Columns.Add(dgbGrid.Columns("BQtyUM2"))
            .Columns.Add(dgbGrid.Columns("CQtyUM2"))
            .Columns.Add(dgbGrid.Columns("DQtyUM2"))
        End With
        Dim BandQty3 As New JS_HeaderBand()
        With BandQty3
            .Caption = "Số lượng Đvt 3"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("UM3Name"))
            .Columns.Add(dgbGrid.Columns("AQtyUM3"))
            .Columns.Add(dgbGrid.Columns("BQtyUM3"))
            .Columns.Add(dgbGrid.Columns("CQtyUM3"))
            .Columns.Add(dgbGrid.Columns("DQtyUM3"))
        End With

        With dgbGrid
            .BandFixed.Caption = "Mặt hàng"
            .BandScroll.Caption = "Mặt hàng"
            .Bands.Add(BandKQ)
            .Bands.Add(BandQty1)
            .Bands.Add(BandQty2)
            .Bands.Add(BandQty3)
            .BestFitColumns()
        End With
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Each filter list must save its selection; the first one that fails stops printing before
        ' ParaFR is changed.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            ' The selected option group becomes the report number; for example, MenuID "M" with
            ' group 2 gives ReportID "M.2".
            .iReport = CInt(AP_Option2Chk1.ValueGrp)
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' Color and size are always fixed to "%" because this form has no filter for them.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only for the grid path (code 2), and it is sent to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iFilter = AP_Option21.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        ' Starting from a fresh empty table means an exception inside RunSP cannot leave the
        ' previous result in place.
        DataDetail = New DataTable
        ' RunSP returns False on any exception (after showing its message) or a missing table, and
        ' the screen then stays unchanged.
        If Not RunSP() Then Exit Sub
        '-----------------------------------------------------------
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows present, the filter panel auto-hides to give the grid room; with an
                ' empty result it stays open so the filters can be adjusted.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim Pivot As New FR.FR_clsPivot()
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is derived from the form name by swapping "_frm" for
                    ' "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP passes to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmpItemCycle2]"
                End With
                FR.MenuFR.PivotShow(Pivot)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Errors are shown here; the caller sees only False.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Stays False unless the call returns a table object; an empty table still counts as
        ' success.
        Dim Value As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptItemCycle"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The filter option value is sent under the parameter name @iCycle.
                .SqlParaAdd("@iCycle", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If (Not DataDetail Is Nothing) Then Value = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return Value
    End Function
#End Region

#Region " Các sự kiện "
    ''' <summary>
    ''' The list controls must get the session, menu and list IDs before any selection is made,
    ''' because Print later relies on their DataSave and Text.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
            ' Accounts matching this expression are excluded from the account list.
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
        AP_PeriodDate1.DataLoad()

        ' Defaults the option group to 3. When MenuAllow.iSPC is positive, the checkbox is forced
        ' on and disabled, so the row double-click always opens the card view.
        AP_Option2Chk1.ValueGrp = 3
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If
        Grid()
        '---------------------------------------------------------------
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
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

    Private Sub AP_Option2Chk1_ValueChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Option 2 forces the checkbox on, though the user can still change it afterwards unless
        ' it was disabled at load.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to multi-click on data rows; group rows have negative handles and are
        ' ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            ParaFR.iReturn = 2
            ' Overwrites ParaFR.ItemID and iReturn; the next Print resets ItemID from the item
            ' filter, but iReturn stays 2 because Print never assigns it.
            ParaFR.ItemID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "ItemID"))
            If AP_Option2Chk1.IsChecked Then
                IM_Print.IM_Card(ParaFR)
            Else
                IM_Print.IM_Ledger(ParaFR)
            End If
        End If
    End Sub
#End Region
End Class
