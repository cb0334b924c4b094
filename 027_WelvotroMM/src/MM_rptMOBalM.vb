' Builds a banded-grid report of leftover material quantities for production orders from filter
' controls, a stored procedure and a print bar. Load configures each list control's source and
' filters, builds the grid bands from a saved layout, and wires the print bar's three buttons to
' Print with modes 1, 2 and 3. Print saves every filter, copies the filters into ParaFR, and has
' RunSP fill DataDetail. It then shows DataDetail in the grid, opens a pivot, or shows a report.
' Activated replays a request already stored in ParaFR, and double-clicking a grid row opens the
' source entry in another menu.
Option Compare Text
#Region "Imports"

#End Region
Imports Welvotro.Libs
Public Class MM_rptMOBalM

#Region "Khai báo hằng số"

#End Region

#Region "Các biến toàn cục"
    ''' <summary>
    ''' Holds the table from the latest RunSP. Print replaces it before every run, and only grid
    ''' mode binds it to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
#End Region

#Region "Properties"
    ''' <summary>
    ''' Shared by Print, RunSP and Me_Activated. Print fills it from the controls, and RunSP reads
    ''' it to build the procedure parameters.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

#End Region

#Region "Lưới"
    ''' <summary>
    ''' Phần lưới
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Grid()
        Dim aBand1 As JS_HeaderBand
        Dim aBand2 As JS_HeaderBand
        Dim aBand3 As JS_HeaderBand
        Dim aBand4 As JS_HeaderBand
        Dim aBand5 As JS_HeaderBand
        dgcGrid.Dock = DockStyle.Fill


        ' The saved layout for this menu ID may create the grid columns, so it must run before the
        ' column count is checked below.
        With New Libs.JS_BandedLayout
            .GridID = Me.MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' When the layout gave no columns, the grid builds them from the data source fields
            ' when it is first bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False) ' True: tự động get field trên lưới
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns the field-name lookups below would find nothing, so the custom bands are
        ' skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        'Tùy biến Band 1
        aBand1 = New JS_HeaderBand
        With aBand1
            .Caption = "Số lượng nguyên liệu tồn (dư)"
            ' VisibleIndex values 2 to 6 set the left-to-right order of the five custom bands.
            .VisibleIndex = 2
            ' The bands look up columns by field name, so these names must match columns of the
            ' saved layout.
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1D"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2D"))
        End With

        'Tùy biến Band 2
        aBand2 = New JS_HeaderBand
        With aBand2
            ' This band has no caption and carries only the cost column.
            .Caption = ""
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("CostAmtD"))
        End With

        'Tùy biến Band 3
        aBand3 = New JS_HeaderBand
        With aBand3
            .Caption = "Sản phảm sản xuất"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("StageID"))
            .Columns.Add(dgbGrid.Columns("FItemID"))
            .Columns.Add(dgbGrid.Columns("FItemName1"))
            .Columns.Add(dgbGrid.Columns("FColorID"))
            .Columns.Add(dgbGrid.Columns("FSizeID"))
        End With

        'Tùy biến Band 4
        aBand4 = New JS_HeaderBand
        With aBand4
            .Caption = "Đơn hàng"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        'Tùy biến Band 5
        aBand5 = New JS_HeaderBand
        With aBand5
            .Caption = "Thông tin thêm"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        'Tên 2 Band cố đinh
        dgbGrid.BandFixed.Caption = "Lệnh sản xuất"
        dgbGrid.BandScroll.Caption = "Nguyên liệu"

        'Thêm Band tùy biến vào dgbGrid
        dgbGrid.Bands.Add(aBand1)
        dgbGrid.Bands.Add(aBand2)
        dgbGrid.Bands.Add(aBand3)
        dgbGrid.Bands.Add(aBand4)
        dgbGrid.Bands.Add(aBand5)

        ' Runs after the bands are added so the widths fit the final arrangement.
        dgbGrid.BestFitColumns()
    End Sub

#End Region

#Region "Procedure"
    ''' <summary>
    ''' Hàm in
    ''' </summary>
    ''' <param name="_iReturn"></param>
    ''' <remarks></remarks>
    Private Sub Print(ByVal _iReturn As Byte)
        ' _iReturn is 1 for print, 2 for grid and 3 for pivot, as the print bar handlers pass it.
        ' The first filter whose DataSave returns False stops Print before ParaFR is touched.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_MPListed1.DataSave = False Then Exit Sub
        If AP_MOListed1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_StageList1.DataSave = False Then Exit Sub
        If AP_RootListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_Creator1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' The branch choice travels only through IsBranch, and BranchID is always sent as
            ' empty.
            .BranchID = ""
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .StageID = AP_StageList1.Text
            .ProductID = AP_RootListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode (2). It reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .IsChecked = False
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0
            .iFilter = 0
            ' The option group's value goes to the procedure as @iTrans.
            .iReport = optTrans.Value
            ' Joins the selected-text summary of every filter in a fixed order, with no separator
            ' added here.
            .OptionText = AP_Branch1.TextSelected _
                        & AP_ObjListed1.TextSelected _
                        & AP_SOListed1.TextSelected _
                        & AP_MPListed1.TextSelected _
                        & AP_MOListed1.TextSelected _
                        & AP_StageList1.TextSelected _
                        & AP_RootListed1.TextSelected _
                        & AP_ItemListed1.TextSelected _
                        & AP_Creator1.TextSelected
        End With

        ' On a failed run Print exits at the next line, so the grid keeps its earlier data source.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2  ' Xem lưới
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                'Ẩn Dockpanel1
                If dgbGrid.RowCount > 0 Then
                    ' When there are rows the filter panel is auto-hidden, and when there are none
                    ' it stays visible.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else : DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3  ' Xem Pivot
                Dim aPivot As New FR.FR_clsPivot
                With aPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Replaces only the first "_frm" in the form name, ignoring case. For example,
                    ' "MM_frmMOBalM" becomes "MM_rptMOBalM", and a name without "_frm" is left
                    ' unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt", 1, , CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table whose name carries the same JS_OutputName that RunSP passes as
                    ' @OutputName, so the pivot depends on the run that just succeeded.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_MM_tmpMOBalM2]"
                End With
                FR.MenuFR.PivotShow(aPivot)
            Case Else
                ' Mode 1, and any value other than 2 or 3, shows the report from ParaFR.
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table. Any exception shows its message and
    ''' ends in False, and Print then stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOBalM"
                ' JS_SVR is reached through JS_Common rather than created here, so parameters from
                ' any earlier command are cleared first.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only Date2 is passed to the procedure. Date1 reaches the pivot and the report
                ' only through ParaFR.
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' ProductID maps to @RItemID and ItemID maps to @MItemID.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@MItemID", ParaFR.ItemID)
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "Event"

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires every time the form gains focus, so the work runs only while
        ' IsThrilldown is True.
        If ParaFR.IsThrilldown = False Then Exit Sub
        ' Only the branch, period, SO, MO, MP and report option are restored. The other filters
        ' keep their current values.
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_SOListed1.Text = ParaFR.SOID
        AP_MOListed1.Text = ParaFR.MOID
        AP_MPListed1.Text = ParaFR.MPID
        optTrans.Value = ParaFR.iReport

        ' The flag is cleared before Print. If the form is activated again, for example after
        ' RunSP's error box closes, the request does not run a second time.
        ParaFR.IsThrilldown = False
        ' The stored iReturn picks the mode, just as a print bar click would.
        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            ' Each list control gets the session, the menu, a ListID naming its list and a
            ' FilterID. Some also get an Except filter expression.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(iSOType>0)"
        End With
        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
        End With
        With AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "MO"
            .Listed.FilterID = "MO"
            .Listed.Except = ""
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLO"  'Danh mục đối tượng
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With
        With AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLXMS"    'Danh mục công đoạn
            .Listed.FilterID = "CLXMS"
        End With
        With AP_RootListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLIR"     'Danh mục nhóm hàng thành phẩm
            ' The product-group and material-group lists share FilterID "CLI". They differ by
            ' ListID and by their Except expressions.
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLIM"     'Danh mục nhóm hàng nguyên phụ liệu
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (2,7,9))"
        End With
        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADU"    'Danh mục người dùng
            .Listed.FilterID = "ADU"
        End With

        ' The period control is loaded and the grid is laid out before the print bar handlers are
        ' attached.
        AP_PeriodDate1.DataLoad()
        Grid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

#End Region

#Region "Event Control"
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Responds only to a double-click on a data row. In DevExpress grids, negative row handles
        ' belong to group or special rows.
        If e.Clicks < 2 OrElse e.RowHandle < 0 Then Exit Sub

        Dim aMenuAllow As New Libs.JS_MenuAllow
        With aMenuAllow
            ' A click on the SOID column opens the SO menu at that order, and MPID opens the MP
            ' menu. Any other column opens the menu named by the row's TransID, with the row's
            ' MOID as the entry.
            Select Case e.Column.FieldName
                Case "SOID"
                    .MenuID = "SO"
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
                Case "MPID"
                    .MenuID = "MP"
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
                Case Else
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MOID")
            End Select
        End With
        ' Hands the built menu request to AP_Menu.MenuMdi, which opens the target entry.
        AP.AP_Menu.MenuMdi(aMenuAllow)
    End Sub
#End Region

End Class
