' Builds a manufacturing-order schedule report. The user picks filters and a date range, and the
' code validates and saves them, then copies them into ParaFR. It then runs the MM_rptMOschd
' stored procedure and shows the result as a printed report, a pivot, or a banded grid with one
' column per day. Me_Load must run Grid once before any printing, because DateCol later refills
' the shared date band and records OverDueCol. The cell-drawing handler reads OverDueCol to colour
' overdue cells. Option Compare Text makes the string Select Case matches below case-insensitive.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraBars.Docking
Imports System.Drawing

Public Class MM_rptMOschd
    ''' <summary>
    ''' Shared band: Grid places it among the other bands, and DateCol clears and refills its
    ''' columns on every grid run.
    ''' </summary>
    Private Property grdBandDate As New JS_HeaderBand
    ''' <summary>
    ''' Holds the procedure's result; Print replaces it before each run, and the grid binds to it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Public so that a caller can preset it and set IsThrilldown before the form is activated;
    ''' Print overwrites most of it from the controls.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Name of the first date column, the day before Date1; it stays empty until DateCol has run.
    ''' </summary>
    Private Property OverDueCol As String = ""
#Region "Functions/Procedures"
    ''' <summary>
    ''' Restores the saved column layout for this menu, then groups the restored columns into
    ''' captioned bands, ordered by VisibleIndex 2 to 5.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim grd As New Welvotro.Libs.JS_BandedLayout
        With grd
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-created from the data only when the saved layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40
        End With
        ' Without saved columns only the date band, which DateCol fills, is added.
        If dgbGrid.Columns.Count <= 0 Then dgbGrid.Bands.Add(grdBandDate) : Exit Sub

        Dim grd1 As New JS_HeaderBand
        With grd1
            .Caption = "Tình trạng"
            .VisibleIndex = 2
            ' Each lookup by field name expects that column to exist in the saved layout.
            .Columns.Add(dgbGrid.Columns("DevDate"))
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MO"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MF"))
            .Columns.Add(dgbGrid.Columns("QtyUM1RM"))
        End With

        With grdBandDate
            .Caption = "Lịch triển khai"
            .VisibleIndex = 3
        End With

        Dim grd2 As New JS_HeaderBand
        With grd2
            .Caption = "Đơn hàng"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        Dim grd3 As New JS_HeaderBand
        With grd3
            .Caption = "Thông tin thêm"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("MODate"))
        End With

        dgbGrid.BandFixed.Caption = "Lệnh SX/GC"
        dgbGrid.BandScroll.Caption = "Sản phẩm sản xuất"
        dgbGrid.Bands.Add(grd1)
        dgbGrid.Bands.Add(grdBandDate)
        dgbGrid.Bands.Add(grd2)
        dgbGrid.Bands.Add(grd3)

        dgbGrid.BestFitColumns()
      
    End Sub
    ''' <summary>
    ''' Rebuilds the daily columns for the current period, starting one day early. For example, with
    ''' Date1 on the 10th, the first column is for the 9th and is captioned as overdue.
    ''' </summary>
    Private Sub DateCol()
        Dim grd As New Welvotro.Libs.JS_BandedLayout
        With grd
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .BandDate = grdBandDate
        End With

        Dim DateAvai As Date
        grdBandDate.Columns.Clear()
        DateAvai = DateAdd(DateInterval.Day, -1, AP_PeriodDate1.Date1)
        OverDueCol = JS_Date2Col(DateAvai)
        ' Passes the range from DateAvai to Date2 with decimal unbound columns; the caption line
        ' after it relies on this call having created the column named OverDueCol.
        grd.DateColAdd(DateAvai, AP_PeriodDate1.Date2, False, UnboundColumnType.Decimal, "Q", -1, -1, True)
        dgbGrid.Columns(OverDueCol).Caption = "Trễ hẹn"

    End Sub
    ''' <summary>
    ''' Returns False after showing an alert. With the defaults Date1 = today and Date2 = today +
    ''' 10, both checks pass.
    ''' </summary>
    Private Function BefPrint() As Boolean
        Dim S As Long
        ' Negative when Date2 is before today; for example, Date2 yesterday gives -1 and is
        ' rejected.
        S = DateDiff(DateInterval.Day, Today, AP_PeriodDate1.Date2)
        If S < 0 Then
            JS_ShowAlert(Me, "Lịch in phải sau ngày hiện tại.", "Thông báo . . .")
            Return False
        End If
        ' Counts days from Date1 to Date2; a span of 31 is rejected, and a span of exactly 30 is
        ' allowed.
        S = DateDiff(DateInterval.Day, AP_PeriodDate1.Date1, AP_PeriodDate1.Date2)
        If S > 30 Then
            JS_ShowAlert(Me, "Anh/Chị chỉ có thể in lịch nhận hàng trong vòng 30 ngày, kể từ hôm nay.", "Thông báo . . .")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' _iReturn selects the output: 2 for the grid, 3 for the pivot, and any other value for the
    ''' printed report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not BefPrint() Then Exit Sub
        ' Each filter control must save successfully, in this order; the first failure stops the
        ' whole run before ParaFR is touched.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_SOListed1.DataSave() Then Exit Sub
        If Not AP_MPListed1.DataSave() Then Exit Sub
        If Not AP_MOListed1.DataSave() Then Exit Sub
        If Not AP_ObjListed1.DataSave() Then Exit Sub
        If Not AP_StageList1.DataSave() Then Exit Sub
        If Not AP_RootListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        If Not AP_Creator1.DataSave() Then Exit Sub


        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is sent empty, while IsBranch still comes from the branch control.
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
            ' True only on the grid path.
            .IsReturn = (_iReturn = 2)
            .IsChecked = False
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = 0
            .iReport = optTrans.Value
            ' Joins the selected text of each filter control into one string for the report.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected & AP_MOListed1.TextSelected & AP_StageList1.TextSelected & AP_RootListed1.TextSelected & AP_ItemListed1.TextSelected & AP_Creator1.TextSelected
        End With

        ' Reset first, so that an exception inside RunSP leaves an empty table rather than the
        ' previous run's rows.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                'Grid
                DateCol()
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                'Hiển thị tùy chọn
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the options panel hides to give the grid room; with no rows, it stays
                ' open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If

            Case 3
                'Pivot
                Dim js_pivot As New FR_clsPivot
                With js_pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Swaps "_frm" for "_rpt" in the form name, ignoring case; for example,
                    ' "XX_frmYY" becomes "XX_rptYY".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt", , , CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table whose name includes JS_OutputName, the same value RunSP passes
                    ' as @OutputName, so the pivot sees what the procedure just wrote.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMOschd2]"
                End With
                MenuFR.PivotShow(js_pivot)

            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
        

    End Sub
    Function RunSP() As Boolean
        ' Any exception is shown and gives False. True only when a table came back.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOschd"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)

                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' The root-item filter is sent as @RItemID and the finished-item filter as
                ' @FItemID.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemID)
                ' The transaction-type choice from optTrans goes in as @iTrans.
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            JS_ShowAlert(Me, ex.Message, "Thông báo . . .")
        End Try
    End Function
#End Region

#Region "Control Process"
    ''' <summary>
    ''' Drill-down entry: when a caller has prefilled ParaFR and set IsThrilldown, the filters are
    ''' copied back into the controls and the report runs at once. Only the branch, period, SO, MO,
    ''' MP and optTrans values are restored; the other filters keep their current contents.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not ParaFR.IsThrilldown Then Exit Sub
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_SOListed1.Text = ParaFR.SOID
        AP_MOListed1.Text = ParaFR.MOID
        AP_MPListed1.Text = ParaFR.MPID
        optTrans.Value = ParaFR.iReport

        ' Cleared before Print so that later activations of the form do not run the report again.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub
    ''' <summary>
    ''' Gives every list control the session, menu, list and filter IDs, plus an Except expression
    ''' where the list is narrowed. It then sets the default period and builds the grid before
    ''' wiring the print bar.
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
        End With

        With AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MO"
            .Listed.FilterID = "MO"
            .Listed.Except = ""
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        With AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
        End With

        With AP_RootListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIF"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
      
        AP_PeriodDate1.DataLoad()
        ' Date1 = today and Date2 = today + 10 give a 10-day span, which passes BefPrint.
        AP_PeriodDate1.Date1 = Today
        AP_PeriodDate1.Date2 = DateAdd(DateInterval.Day, 10, Today)

        Grid()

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
    Private Sub dgbGrid_RowCellClick(ByVal sender As System.Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double-click opens an entry; the click event is read through MouseEventArgs to
        ' get the click count.
        If CType(e, System.Windows.Forms.MouseEventArgs).Clicks <= 1 Then Exit Sub
        ' Negative handles belong to non-data rows, such as group rows, which have no entry to
        ' open.
        If e.RowHandle < 0 Then Exit Sub
        Dim MA As New JS_MenuAllow
        With MA
            Select Case e.Column.FieldName
                Case "SOID"
                    .MenuID = "SO"
                    .EntryID = CType(dgbGrid.GetRowCellValue(e.RowHandle, "SOID"), String)
                Case "MPID"
                    .MenuID = "MP"
                    .EntryID = CType(dgbGrid.GetRowCellValue(e.RowHandle, "MPID"), String)
                ' Any other column opens the row's own MOID under the menu named by its TransID.
                Case Else
                    .MenuID = CType(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"), String)
                    .EntryID = CType(dgbGrid.GetRowCellValue(e.RowHandle, "MOID"), String)
            End Select
        End With
        AP_Menu.MenuMdi(MA)
    End Sub
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As System.Object, ByVal e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        ' Matches on the column's Name, not its FieldName.
        Select Case e.Column.Name
            Case "DueDate"
                Dim DRV As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                Dim Dif As Long
                ' Rows with no remaining quantity are never highlighted.
                If DRV("QtyUM1RM") <= 0 Then Exit Sub
                ' For example, a due date of yesterday gives Dif = -1, and the cell turns tomato
                ' red.
                Dif = DateDiff(DateInterval.Day, Today, CType(DRV("DueDate"), DateTime))
                If Dif < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            ' The whole overdue column is coloured for every row that still has quantity
            ' remaining.
            Case OverDueCol
                Dim DRV As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If DRV("QtyUM1RM") <= 0 Then Exit Sub
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato

        End Select

    End Sub


#End Region

End Class
