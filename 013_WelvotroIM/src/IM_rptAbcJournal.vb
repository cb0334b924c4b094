' Builds a stock journal report for the items chosen on this form and shows it as a printable
' report, a banded grid or a pivot. Load sets up each filter picker with the session and menu,
' builds the grid bands once, and routes the three print bar buttons into Print with modes 1, 2
' and 3. Print checks every picker, copies the filters into the shared ParaFR object and calls
' RunSP, which sends those values to the stored procedure and fills DataDetail. Activation replays
' a drill-down request held in ParaFR, and a double click on a grid row opens a menu named by that
' row.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class IM_rptAbcJournal
    ''' <summary>
    ''' Holds the last procedure result. Print replaces it with an empty table before each run, and
    ''' only grid mode binds it to the control.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Shared parameter set. Print fills it from the pickers, RunSP reads it for the procedure
    ''' parameters, and the report view receives it whole while the pivot takes only its dates. A
    ''' caller can preload it with IsThrilldown set so that Activated replays a report.
    ''' </summary>
    Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Lays out the banded grid once at load. The saved layout for this menu is applied first, and
    ''' then the named columns are grouped under header bands. Every dgbGrid.Columns lookup below
    ''' expects the layout to have created that column.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        ' Tạo định dạng lưới
        Dim bandlayout As New JS_BandedLayout
        With bandlayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' When the layout supplied no columns, the grid builds its own from the data source.
            ' The band setup below is then skipped, since none of the named columns exist yet.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            If .Columns.Count <= 0 Then Exit Sub
            ' With the quantity-only default, the two cost amount columns are hidden but are still
            ' placed in their bands.
            If AP_Shared.DefaultIM.IsOnlyQty = True Then
                .Columns("BCostAmt").Visible = False
                .Columns("CCostAmt").Visible = False
            End If
        End With

        ' Add Band (Mặt hàng)
        Dim bandItem As New JS_HeaderBand
        With bandItem
            .Caption = "Mặt hàng"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("ItemID"))
            .Columns.Add(dgbGrid.Columns("ItemName1"))
            .Columns.Add(dgbGrid.Columns("ColorID"))
            .Columns.Add(dgbGrid.Columns("SizeID"))
            .Columns.Add(dgbGrid.Columns("AbcID"))
        End With
        ' The unit 1 band splits into three children: the unit name, receipts (quantity and cost)
        ' and issues (quantity and cost). Units 2 and 3 below carry only the name and the two
        ' quantities.
        Dim band1 As New JS_HeaderBand, band11 As New JS_HeaderBand, band12 As New JS_HeaderBand, band13 As New JS_HeaderBand
        With band1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Children.Add(band11)
            .Children.Add(band12)
            .Children.Add(band13)
        End With
        With band11
            .Caption = ""
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UM1Name"))
        End With
        With band12
            .Caption = "Nhập"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM1"))
            .Columns.Add(dgbGrid.Columns("BCostAmt"))
        End With
        With band13
            .Caption = "Xuất"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("CQtyUM1"))
            .Columns.Add(dgbGrid.Columns("CCostAmt"))
        End With

        ' Band Đơn vị tính 2
        Dim band2 As New JS_HeaderBand, band21 As New JS_HeaderBand, band23 As New JS_HeaderBand
        With band2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Children.Add(band21)
            .Children.Add(band23)
        End With
        With band21
            .Caption = ""
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UM2Name"))
        End With
        With band23
            .Caption = "Số lượng"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM2"))
            .Columns.Add(dgbGrid.Columns("CQtyUM2"))
        End With

        ' Band Đơn vị tính 3
        Dim band3 As New JS_HeaderBand, band31 As New JS_HeaderBand, band33 As New JS_HeaderBand
        With band3
            .Caption = "Đơn vị tính 3"
            .VisibleIndex = 5
            .Children.Add(band31)
            .Children.Add(band33)
        End With
        With band31
            .Caption = ""
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UM3Name"))
        End With
        With band33
            .Caption = "Số lượng"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BQtyUM3"))
            .Columns.Add(dgbGrid.Columns("CQtyUM3"))
        End With

        ' Add Band (Thông tin khác)
        Dim band4 As New JS_HeaderBand
        With band4
            .Caption = "Thông tin khác"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("ObjectID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("IEModeName1"))
            .Columns.Add(dgbGrid.Columns("Memo1"))
        End With

        ' Add Band vào lưới
        With dgbGrid
            ' The fixed and scrolling bands are only renamed here. The five new bands are added
            ' after them, and the columns are sized to their content.
            .BandFixed.Caption = "Chứng từ"
            .BandScroll.Caption = "Kho - Vị trí"
            .Bands.Add(bandItem)
            .Bands.Add(band1)
            .Bands.Add(band2)
            .Bands.Add(band3)
            .Bands.Add(band4)
            .BestFitColumns()
        End With
    End Sub
    ''' <summary>
    ''' Mode 1 opens the printable report, 2 binds the result to the grid and 3 opens a pivot; any
    ''' other value falls to the report case. Each picker's DataSave must return True or nothing
    ''' runs, and the query always runs before the chosen view is shown.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjList1.DataSave Then Exit Sub
        If Not AP_IEModeList1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_AbcList1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' ReportID joins the menu and the report option, so menu M with option 2 gives "M.2".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            ' Tham số thời gian
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' Tham số lọc
            .BranchID = AP_Branch1.Text
            .EntryID = AP_IEModeList1.Text
            .ObjectID = AP_ObjList1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_AbcList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' Color and size are not read from any control on this form and are fixed to "%".
            ' IsChecked is always False here.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sends IsReturn True to the procedure; print and pivot runs send
            ' False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' Option string
            .OptionText = AP_Branch1.TextSelected + AP_ObjList1.TextSelected + AP_IEModeList1.TextSelected + AP_AcctListed1.TextSelected + AP_StoreListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected + AP_AbcList1.TextSelected
        End With

        ' Starting from an empty table means a failed run never leaves the previous result in
        ' DataDetail.
        DataDetail = New DataTable
        ' RunSP shows the error in a message, so a failed query just stops here.
        If Not RunSP() Then Exit Sub

        Select Case (_iReturn)
            Case 2      ' Xem Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows came back, giving the grid room. It stays
                ' open on an empty result so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3      ' Xem Pivot
                Dim pivot As New FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is derived from the form name; for example, a form named
                    ' X_frmY gives X_rptY.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name includes the same JS_OutputName that was
                    ' sent to the procedure as @OutputName, so the two must stay in step.
                    ' DataDetail itself is not used in this mode.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmpAbcJournal2]"
                End With
                MenuFR.PivotShow(pivot)
            Case Else   ' Xem in
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Runs the report procedure with the current ParaFR values and stores the returned table in
    ''' DataDetail. It returns True only when a table comes back. Any exception is shown in a
    ''' critical message box and yields False, so callers need no handler of their own.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptAbcJournal"
                ' Clearing first keeps parameters from an earlier call on the common JS_SVR object
                ' out of this one.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                ' Several names differ from the procedure's: EntryID feeds @IEModeID, AccountID
                ' feeds @IvmAcctID and LocalID feeds @AbcID. BranchID, PeriodID, ColorID and
                ' SizeID are not sent; only IsBranch is.
                .SqlParaAdd("@IEModeID", ParaFR.EntryID)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@AbcID", ParaFR.LocalID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                Me.DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
    '' ------------------------- Event of form -----------------------------------------------
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A caller drilling into this report sets IsThrilldown along with filled parameters. The
        ' values are copied into the pickers, with the "<Listed>" marker turned into "%" (an
        ' ObjectID of "<Listed>" shows as "%"), and the report then runs at once.
        If ParaFR.IsThrilldown = True Then
            ' The report option is raised to at least 3, so an incoming 1 or 2 shows as 3.
            If ParaFR.iReport < 3 Then ParaFR.iReport = 3
            AP_iData1.Value = ParaFR.iData
            AP_Option2Chk1.ValueGrp = ParaFR.iReport
            AP_Branch1.Text = ParaFR.BranchID
            AP_Branch1.IsBranch = ParaFR.IsBranch
            AP_PeriodDate1.PeriodID = ParaFR.PeriodID
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2
            AP_ObjList1.Text = Replace(ParaFR.ObjectID, "<Listed>", "%")
            AP_IEModeList1.Text = Replace(ParaFR.EntryID, "<Listed>", "%")
            AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
            AP_StoreListed1.Text = Replace(ParaFR.StoreID, "<Listed>", "%")
            AP_AbcList1.Text = Replace(ParaFR.LocalID, "<Listed>", "%")
            AP_ItemGrpListed1.Text = Replace(ParaFR.ItemGrpID, "<Listed>", "%")
            AP_ItemListed1.Text = Replace(ParaFR.ItemID, "<Listed>", "%")
            ' The flag is cleared before Print, so later activations do not repeat the drill-down,
            ' even after a failed run.
            ParaFR.IsThrilldown = False

            ' ParaFR.iReturn picks the view. Print then rebuilds ParaFR from the pickers just
            ' filled, so the drill-down values reach the query through the controls.
            Print(ParaFR.iReturn)
        End If
    End Sub
    ''' <summary>
    ''' Each picker gets the session, this menu and its list and filter ID. Only the account picker
    ''' gets a non-empty Except expression.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' -------------------------------- Thông số ------------------------------------------------
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_ObjList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = ""
        End With

        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
        End With
        With AP_IEModeList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIE"
            .Listed.FilterID = "CLIE"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With
        With AP_AbcList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIA"
            .Listed.FilterID = "CLIA"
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
        ' Period dates are loaded and the grid is built before the print bar handlers are
        ' attached.
        AP_PeriodDate1.DataLoad()
        ' -------------------------------- Lưới ------------------------------------------------
        Grid()

        ' ------------------------------ Sự kiện lưới --------------------------------------
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    ''' <summary>
    ''' Each print bar button maps to one Print mode: print is 1, grid is 2 and pivot is 3.
    ''' </summary>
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
        ' Only double clicks on data rows act; negative row handles, such as group rows, are
        ' ignored.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim menu As New JS_MenuAllow
                With menu
                    ' The target menu comes from the clicked row, not from this form, so rows with
                    ' different TransID values open different menus.
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP_Menu.MenuMdi(menu)

            End If
        End If
    End Sub
End Class
