' A report screen for production plan progress. It gathers filters from list pickers and a period,
' and runs a stored procedure that fills per-user output tables. It then shows the result in one
' of three ways: as a master-detail grid, as a pivot, or through the report viewer. Load sets up
' the pickers and lays out both grid views before any data exists. Each print bar button calls
' Print with mode 1, 2 or 3. Print must fill ParaFR before RunSP reads it, and RunSP must finish
' before the output tables are queried.
Option Compare Text
Imports Welvotro.FR
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class MM_rptMPProgr
    ''' <summary>
    ''' Built anew by GridData for each grid run: it holds DataList as table 0 and DetailList as
    ''' table 1, linked by GroupID.
    ''' </summary>
    Private Property MasterSet As DataSet
    ''' <summary>
    ''' Master rows returned directly by the stored procedure; Print replaces it with an empty table
    ''' before each run.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Detail rows read back from the third per-user output table after the procedure has filled
    ''' it.
    ''' </summary>
    Private Property DetailList As New DataTable
    ''' <summary>
    ''' Shared parameters: Print fills it, RunSP and the report viewer read it, and another form may
    ''' preset it (IsThrilldown, iReturn, filters) to trigger a drill-down on activation.
    ''' </summary>
    Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' The saved layout for this menu is applied first. Columns are generated automatically only
    ''' when that layout produced none; otherwise the bands take its columns by name.
    ''' </summary>
    Private Sub Grid1()
        ' The master grid fills the form area; the filter panel docks beside it.
        dgcGrid.Dock = DockStyle.Fill

        Dim objBanded As New JS_BandedLayout
        With objBanded
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid1
            .Layout()
        End With

        With dgbGrid1
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no saved columns the bands are skipped, so auto-populated columns appear unbanded
        ' once data is bound.
        If dgbGrid1.Columns.Count <= 0 Then Exit Sub

        ' Bands pick existing columns by field name and sit at visible positions 2 to 4, each
        ' grouping one unit of measure's quantities or the planned product keys.
        Dim band1 As New JS_HeaderBand
        With band1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid1.Columns("UMID1"))
            .Columns.Add(dgbGrid1.Columns("QtyUM1RQ"))
            .Columns.Add(dgbGrid1.Columns("QtyUM1BA"))
            .Columns.Add(dgbGrid1.Columns("QtyUM1MP"))
            .Columns.Add(dgbGrid1.Columns("QtyUM1OD"))
            .Columns.Add(dgbGrid1.Columns("QtyUM1WD"))
            .Columns.Add(dgbGrid1.Columns("QtyUM1WR"))
        End With
        Dim band2 As New JS_HeaderBand
        With band2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid1.Columns("UMID2"))
            .Columns.Add(dgbGrid1.Columns("QtyUM2RQ"))
            .Columns.Add(dgbGrid1.Columns("QtyUM2BA"))
            .Columns.Add(dgbGrid1.Columns("QtyUM2MP"))
            .Columns.Add(dgbGrid1.Columns("QtyUM2OD"))
            .Columns.Add(dgbGrid1.Columns("QtyUM2WD"))
            .Columns.Add(dgbGrid1.Columns("QtyUM2WR"))
        End With
        Dim band3 As New JS_HeaderBand
        With band3
            .Caption = "Sản phẩm lập kế hoạch"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid1.Columns("RItemID"))
            .Columns.Add(dgbGrid1.Columns("RColorID"))
            .Columns.Add(dgbGrid1.Columns("RSizeID"))
        End With

        ' Bands are added only after their columns are assigned, then widths are fitted to the
        ' captions.
        dgbGrid1.Bands.Add(band1)
        dgbGrid1.Bands.Add(band2)
        dgbGrid1.Bands.Add(band3)
        dgbGrid1.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Mirrors Grid1 for the detail view, but its layout is stored under the menu ID with "D"
    ''' appended, so menu "X" keeps master layout "X" and detail layout "XD" apart.
    ''' </summary>
    Private Sub Grid2()

        Dim objBanded As New JS_BandedLayout
        With objBanded
            .GridID = MenuAllow.MenuID & "D"
            .BandedGrid = dgbGrid2
            .Layout()
        End With

        With dgbGrid2
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' As in Grid1, bands are built only when the saved detail layout supplied columns.
        If dgbGrid2.Columns.Count <= 0 Then Exit Sub

        Dim band1 As New JS_HeaderBand
        With band1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid2.Columns("UMID1"))
            .Columns.Add(dgbGrid2.Columns("QtyUM1RQ"))
            .Columns.Add(dgbGrid2.Columns("QtyUM1BA"))
            .Columns.Add(dgbGrid2.Columns("QtyUM1MP"))
            .Columns.Add(dgbGrid2.Columns("QtyUM1OD"))
            .Columns.Add(dgbGrid2.Columns("QtyUM1WD"))
            .Columns.Add(dgbGrid2.Columns("QtyUM1WR"))
        End With
        Dim band2 As New JS_HeaderBand
        With band2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid2.Columns("UMID2"))
            .Columns.Add(dgbGrid2.Columns("QtyUM2RQ"))
            .Columns.Add(dgbGrid2.Columns("QtyUM2BA"))
            .Columns.Add(dgbGrid2.Columns("QtyUM2MP"))
            .Columns.Add(dgbGrid2.Columns("QtyUM2OD"))
            .Columns.Add(dgbGrid2.Columns("QtyUM2WD"))
            .Columns.Add(dgbGrid2.Columns("QtyUM2WR"))
        End With
        Dim band3 As New JS_HeaderBand
        With band3
            .Caption = "Sản phẩm lập kế hoạch"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid2.Columns("RItemID"))
            .Columns.Add(dgbGrid2.Columns("RColorID"))
            .Columns.Add(dgbGrid2.Columns("RSizeID"))
        End With

        dgbGrid2.Bands.Add(band1)
        dgbGrid2.Bands.Add(band2)
        dgbGrid2.Bands.Add(band3)
        dgbGrid2.BestFitColumns()
    End Sub
    ''' <summary>
    ''' _iReturn selects the output: 2 shows the grid, 3 opens a pivot, and 1 or any other value
    ''' goes to the report viewer.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must save its selection before parameters are read; the first one that fails
        ' stops the whole print.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_MPListed1.DataSave Then Exit Sub
        If Not AP_ItemRoot1.DataSave Then Exit Sub
        If Not AP_ItemGrp.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub

        With ParaFR
            .iReport = optReport.Value
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID & "." & .iReport.ToString
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' Branch filtering is carried by IsBranch and by the branch text in OptionText, not by
            ' BranchID.
            .BranchID = ""
            .SOID = AP_SOListed1.Text
            .MOID = AP_MPListed1.Text
            .CreatorID = AP_Creator1.Text
            .ProductID = AP_ItemRoot1.Text
            .ItemGrpID = AP_ItemGrp.Text
            .ItemID = AP_ItemListed1.Text
            .IsChecked = optMP.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets IsReturn, which RunSP passes on as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = optMP.Value
            ' Concatenates every picker's selected-value text into one string that travels with
            ' the parameters.
            .OptionText = AP_Branch1.TextSelected _
                                & AP_SOListed1.TextSelected _
                                & AP_MPListed1.TextSelected _
                                & AP_ItemRoot1.TextSelected _
                                & AP_ItemGrp.TextSelected _
                                & AP_ItemListed1.TextSelected _
                                & AP_Creator1.TextSelected
        End With

        ' Cleared first so that a failed run does not leave the previous master rows in place.
        DataList = New DataTable
        ' The procedure must succeed before this query, because it fills the per-user tables read
        ' below.
        If Not RunSP() Then Exit Sub
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' The table name is built from JS_OutputName, so output name "abc" reads
            ' [zabc_MM_tmpMPProgr3].
            .SqlText = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMPProgr3]"
            .SqlParaClear()
            DetailList = .ReturnDataTable
        End With

        Select Case _iReturn
            Case 2
                GridData()
                ' With rows present, the filter panel auto-hides to leave room for the grid; with
                ' none it stays open so the filters can be changed.
                If dgbGrid1.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim objClass = New FR_clsPivot
                With objClass
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name, with "_frm" replaced by
                    ' "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot runs its own query on the second output table, not on DetailList.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMPprogr2]"
                End With
                MenuFR.PivotShow(objClass)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Runs the stored procedure that fills the per-user output tables that Print and the pivot
    ''' read afterwards. It returns True only when a table comes back. Any exception is shown to the
    ''' user and makes it return False, so the caller stops.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMPprogr"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                ' The MOID parameter is the production plan ID, so it goes to @MPID; below,
                ' iFilter feeds @iMP and IsChecked feeds @IsBal.
                .SqlParaAdd("@MPID", ParaFR.MOID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMP", ParaFR.iFilter)
                .SqlParaAdd("@IsBal", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' A missing table leaves the function's initial False as the result.
            If DataList Is Nothing Then Exit Function
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' A new DataSet is needed each time because a DataTable can belong to only one DataSet; Print
    ''' supplies fresh tables before every grid run.
    ''' </summary>
    Private Sub GridData()
        MasterSet = New DataSet
        With MasterSet
            .Tables.Clear()
            .Tables.Add(DataList)
            .Tables.Add(DetailList)
            .Relations.Clear()
        End With

        'Specify the columns to link the tables in this relationship. 
        Dim keyColumn As DataColumn = MasterSet.Tables(0).Columns("GroupID")
        ' Both tables must carry a GroupID column for the relation to be built.
        Dim foreignKeyColumn As DataColumn = MasterSet.Tables(1).Columns("GroupID")

        'Create a DataRelation to link the two tables on GroupID.
        MasterSet.Relations.Add("MPDetail", keyColumn, foreignKeyColumn)
        dgcGrid.DataSource = MasterSet.Tables(0)
        ' Forces the grid to bind now so its level tree can be checked against the relation name.
        dgcGrid.ForceInitialize()

        ' The node name must equal the relation name "MPDetail" so detail rows use dgbGrid2; the
        ' check stops repeated grid runs from adding it twice.
        If dgcGrid.LevelTree.Nodes("MPDetail") Is Nothing Then
            dgcGrid.LevelTree.Nodes.Add("MPDetail", dgbGrid2)
        End If

        dgbGrid1.ViewCaption = "Chi tiết"

        dgbGrid1.BestFitColumns()
        dgbGrid2.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Acts only when another form has preset ParaFR for a drill-down, copying its period, order
    ''' and plan filters into the pickers.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not ParaFR.IsThrilldown Then Exit Sub
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' "<Listed>" markers in the passed IDs become the "%" wildcard in the pickers.
        AP_SOListed1.Text = Replace(ParaFR.SOID, "<Listed>", "%")
        AP_MPListed1.Text = Replace(ParaFR.MOID, "<Listed>", "%")
        optReport.Value = 1
        optMP.Value = ParaFR.iFilter
        optMP.IsChecked = ParaFR.IsChecked
        ' The flag is reset before Print so that later activations do not rerun the report.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub

    ''' <summary>
    ''' Each picker gets the session, the menu and its list and filter IDs; Except adds a fixed
    ''' condition, for example limiting products to iItem 7 or 8.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(iSOType>0)"
        End With
        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
            .Listed.Except = ""
        End With
        With AP_ItemRoot1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        With AP_ItemGrp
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
        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        ' Both grids are laid out once at load; GridData later only rebinds data.
        AP_PeriodDate1.DataLoad()
        Grid1()
        Grid2()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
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


    ''' <summary>
    ''' A double-click on a data row opens the source document: the SOID column opens the sales
    ''' order, and any other column opens the production plan by MPID.
    ''' </summary>
    Private Sub dgbGrid1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid1.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        ' Negative handles are group or special rows with no data row behind them.
        If e.RowHandle < 0 Then Exit Sub

        Dim obj As New JS_MenuAllow
        With obj
            If e.Column.FieldName.Equals("SOID") Then
                .MenuID = "SO"
                .EntryID = dgbGrid1.GetRowCellValue(e.RowHandle, "SOID")
            Else
                .MenuID = "MP"
                .EntryID = dgbGrid1.GetRowCellValue(e.RowHandle, "MPID")
            End If
        End With
        MenuMdi(obj)
    End Sub
    ''' <summary>
    ''' The detail view's context menu is handled by its own MenuShowing routine.
    ''' </summary>
    Private Sub dgbGrid2_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles dgbGrid2.PopupMenuShowing
        dgbGrid2.MenuShowing(e)
    End Sub

    ''' <summary>
    ''' Expanded detail rows are clones of dgbGrid2, so fitting dgbGrid2 itself would not resize
    ''' them; the clone for this row is fetched and fitted.
    ''' </summary>
    Private Sub dgbGrid1_MasterRowExpanded(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomMasterRowEventArgs) Handles dgbGrid1.MasterRowExpanded
        Dim childView As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView = dgbGrid1.GetDetailView(e.RowHandle, e.RelationIndex)
        childView.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Paints overdue delivery dates in tomato: a date two days ago gives a DateDiff of -2 and is
    ''' colored, while today gives 0 and is not.
    ''' </summary>
    Private Sub dgbGrid1_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid1.CustomDrawCell
        If e.Column Is Nothing Then
            Exit Sub
        End If
        If e.RowHandle < 0 Then Exit Sub
        Dim row As DataRow
        row = dgbGrid1.GetDataRow(e.RowHandle)
        ' Matching is on the column's Name, not its FieldName.
        Select Case e.Column.Name
            Case "DevDateSO"
                If row("DevDateSO") Is DBNull.Value Then Exit Sub
                ' A sales order date is colored only when the row has a non-empty SODRowID.
                If row("SODRowID").Equals("") Then Exit Sub
                If DateDiff(DateInterval.Day, Today, CDate(e.CellValue)) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            Case "DevDateMP"
                ' Plan dates have no such row check, only the null test.
                If row("DevDateMP") Is DBNull.Value Then Exit Sub
                If DateDiff(DateInterval.Day, Today, CDate(e.CellValue)) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            Case Else
        End Select
    End Sub
End Class
