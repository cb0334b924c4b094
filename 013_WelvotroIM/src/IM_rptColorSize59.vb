' Collects report filters (branch, account, store, item group, item, color, size and period), runs
' the IM_rptColorSize59 stored procedure and shows the result as a printed report, an in-form
' banded grid or a pivot view, depending on which print-bar button was pressed. Me_Load points
' each lookup at its list, builds the grid layout and wires the three buttons to Print with codes
' 1, 2 and 3. Print checks every lookup, fills the shared ParaFR, calls RunSP to load DataDetail
' and then branches on the code. Double-clicking a grid row reuses ParaFR to open a card or ledger
' for that item.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP

Public Class IM_rptColorSize59

#Region "Field Names & Consts"
    ''' <summary>
    ''' Shared by Print, RunSP and the row double-click. Its SessionID is read in Me_Load and sent
    ''' to the procedure, but nothing in this class assigns it.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Holds the result of the last RunSP call and is bound to the grid only in grid mode.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Restores the saved banded layout for this menu. Unit bands are built only when that layout
    ''' already supplies the columns they look up by name.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim _bcl As New JS_BandedLayout
        With _bcl
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' With no restored columns, auto-populate is switched on so the first DataSource bound
            ' in Print generates the columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without columns, each Columns("UM1Name")-style lookup would have nothing to add, so
        ' building the bands stops here.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim _iBand1, _iBand2, _iBand3 As JS_HeaderBand
        _iBand1 = New JS_HeaderBand
        With _iBand1
            .Caption = "Đơn vị tính 1"
            ' The indexes 2, 3 and 4 place the three unit bands after the fixed and scroll bands.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("BQtyUM1T"))
            .Columns.Add(dgbGrid.Columns("CQtyUM1T"))
        End With

        _iBand2 = New JS_HeaderBand
        With _iBand2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("BQtyUM2T"))
            .Columns.Add(dgbGrid.Columns("CQtyUM2T"))
        End With

        _iBand3 = New JS_HeaderBand
        With _iBand3
            .Caption = "Đơn vị tính 3"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM3Name"))
            .Columns.Add(dgbGrid.Columns("BQtyUM3T"))
            .Columns.Add(dgbGrid.Columns("CQtyUM3T"))
        End With

        With dgbGrid
            .BandFixed.Caption = "Chứng từ"
            .BandScroll.Caption = "Mặt hàng"
            .Bands.Add(_iBand1)
            .Bands.Add(_iBand2)
            .Bands.Add(_iBand3)
            .BestFitColumns()
        End With
    End Sub
    ''' <summary>
    ''' _iReturn is 1 for print, 2 for grid and 3 for pivot. The lookups are checked in order, and
    ''' the first whose DataSave is False ends the call with nothing shown.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_Acct.DataSave = False Then Exit Sub
        If AP_Store.DataSave = False Then Exit Sub
        If AP_ItemGrp.DataSave = False Then Exit Sub
        If AP_Item.DataSave = False Then Exit Sub
        If AP_Color.DataSave = False Then Exit Sub
        If AP_Size.DataSave = False Then Exit Sub
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            .iFilter = AP_Option31.Value
            ' The parts are joined as text, so menu "M" with iReport 1 and iFilter 2 gives
            ' ReportID "M.12".
            .ReportID = MenuAllow.MenuID & "." & .iReport & .iFilter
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
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode; RunSP passes it as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The selection texts of all seven lookups are joined in lookup order with no
            ' separator.
            .OptionText = AP_Branch1.TextSelected & AP_Acct.TextSelected & AP_Store.TextSelected & AP_ItemGrp.TextSelected & AP_Item.TextSelected & AP_Color.TextSelected & AP_Size.TextSelected
        End With

        ' A fresh table means a failed run cannot leave the previous result in place.
        DataDetail = New DataTable
        ' RunSP returns False on any error (an exception shows its message), so nothing is shown.
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows came back, the filter panel auto-hides to make room; on an empty
                ' result it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                Dim _clsPivot As New FR_clsPivot
                With _clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is taken from the form name, so a name like A_frmB
                    ' becomes A_rptB.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpColorSize591]"
                End With
                MenuFR.PivotShow(_clsPivot)
            Case Else
                ' Print mode hands only ParaFR to the report viewer, and DataDetail is not used.
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    Public Function RunSP() As Boolean
        Dim _bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptColorSize59"
                ' Clears parameters left from any earlier command on JS_SVR so they are not sent
                ' again.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail Is Nothing = False Then _bReturn = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return _bReturn
    End Function
#End Region

#Region "Form Events"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Each lookup gets the session, the menu and a list/filter ID before the grid is built. The
    ''' account lookup also gets an extra Except expression.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
        AP_PeriodDate1.DataLoad()
        ' When iSPC is positive, the option is forced on and locked, so a double-click always
        ' opens the card view.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If
        Grid()
        ' The buttons are wired at load time rather than with Handles, after the grid layout
        ' exists.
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
    ''' Only a double-click on a row with a non-negative handle acts. It reuses ParaFR from the last
    ''' Print, setting iReturn to 2 and overwriting ItemID with the clicked row's item. The next
    ''' Print resets ItemID from AP_Item.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
                ParaFR.iReturn = 2
                ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
                If AP_Option2Chk1.IsChecked = True Then
                    IM_Print.IM_Card(ParaFR)
                Else
                    IM_Print.IM_Ledger(ParaFR)
                End If
            End If
        End If
    End Sub

    Private Sub AP_Option2Chk1_ValueChanged(Sender As System.Object, e As System.EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option value 2 forces the checkbox on, so the row double-click then opens the
        ' card.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub
#End Region
End Class
