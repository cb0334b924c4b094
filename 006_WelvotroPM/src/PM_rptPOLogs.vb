' Filters, runs and displays a purchase-order log report. On load the form sets up each filter
' picker and builds a banded grid from a saved layout, and the print bar routes into Print with
' mode 1 (report), 2 (grid) or 3 (pivot). Print checks every picker, copies their values into
' ParaFR, runs the PM_rptPOLogs stored procedure through RunSP into DataDetail, then sends the
' result to the grid, pivot viewer or report viewer. ParaFR is shared state: a caller can preset
' it with IsThrilldown, and the next activation copies it into the controls and calls Print
' itself. Option Compare Text makes the Select Case column-name matches below case-insensitive.
Option Compare Text

Public Class PM_rptPOLogs
    Inherits Libs.JS_Form

#Region "Properties"
    ''' <summary>
    ''' Holds the table returned by RunSP. Only the grid path binds it; the report reads ParaFR and
    ''' the pivot queries a server table.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Public so a caller can preset filters and drilldown values before activation. Print
    ''' overwrites most fields on each run, and RunSP takes every procedure parameter from it.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
#End Region

#Region "Grid"
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        'Layout
        Dim _Layout As New Libs.JS_BandLayout
        ' The saved layout is keyed by the menu ID, so each menu entry that opens this form keeps
        ' its own column setup.
        With _Layout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated only when the saved layout supplied none. The bands below look
            ' their columns up by field name, so they are built only from saved columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no saved columns the bands would have nothing to hold, so band building is skipped.
        ' The print-status default below is still applied.
        If dgbGrid.Columns.Count <= 0 Then GoTo PrintStatus

        'Đơn vị tính giao dịch
        Dim _bdCaptionUM As New Libs.JS_HeaderBand
        With _bdCaptionUM
            .Caption = "ĐVT giao dịch"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UMName"))
            .Columns.Add(dgbGrid.Columns("QtyUM"))
        End With

        'Đơn vị tính chuẩn
        Dim _bdCaptionUM1 As New Libs.JS_HeaderBand
        With _bdCaptionUM1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
        End With
        'Đơn vị tính quy đổi 1
        Dim _bdCaptionUM2 As New Libs.JS_HeaderBand
        With _bdCaptionUM2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
        End With

        'Value
        Dim _bdCaptionValue As New Libs.JS_HeaderBand
        With _bdCaptionValue
            .Caption = "Giá trị"
            .VisibleIndex = 5
            .Visible = Not AP.AP_Shared.DefaultPM.IsOnlyQty
            .Columns.Add(dgbGrid.Columns("BaseAmtBefVat"))
            .Columns.Add(dgbGrid.Columns("BaseAmtVat"))
            .Columns.Add(dgbGrid.Columns("BaseAmtAftVat"))
        End With

        'Thông tin khác
        Dim _bdCaptionOrther As New Libs.JS_HeaderBand
        With _bdCaptionOrther
            .Caption = "Thông tin khác"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("TransID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("DocumentDate"))
            .Columns.Add(dgbGrid.Columns("Memo1"))
            .Columns.Add(dgbGrid.Columns("ItemGrpID"))
            .Columns.Add(dgbGrid.Columns("PODate"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("PRID"))
            .Columns.Add(dgbGrid.Columns("CreatorID"))
            .Columns.Add(dgbGrid.Columns("CreatedDate"))
        End With

        ' Band index 1 is the second band from the saved layout. The new bands follow it with
        ' visible indexes 2 to 6.
        dgbGrid.Bands(1).Caption = "Mặt hàng"
        dgbGrid.Bands.Add(_bdCaptionUM)
        dgbGrid.Bands.Add(_bdCaptionUM1)
        dgbGrid.Bands.Add(_bdCaptionUM2)
        ' When the setup is quantity-only, the value band is never added, so its amount columns
        ' stay out of the band list.
        If _bdCaptionValue.Visible Then dgbGrid.Bands.Add(_bdCaptionValue)
        dgbGrid.Bands.Add(_bdCaptionOrther)

PrintStatus:
        ' Both paths reach this point, including the one that skips the bands. The PO filter
        ' option therefore starts from the framework's print status for TransID "PO".
        Dim cls As New AP.AP_clsFramework With {.TransID = "PO"}
        cls.DataLoad()
        optPO.Value = cls.vPrintStatus
    End Sub
#End Region

#Region "Print"
    Private Sub Print(ByVal _iReturn As Byte)
        'Bắt buộc nhập
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_MPListed1.DataSave Then Exit Sub
        If Not AP_PRListed1.DataSave Then Exit Sub
        If Not AP_Object1.DataSave Then Exit Sub
        If Not AP_CreatorList.DataSave Then Exit Sub
        If Not AP_POListed1.DataSave Then Exit Sub
        If Not AP_RItemListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_PRListed1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            ' AccountID and EntryID both take the PR picker text. RunSP sends EntryID as @PRID.
            .EntryID = AP_PRListed1.Text
            .ObjectID = AP_Object1.Text
            .CreatorID = AP_CreatorList.Text
            .POID = AP_POListed1.Text
            .ProductID = AP_RItemListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for mode 2, so print and pivot both send False to the procedure. For
            ' example, Print(3) evaluates 3 = 2 and gives False.
            .IsReturn = _iReturn = 2 '1:Print, 2:Grid
            .CanPrt = MenuAllow.IsPrt
            ' The two option groups reach the procedure as @iPO and @iObject.
            .iFilter = optPO.Value
            .iReport = optObj.Value
            .iData = 1
            ' The selection texts are joined in the same order in which the pickers are checked
            ' above.
            .OptionText = AP_Branch1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected & AP_PRListed1.TextSelected & AP_Object1.TextSelected &
                AP_CreatorList.TextSelected & AP_POListed1.TextSelected & AP_RItemListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With

        'Thực hiện Store tạo bảng DataTable
        DataDetail = New DataTable
        ' The procedure runs for every mode, pivot included. On failure RunSP has already shown
        ' the error, so nothing is displayed.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2 'Return Gird
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows are found, the filter panel auto-hides to free space. With none it
                ' stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 'Return Pivot
                Dim _pivot As New FR.FR_clsPivot
                With _pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The file name is derived from the form name. For example, "PM_frmPOLogs"
                    ' becomes "PM_rptPOLogs", and a name without "_frm" passes through unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP sends as @OutputName.
                    ' For example, an output name "ABC" gives [zABC_PM_tmpPOLogs2].
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_PM_tmpPOLogs2]"
                End With
                FR.FR_MenuFR.PivotShow(_pivot)
            Case Else
                ' Mode 1 and any other value go to the report viewer with the filled ParaFR.
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the server call yields a table. An exception is shown in a message box and
    ''' returns False, leaving DataDetail as it was before the call.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Result As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPOLogs"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@PRID", ParaFR.EntryID)
                .SqlParaAdd("@POID", ParaFR.POID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iPO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            ' An empty table still counts as success. The grid path handles zero rows by keeping
            ' the filter panel open.
            If Not DataDetail Is Nothing Then _Result = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Result
    End Function

#End Region

#Region "Events"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus. The flag is cleared before Print,
        ' otherwise every reactivation would rerun the drilldown.
        If ParaFR.IsThrilldown Then
            AP_Branch1.Text = ParaFR.BranchID
            AP_Branch1.IsBranch = ParaFR.IsBranch
            AP_PeriodDate1.PeriodID = ParaFR.PeriodID
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2
            AP_POListed1.Text = ParaFR.POID
            ' CByte raises an exception when the stored value does not fit in 0 to 255.
            optPO.Value = CByte(ParaFR.iFilter)
            optObj.Value = CByte(ParaFR.iReport)
            ParaFR.IsThrilldown = False

            ' iReturn selects the display mode the same way the print-bar handlers do: 1 report, 2
            ' grid, 3 pivot.
            Print(CByte(ParaFR.iReturn))
        End If
    End Sub

    ''' <summary>
    ''' Every picker gets the session ID from ParaFR and the menu ID from MenuAllow before the grid
    ''' is built and the print-bar handlers are attached.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        'Đơn hàng
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = ""
        End With

        'Kế hoạch triển khai
        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
            .Listed.Except = ""
        End With

        'Yêu cầu mua hàng
        With AP_PRListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PR"
            .Listed.FilterID = "PR"
            .Listed.Except = ""
        End With

        'Đơn đặt hàng
        With AP_POListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PO"
            .Listed.FilterID = "PO"
            ' Except holds a condition text per picker: "(IsParent=0)" here, "(IsVendor=1)" for
            ' objects and "(IsLocked=0)" for creators. SO, MP and PR set it empty, while the
            ' branch, item, colour and size pickers leave it unset.
            .Listed.Except = "(IsParent=0)"
        End With

        'Nhà cung cấp
        With AP_Object1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsVendor=1)"
        End With
        With AP_CreatorList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With

        'Mặt hàng đơn hàng
        With AP_RItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            ' The ordered-item picker lists from CLIR but uses the CLI filter ID, the same one as
            ' the item picker below.
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' The colour and size pickers are shown only when the setup enables them. Print still
            ' validates and reads them when hidden.
            .Visible = Libs.JS_Common.JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = Libs.JS_Common.JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()
        Grid()
        ' Each print-bar button maps to one Print mode: 1 report, 2 grid, 3 pivot.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1) 'Return Print
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2) 'Return Grid
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3) 'Return PivotTable
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks on data rows respond. Group rows have negative handles and are
        ' ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim MenuTmp As New Libs.JS_MenuAllow
            Select Case e.Column.Name
                Case "OrderID"
                    With MenuTmp
                        ' A click on the OrderID cell opens that order under the PO menu. Any
                        ' other column opens the row's own document, with the menu taken from the
                        ' row's TransID and the entry from DocumentID.
                        .MenuID = "PO"
                        .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "OrderID"))
                    End With
                Case Else
                    With MenuTmp
                        .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                        .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
                    End With
            End Select
            AP.AP_Menu.MenuMdi(MenuTmp)
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, _
        ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are group rows, which have no DataRow to read.
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim parentRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows whose progress is 99 or more stay uncoloured, whatever their date.
                If parentRow("ProgrPO") >= 99 Then Exit Sub
                ' DateDiff counts days from today to DevDate, so a negative result means the date
                ' has passed. A DevDate two days ago gives -2 and the cell is painted tomato,
                ' while today gives 0 and the cell stays plain.
                If DateDiff(DateInterval.Day, Today, CDate(parentRow("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub

#End Region
End Class
