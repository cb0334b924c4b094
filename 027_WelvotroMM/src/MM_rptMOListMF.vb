' Runs a filtered production-order listing and shows the result as a printed report, a banded grid
' or a pivot, depending on the mode passed to Print. Print copies the filter pickers into ParaFR,
' then RunSP sends those values to a stored procedure and stores the returned table in DataDetail.
' Me_Load must configure the pickers, build the grid and attach the print-bar handlers before any
' Print call. Me_Activated replays a drill-down request that was stored in ParaFR. A double-click
' on a grid row opens the source entry through AP_Menu. Option Compare Text makes the string
' Select Case in the row-click handler case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP

Public Class MM_rptMOListMF

#Region "Biến nội bộ"

#End Region

#Region "Thuộc tính"
    ''' <summary>
    ''' Holds the last result of RunSP. Grid mode binds it directly, while the report and pivot
    ''' modes work only from ParaFR and the output table.
    ''' </summary>
    Private Property DataDetail() As New DataTable
    ''' <summary>
    ''' Carries the filters between Print, RunSP and the report viewer. Another caller can also
    ''' preset it for a drill-down that Me_Activated replays.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#End Region

#Region "Grid"
    ''' <summary>
    ''' Applies the saved banded layout for this menu. It groups columns into bands only when the
    ''' layout has already supplied columns.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim oLayout As New JS_BandedLayout : With oLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' When the layout leaves no columns, auto-populate is switched on, so the first data
            ' binding in Print creates them.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The band code below looks up columns by field name, so it can only run once those
        ' columns exist.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim bandSL As New JS_HeaderBand : With bandSL
            .Caption = "Số lượng SX/GC"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
        End With

        Dim bandMO As New JS_HeaderBand : With bandMO
            .Caption = "Thông tin lệnh"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("MODate"))
            .Columns.Add(dgbGrid.Columns("TransID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("StageName1"))
        End With

        Dim bandSO As New JS_HeaderBand : With bandSO
            .Caption = "Thông tin đơn hàng"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SODate"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Sản phẩm"

        ' The three extra bands are added in the order set by VisibleIndex 2, 3 and 4.
        dgbGrid.Bands.Add(bandSL)
        dgbGrid.Bands.Add(bandMO)
        dgbGrid.Bands.Add(bandSO)

        dgbGrid.BestFitColumns()
    End Sub
#End Region

#Region "Print"
    ''' <summary>
    ''' The mode selects the output: 1 from ClickPrint shows the report, 2 shows the grid, 3 shows
    ''' the pivot, and any other value falls through to the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' When the MO picker text has 12 or more characters, the filter option is forced to 0
        ' before its value is copied into iFilter below.
        If AP_MOListed1.Text.Length >= 12 Then optMO.Value = 0
        ' AndAlso stops at the first picker whose DataSave returns False, so later pickers are not
        ' saved and nothing runs.
        If Not (AP_Branch1.DataSave AndAlso AP_SOListed1.DataSave AndAlso AP_MPListed1.DataSave _
            AndAlso AP_MOListed1.DataSave AndAlso AP_ObjListed1.DataSave _
            AndAlso AP_StageList1.DataSave AndAlso AP_RootListed1.DataSave AndAlso _
            AP_ProductListed1.DataSave AndAlso AP_Creator1.DataSave) Then
            Exit Sub
        End If

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .StageID = AP_StageList1.Text
            .ProductID = AP_RootListed1.Text
            .ItemID = AP_ProductListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' The return flag is set only in grid mode, and RunSP passes it on as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .IsChecked = optMO.IsChecked
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optMO.Value
            .iReport = optTrans.Value
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected & _
                AP_MOListed1.TextSelected & AP_StageList1.TextSelected & AP_RootListed1.TextSelected & AP_ProductListed1.TextSelected & _
                AP_Creator1.TextSelected
        End With

        ' Reset here so a failed run does not leave the previous result in place.
        DataDetail = New DataTable
        If Not (RunSP()) Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel is auto-hidden only when rows came back. An empty result keeps
                ' the panel visible.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim oFR As New FR_clsPivot : With oFR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Replaces every "_frm" in the form name, ignoring case, so a name such as
                    ' "MM_frmX" gives the pivot file "MM_rptX".
                    .PivotFile = Replace(Name, "_frm", "_rpt", 1, -1, CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP sends as
                    ' @OutputName. For example, "ABC" gives [zABC_MM_tmpMOListMF2]. The pivot
                    ' therefore depends on RunSP having just run, which Print guarantees.
                    .PivotStr = "SELECT * FROM [" & "z" & JS_OutputName & "_MM_tmpMOListMF2" & "]"
                End With
                MenuFR.PivotShow(oFR)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region

#Region "RunSP"
    ''' <summary>
    ''' Returns True only when a table comes back. Any exception is shown to the user and yields
    ''' False, so Print stops.
    ''' </summary>
    Function RunSP() As Boolean
        Dim bRunSQL As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOListMF"
                ' Clears the parameters of any earlier command so they do not pile up across runs.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' The root-item picker value goes to @RItemID and the product picker value goes to
                ' @FItemID.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemID)
                ' The MO option becomes @iMO and the transaction option becomes @iTrans.
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If Not (DataDetail Is Nothing) Then bRunSQL = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSQL
    End Function
#End Region

#Region "Form"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The form can be activated many times, but it only acts when a drill-down has been
        ' requested.
        If Not (ParaFR.IsThrilldown) Then Exit Sub
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2

        AP_SOListed1.Text = ParaFR.SOID
        AP_MOListed1.Text = ParaFR.MOID
        AP_MPListed1.Text = ParaFR.MPID

        optMO.Value = ParaFR.iFilter
        optMO.IsChecked = ParaFR.IsChecked
        optTrans.Value = ParaFR.iReport

        ' The flag is cleared before Print so that a later activation does not repeat the run.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each picker gets the session, the menu, its list and filter IDs, and where set an
        ' exclusion expression that limits its choices.
        With AP_Branch1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "ADB" : .FilterID = "ADB"
        End With
        With AP_SOListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "SO" : .FilterID = "SO" : .Except = "(iSOType>0)"
        End With
        With AP_MPListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "MP" : .FilterID = "MP"
        End With
        With AP_MOListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "MO" : .FilterID = "MO" : .Except = ""
        End With
        With AP_ObjListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "CLO" : .FilterID = "CLO" : .Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With
        With AP_Creator1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "ADU" : .FilterID = "ADU"
        End With
        With AP_StageList1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "CLXMS" : .FilterID = "CLXMS"
        End With
        With AP_RootListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            ' This picker shares FilterID "CLI" with the product picker but excludes fewer iItem
            ' values: 7 and 8 here, against 7, 8 and 9 there.
            .ListID = "CLIR" : .FilterID = "CLI" : .Except = "(iItem IN (7,8))"
        End With
        With AP_ProductListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "CLIF" : .FilterID = "CLI" : .Except = "(iItem IN (7,8,9))"
        End With

        ' The grid layout is built at load time, before any data exists, so Print only needs to
        ' bind and fit.
        AP_PeriodDate1.DataLoad()
        Grid()

        ' The handlers are attached here, so print-bar clicks do nothing until Load has run.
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
#End Region

#Region "Grid Event"
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks continue, and negative handles such as group rows are ignored.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim oMenu As New JS_MenuAllow : With oMenu
            ' SOID and MPID open fixed menus. MOID takes its menu from the row's TransID. Any
            ' other column opens the TransGA menu with the row's DocumentID.
            Select Case e.Column.FieldName
                Case "SOID"
                    .MenuID = "SO"
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
                Case "MPID"
                    .MenuID = "MP"
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
                Case "MOID"
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MOID")
                Case Else
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransGA")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End Select
        End With
        AP_Menu.MenuMdi(oMenu)
    End Sub

#End Region

End Class
