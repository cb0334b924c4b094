' Collects branch, account, asset, period and data-option filters, runs the FA_rptDepreciation
' stored procedure and shows the result as a banded grid, a pivot or a printed report, depending
' on which print-bar button was pressed. Me_Load configures the pickers, loads the periods, builds
' the grid layout and wires the three buttons to Print with modes 1, 2 and 3. Print copies the
' filters into ParaFR, and RunSP reads ParaFR to fill DataDetail. Double-clicking a grid row
' reuses ParaFR to open the asset ledger.
Option Compare Text
Public Class FA_rptDepreciation
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Replaced on every run, first by Print and then by the table RunSP returns. Only grid mode
    ''' binds it to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Its SessionID is read in Me_Load and RunSP but never assigned in this file. The other values
    ''' are overwritten on each Print.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
#Region "Grid Layout"
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim vlays As New Libs.JS_BandedLayout
        With vlays
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid            'Setup gridview
            ' Auto-population is on only when the saved layout supplied no columns. In that case
            ' the columns are generated from the data source later.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True

        End With
        ' The bands look columns up by name. With no columns yet, there is nothing to attach them
        ' to, so the band setup is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        '
        Dim vBand1 As New Libs.JS_HeaderBand
        With vBand1
            .Caption = "Nguyên giá"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("FaAmtA"))
            .Columns.Add(dgbGrid.Columns("FaAmtB"))
            .Columns.Add(dgbGrid.Columns("FaAmt"))
        End With
        Dim vBand2 As New Libs.JS_HeaderBand
        With vBand2
            .Caption = "Khấu hao"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("DepAmtA"))
            .Columns.Add(dgbGrid.Columns("DepAmtB"))
            .Columns.Add(dgbGrid.Columns("DepAmt"))
        End With
        Dim vBand22 As New Libs.JS_HeaderBand
        With vBand22
            .Caption = "Giá trị"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("RmAmt"))
        End With
        '
        Dim vBand3 As New Libs.JS_HeaderBand
        With vBand3
            .Caption = "Thời gian tính trích"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("FaLifeA"))
            .Columns.Add(dgbGrid.Columns("FaLifeB"))
            .Columns.Add(dgbGrid.Columns("FaLife"))
        End With
        Dim vBand33 As New Libs.JS_HeaderBand
        With vBand33
            .Caption = "Thời gian đã trích"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("DepLifeA"))
            .Columns.Add(dgbGrid.Columns("DepLifeB"))
            .Columns.Add(dgbGrid.Columns("DepLife"))
        End With
        Dim vBand331 As New Libs.JS_HeaderBand
        With vBand331
            .Caption = "Thời gian"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("RmLife"))
        End With

        Dim vBand4 As New Libs.JS_HeaderBand
        With vBand4
            .Caption = "Khấu hao không được tính trừ"
            .VisibleIndex = 8
            .Columns.Add(dgbGrid.Columns("DepCostA"))
            .Columns.Add(dgbGrid.Columns("DepCostB"))
            .Columns.Add(dgbGrid.Columns("DepCost"))
        End With

        'Add Band Setup to Gridview
        dgbGrid.BandFixed.Caption = "Tải sản"
        dgbGrid.BandScroll.Caption = "Tải sản"
        dgbGrid.Bands.Add(vBand1)
        dgbGrid.Bands.Add(vBand2)
        dgbGrid.Bands.Add(vBand22)
        dgbGrid.Bands.Add(vBand3)
        dgbGrid.Bands.Add(vBand33)
        dgbGrid.Bands.Add(vBand331)
        dgbGrid.Bands.Add(vBand4)

        dgbGrid.BestFitColumns() 'best fit gridview
    End Sub
#End Region

#Region "Function Print"
    Private Sub Print(_iReturn As Byte)
        ' All three pickers must validate. The first one that returns False cancels the report
        ' before any parameter is set or the procedure is called.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_AssetListed1.DataSave() Then Exit Sub
        '
        With ParaFR
            .ModuleID = "FA"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            '
            .BranchID = AP_Branch1.Text
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .AccountID = AP_AcctListed1.Text
            .EntryID = AP_AssetListed1.Text
            '
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode (2) sends IsReturn as True. Print (1) and pivot (3) send False.
            .IsReturn = _iReturn = 2
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 0
            '
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed1.TextSelected + AP_AssetListed1.TextSelected 'Text Tìm kiếm
        End With
        DataDetail = New DataTable
        ' RunSP returns False only when the call throws or yields Nothing; the exception
        ' message is shown to the user.
        If Not RunSP() Then Exit Sub
        ' Mode 2 binds DataDetail to the grid. Mode 3 opens a pivot over a table. Any other value,
        ' including 1, goes to the report viewer with ParaFR.
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to give the grid room. With an empty
                ' result, it stays visible so the user can change the filters.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                Dim vPivot As New FR.FR_clsPivot
                With vPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A name containing "_frm", for example "FA_frmDepreciation", becomes
                    ' "FA_rptDepreciation". A name without "_frm" is left unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" + Libs.JS_Common.JS_OutputName + "_FA_tmpDepreciation2]"
                End With
                FR.MenuFR.PivotShow(vPivot)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region

#Region "Function StoredProcedure"
    Public Function RunSP() As Boolean
        Dim vReturn As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "FA_rptDepreciation"
                .SqlParaClear()
                ' Parameters are added by name, and the selected asset travels as @AssetID from
                ' ParaFR.EntryID.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@AssetID", ParaFR.EntryID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' Any non-Nothing table counts as success, including one with zero rows.
            If Not DataDetail Is Nothing Then vReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return vReturn
    End Function
#End Region

#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = "CLA4"
            ' Limits the account list to unlocked, non-parent accounts that start with 21 but not
            ' 214. For example, 2112 passes, while 2141 and a parent account 211 are excluded.
            .Except = "((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '21%') AND (AccountID NOT LIKE '214%'))"
        End With
        With AP_AssetListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "FL"
            .FilterID = "FL"
        End With
        '
        AP_PeriodList1.DataLoad()
        '
        Grid()
        ' The button handlers are attached here rather than declared with Handles, so the buttons
        ' act only after the layout has been built.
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a multi-click on a data row. Negative row handles are skipped.
        If e.Clicks > 1 AndAlso Not e.RowHandle < 0 Then
            ' This overwrites the shared ParaFR with grid mode and the clicked AssetID. The next
            ' Print resets both from the controls.
            ParaFR.iReturn = 2
            ParaFR.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "AssetID")
            FA_Menu.FA_Ledger(ParaFR)
        End If
    End Sub
#End Region
End Class
