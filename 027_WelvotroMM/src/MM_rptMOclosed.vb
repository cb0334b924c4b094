' Builds a report of production orders from filter pickers and shows it as a banded grid, a pivot
' view or a printed report. Load sets up the pickers, builds the grid bands and wires the
' print-bar buttons to Print with mode 1, 2 or 3. Print checks each picker, copies the filters
' into ParaFR and calls RunSP, which passes ParaFR to the stored procedure and fills DataDetail.
' Activated replays a drill-down by copying ParaFR back into the pickers and calling Print(2).
' ParaFR is state shared by Print, RunSP and the pivot setup.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Public Class MM_rptMOclosed
    ''' <summary>
    ''' Loads the saved column layout for this menu, then groups the loaded columns into named
    ''' header bands; column lookups are by field name.
    ''' </summary>
    Private Sub Grid()
        'Grid
        dgcGrid.Dock = DockStyle.Fill
        Dim BandedLayout As New JS_BandedLayout
        With BandedLayout
            .GridID = Me.MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-created from the data source only when the saved layout supplied
            ' none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no layout columns there is nothing for the band lookups below to find, so band
        ' setup waits until a layout exists.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' VisibleIndex values 2 to 7 order the six added bands left to right.
        Dim bandItem As New JS_HeaderBand
        With bandItem
            .Caption = "Mặt hàng"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("ItemID"))
            .Columns.Add(dgbGrid.Columns("ItemName1"))
            .Columns.Add(dgbGrid.Columns("ColorID"))
            .Columns.Add(dgbGrid.Columns("SizeID"))
        End With

        Dim bandUM1 As New JS_HeaderBand
        With bandUM1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1N"))
            .Columns.Add(dgbGrid.Columns("QtyUM1R"))
            .Columns.Add(dgbGrid.Columns("QtyUM1D"))
        End With

        Dim bandUM2 As New JS_HeaderBand
        With bandUM2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2N"))
            .Columns.Add(dgbGrid.Columns("QtyUM2R"))
            .Columns.Add(dgbGrid.Columns("QtyUM2D"))
        End With

        Dim bandUM3 As New JS_HeaderBand
        With bandUM3
            .Caption = "Đơn vị tính 3"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("UM3Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM3N"))
            .Columns.Add(dgbGrid.Columns("QtyUM3R"))
            .Columns.Add(dgbGrid.Columns("QtyUM3D"))
        End With

        Dim bandMO As New JS_HeaderBand
        With bandMO
            .Caption = "Thông tin LSX/ĐGC"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("OrderDate"))
            .Columns.Add(dgbGrid.Columns("Memo1"))
            .Columns.Add(dgbGrid.Columns("StageID"))
        End With

        Dim bandRoot As New JS_HeaderBand
        With bandRoot
            .Caption = "Thông tin Đơn hàng"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        ' The fixed and scroll bands come from the layout object; only their captions are set
        ' here.
        dgbGrid.BandFixed.Caption = "Lệnh SX/GC"
        dgbGrid.BandScroll.Caption = "Sản phẩm"

        dgbGrid.Bands.Add(bandItem)
        dgbGrid.Bands.Add(bandUM1)
        dgbGrid.Bands.Add(bandUM2)
        dgbGrid.Bands.Add(bandUM3)
        dgbGrid.Bands.Add(bandMO)
        dgbGrid.Bands.Add(bandRoot)

        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' _iReturn picks the output: 1 prints, 2 fills the grid, 3 opens a pivot; the print-bar
    ''' handlers are the callers.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' An order picker text of 12 or more characters forces the order filter option to 0 before
        ' it is copied into iFilter below.
        If AP_MOListed1.Text.Length >= 12 Then optMO.Value = 0
        ' Each picker must save its selection; the first one that fails stops Print before any
        ' query runs.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_MPListed1.DataSave Then Exit Sub
        If Not AP_MOListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_StageList1.DataSave Then Exit Sub
        If Not AP_RootListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .StageID = AP_StageList1.Text
            .ProductID = AP_RootListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode and reaches the procedure as @IsReturn.
            .IsReturn = IIf(_iReturn = 2, True, False)
            .IsChecked = optMO.IsChecked
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0
            .iFilter = optMO.Value
            .iReport = optTrans.Value
            ' The filter summary joins each picker's selected text in this fixed order; it is not
            ' the order of the DataSave checks above.
            .OptionText = AP_Branch1.TextSelected _
                & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected _
                & AP_MPListed1.TextSelected & AP_MOListed1.TextSelected _
                & AP_StageList1.TextSelected _
                & AP_RootListed1.TextSelected & AP_ItemListed1.TextSelected _
                & AP_Creator1.TextSelected
        End With

        'Chay thu tuc lay DL
        DataDetail = New DataTable
        ' DataDetail is replaced first; if RunSP fails, the grid keeps the table it was bound to
        ' before.
        If Not RunSP() Then Exit Sub     'Kiem tra xem co chay procedure khong?

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to give the grid room; with none, it
                ' stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim pivotInfo As New FR_clsPivot
                With pivotInfo
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name swaps "_frm" for "_rpt" in the form name, so "AB_frmX"
                    ' gives "AB_rptX"; a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot queries a table whose name is built from JS_OutputName, the same
                    ' value RunSP sends as @OutputName; it does not use DataDetail.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMOclosed]"
                End With
                PivotShow(pivotInfo)
            Case Else
                ' Mode 1 and any other value send ParaFR to the report viewer.
                ReportShow(ParaFR)
        End Select
    End Sub

    ' RunSP
    Function RunSP() As Boolean
        ' Returns True only when the call yields a table; any exception is shown in a message box
        ' and leaves False.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOclosed"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' The ParaFR names differ from the procedure's: ProductID goes to @RItemID, ItemID
                ' to @FItemID, iFilter to @iMO and iReport to @iTrans.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' An empty table still counts as success; only Nothing fails.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Runs on every activation but acts only when a caller has set IsThrilldown on ParaFR.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Only branch, period, sales order, order, plan and filter option are restored; the other
        ' pickers keep their current values.
        If Not ParaFR.IsThrilldown Then Exit Sub
        With ParaFR
            AP_Branch1.Text = .BranchID
            AP_Branch1.IsBranch = .IsBranch
            AP_PeriodDate1.PeriodID = .PeriodID
            AP_PeriodDate1.Date1 = .Date1
            AP_PeriodDate1.Date2 = .Date2
            AP_SOListed1.Text = .SOID
            AP_MOListed1.Text = .MOID
            AP_MPListed1.Text = .MPID
            optMO.Value = .iFilter
            ' The flag is cleared before Print so that later activations do not run the query
            ' again.
            .IsThrilldown = False
        End With
        Print(2)
    End Sub

    ''' <summary>
    ''' Every picker gets the session, menu, list and filter IDs; Except adds a row-filter
    ''' expression in the form of a SQL predicate.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        'Listted
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_SOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = "(iSOType>0)"
        End With
        With AP_MPListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "MP"
            .FilterID = "MP"
        End With
        With AP_MOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "MO"
            .FilterID = "MO"
            .Except = ""
        End With
        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With
        With AP_StageList1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLXMS"
            .FilterID = "CLXMS"
        End With
        ' Both item pickers share FilterID "CLI" but use different lists; the second one also
        ' excludes iItem 9.
        With AP_RootListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLIR"
            .FilterID = "CLI"
            .Except = "(iItem IN (7,8))"
        End With
        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLIF"
            .FilterID = "CLI"
            .Except = "(iItem IN (7,8,9))"
        End With
        With AP_Creator1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "ADU"
            .FilterID = "ADU"
        End With

        ' The period control is loaded before Grid so dates are ready when Print reads them.
        AP_PeriodDate1.DataLoad()

        Grid()

        ' The handlers are attached once here, so each button press calls Print once.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Holds the last procedure result; Print replaces it on each run.
    ''' </summary>
    Private Property DataDetail As New DataTable
#Region "Khai bao bien man hinh"
    ''' <summary>
    ''' Each form starts with its own parameter object; the public setter lets a caller hand in one
    ''' that is already filled, as a drill-down into Activated needs.
    ''' </summary>
    Private _ParaFR As New JS_ParaFR
    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal value As JS_ParaFR)
            _ParaFR = value
        End Set
    End Property
#End Region
End Class
