' Collects report filters from a set of list controls into ParaFR, runs the stored procedure
' MM_rptMOTrialF to fill DataDetail, and then shows the result in one of three ways chosen by the
' print bar button. The modes are the banded grid (2), a pivot over an output table (3), or the
' report viewer fed from ParaFR (any other value). Load configures the list controls, builds the
' grid bands and only then wires the buttons to Print. Activated replays a drilldown request
' stored in ParaFR by pushing its values back into the controls before calling Print. With Option
' Compare Text, string matches such as the Select Case on field names ignore case.
Option Compare Text
Imports Welvotro.Libs
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Imports Welvotro.AP
Imports System.Windows.Forms
Public Class MM_rptMOTrialF
    ''' <summary>
    ''' Applies the saved banded layout keyed on the menu ID. If that leaves no columns,
    ''' auto-population is switched on and the method stops, because the bands below need the named
    ''' columns to exist.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim LayoutFix As New JS_BandedLayout
        With LayoutFix
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Four extra bands group unit 1, unit 2, order product and extra info columns;
        ' VisibleIndex 2 to 5 orders them left to right.
        Dim lv1 As New JS_HeaderBand
        With lv1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("FUMID1"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MO"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MT"))
            .Columns.Add(dgbGrid.Columns("QtyUM1OR"))
        End With

        Dim lv2 As New JS_HeaderBand
        With lv2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("FUMID2"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MO"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MT"))
            .Columns.Add(dgbGrid.Columns("QtyUM2OR"))
        End With

        Dim lv3 As New JS_HeaderBand
        With lv3
            .Caption = "Sản phẩm đơn hàng"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        Dim lv4 As New JS_HeaderBand
        With lv4
            .Caption = "Thông tin thêm"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("StageName1"))
            .Columns.Add(dgbGrid.Columns("MODate"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("CreatorID"))
        End With

        dgbGrid.BandFixed.Caption = "Lệnh sản xuất"
        dgbGrid.BandScroll.Caption = "Sản phẩm sản xuất"
        dgbGrid.Bands.Add(lv1)
        dgbGrid.Bands.Add(lv2)
        dgbGrid.Bands.Add(lv3)
        dgbGrid.Bands.Add(lv4)
        dgbGrid.BestFitColumns()
    End Sub

#Region "Property"
    ''' <summary>
    ''' Replaced on each Print and filled by RunSP; it is bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared between Print (writes it), RunSP (reads it), the report viewer and Me_Activated
    ''' (reads it back for a drilldown).
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region
#Region "Read Data"
    ''' <summary>
    ''' _iReturn comes from the print bar: 1 for ClickPrint, 2 for ClickGrid, 3 for ClickPivot.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Once the order list text is 12 or more characters long, the optMO choice is forced to 0
        ' before it is copied into iFilter.
        If AP_MOListed1.Text.Length >= 12 Then
            optMO.Value = 0
        End If
        ' Each list control must save its selection; the first one that returns False ends Print
        ' before ParaFR is filled or the procedure runs.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave() = False Then Exit Sub
        If AP_MPListed1.DataSave() = False Then Exit Sub
        If AP_MOListed1.DataSave() = False Then Exit Sub
        If AP_ObjListed1.DataSave() = False Then Exit Sub
        If AP_StageList1.DataSave = False Then Exit Sub
        If AP_RootListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_Creator1.DataSave = False Then Exit Sub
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
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch

            ' IsReturn is True only in grid mode; the report and pivot modes send False.
            .IsReturn = CBool(_iReturn = 2)
            .IsChecked = optMO.IsChecked

            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optMO.Value
            .iReport = optTrans.Value
            ' Joins the selected-text summaries in a fixed order (branch, object, SO, MP, MO,
            ' stage, root, item, creator), which differs from the DataSave order above.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SOListed1.TextSelected _
                    + AP_MPListed1.TextSelected + AP_MOListed1.TextSelected + AP_StageList1.TextSelected _
                    + AP_RootListed1.TextSelected + AP_ItemListed1.TextSelected + AP_Creator1.TextSelected
        End With
        ' A fresh empty table is set first, so if RunSP throws before assigning, DataDetail holds
        ' no rows from an earlier run.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                Me.dgbGrid.ExpandAllGroups()
                Me.dgbGrid.BestFitColumns()
                ' ExpandAllGroups runs before BestFitColumns so widths are measured with grouped
                ' rows open, then the grid tab is brought forward.
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to give the grid room. With no rows, it
                ' stays visible.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim oPivot As New Welvotro.FR.FR_clsPivot

                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt"; a name
                    ' without "_frm" passes through unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from the same JS_OutputName that
                    ' RunSP sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_MM_tmpMOTrialF2]"
                End With
                Welvotro.FR.MenuFR.PivotShow(oPivot)
            Case Else
                ' Mode 1 and any other value hand ParaFR to the report viewer; DataDetail is not
                ' used on this path.
                Welvotro.FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Returns True only when the procedure hands back a table. Any exception is shown to the
    ''' user and gives False, so Print stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Parameter names differ from ParaFR fields: ProductID goes as @RItemID, ItemID as
        ' @FItemID, iFilter as @iMO, iReport as @iTrans and IsChecked as @IsBal.
        Dim bRunSP As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOTrialF"
                ' JS_SVR is reached through JS_Common rather than held by the form, so earlier
                ' parameters are cleared before this call's list is built.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBal", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            ' A table that comes back as Nothing also yields False, even without an exception.
            If DataDetail IsNot Nothing Then bRunSP = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSP
    End Function
#End Region
#Region "Form"
    ''' <summary>
    ''' Runs on every activation but acts only when ParaFR.IsThrilldown is set. It restores branch,
    ''' period, SO, MO, MP and the two option groups; the object, stage, product, item and creator
    ''' lists keep their current values. The flag is cleared before Print, so activations caused by
    ''' windows Print opens do not repeat the run.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If ParaFR.IsThrilldown = False Then Exit Sub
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
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub
    ''' <summary>
    ''' Each list control gets the session, menu, list and filter IDs, and Except adds a row filter
    ''' expression. The root and item lists share FilterID "CLI" but use different ListIDs and
    ''' Except sets.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With Me.AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(iSOType>0)"
        End With
        With Me.AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
        End With
        With Me.AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MO"
            .Listed.FilterID = "MO"
            .Listed.Except = ""
        End With
        With Me.AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With

        With Me.AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
        End With
        With Me.AP_RootListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        With Me.AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIF"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        With Me.AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With
        ' Period dates and the grid layout are prepared before the print bar handlers are
        ' attached, so a button can reach Print only after the lists are configured.
        AP_PeriodDate1.DataLoad()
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
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double or higher clicks on data rows act; negative row handles such as group rows
        ' are ignored.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim oMenu As New Welvotro.Libs.JS_MenuAllow
        With oMenu
            ' The SOID and MPID columns open the SO or MP menu for that row's value; any other
            ' column opens the menu named by the row's TransID with its MOID as the entry.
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
        AP_Menu.MenuMdi(oMenu)

    End Sub
    ''' <summary>
    ''' Matches on the column Name, not its FieldName, and only the DevDate column is painted.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim oRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows whose QtyUM1OR is 1 or less keep the default look.
                If oRow("QtyUM1OR") <= 1 Then Exit Sub
                ' iDay counts days from today to DevDate: a DevDate three days ago gives -3 and
                ' turns the cell Tomato, while today gives 0 and leaves it unchanged. Both
                ' BackColor and BackColor2 are set so the fill is one solid color.
                Dim iDay As Long = DateDiff(DateInterval.Day, Today, oRow("DevDate"))
                If iDay < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
#End Region
End Class
