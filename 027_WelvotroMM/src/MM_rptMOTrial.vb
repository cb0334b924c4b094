' Collects filters for a manufacturing-order trial report, runs the MM_rptMOTrial stored procedure
' with them, and shows the result as a banded grid, a pivot or a printed report. Load configures
' the pickers, builds the grid bands and routes the three print-bar buttons to Print with codes 1,
' 2 and 3. Print checks the pickers, fills ParaFR, and calls RunSP, which refills DataDetail; it
' then dispatches on the code. Activated replays a drill-down by copying ParaFR back into the
' pickers and calling Print. Option Compare Text makes the string comparisons and Select Case
' tests here ignore case.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid

Imports Welvotro
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.CL
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.AD

Public Class MM_rptMOTrial
#Region "Form"
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim objBandGrid As New JS_BandedLayout
        With objBandGrid
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        ' If the grid still has no columns after the layout step, auto-population is switched on
        ' so the first data binding creates them, and the band setup below is skipped, because it
        ' looks columns up by field name.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' The VisibleIndex values 2 to 5 order the four added bands left to right.
        Dim bndMO As New JS_HeaderBand
        With bndMO
            .Caption = "Định mức"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("QtyMOM"))
            .Columns.Add(dgbGrid.Columns("QtyMOF"))
            .Columns.Add(dgbGrid.Columns("QtyMOS"))
            .Columns.Add(dgbGrid.Columns("QtyMOL"))
        End With

        Dim bndMF As New JS_HeaderBand
        With bndMF
            .Caption = "Thực tế"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("QtyMFM"))
            .Columns.Add(dgbGrid.Columns("QtyMFF"))
            .Columns.Add(dgbGrid.Columns("QtyMFS"))
            .Columns.Add(dgbGrid.Columns("QtyMFL"))
        End With

        Dim bndSODetail As New JS_HeaderBand
        With bndSODetail
            .Caption = "Sản phẩm đơn hàng"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        Dim bndOther As New JS_HeaderBand
        With bndOther
            .Caption = "Thông tin thêm"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("OrderDate"))
        End With

        With dgbGrid
            .BandFixed.Caption = "Lệnh SX/GC"
            .BandScroll.Caption = "Sản phẩm sản xuất"
            .Bands.Add(bndMO)
            .Bands.Add(bndMF)
            .Bands.Add(bndSODetail)
            .Bands.Add(bndOther)
            .BestFitColumns()
        End With
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' An MO entry of 12 or more characters forces the option back to 0 before its value is
        ' copied into iFilter.
        If AP_MOListed1.Text.Length >= 12 Then optMO.Value = 0
        ' Each picker must accept its input. The first one that returns False ends Print before
        ' ParaFR is touched, and the pickers after it are not checked.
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
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is always blank here; only IsBranch carries the branch choice.
            .BranchID = ""
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .StageID = AP_StageList1.Text
            .ProductID = AP_RootListed1.Text
            .ItemID = AP_ItemListed1.Text
            .EntryID = AP_UMList1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for grid mode (2), so print and pivot send False to the
            ' procedure.
            .IsReturn = _iReturn = 2
            .IsChecked = optMO.IsChecked
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optMO.Value
            .iReport = optTrans.Value
            ' The caption text joins the selections of nine pickers in this fixed order. The
            ' period and unit pickers are not part of it.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected & AP_MOListed1.TextSelected & AP_StageList1.TextSelected & AP_RootListed1.TextSelected & AP_ItemListed1.TextSelected & AP_Creator1.TextSelected
        End With

        ' Clearing DataDetail first means a failed run never leaves an earlier result in place for
        ' the grid.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2 'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid
                ' With rows present the filter panel auto-hides. On an empty result it stays open
                ' so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3 'Pivot
                Dim FRPivot As New FR.FR_clsPivot
                With FRPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named MM_frmMOTrial gives the pivot file name
                    ' MM_rptMOTrial.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMOTrialF]"
                End With

                MenuFR.PivotShow(FRPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOTrial"
                ' The parameter list is cleared and rebuilt on every run.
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
                .SqlParaAdd("@UMID", ParaFR.EntryID)
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "Me"
    ''' <summary>
    ''' Acts only when a caller has set IsThrilldown. The flag is cleared before Print, so later
    ''' activations do not rerun the report, even if this Print stopped early.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown = False Then Exit Sub
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_SOListed1.Text = ParaFR.SOID
        AP_MOListed1.Text = ParaFR.MOID
        AP_MPListed1.Text = ParaFR.MPID

        ' CByte raises an overflow error if a stored value is outside 0 to 255.
        optMO.Value = CByte(ParaFR.iFilter)
        optMO.IsChecked = ParaFR.IsChecked
        optTrans.Value = CByte(ParaFR.iReport)

        ParaFR.IsThrilldown = False
        Print(CByte(ParaFR.iReturn))
    End Sub

    ''' <summary>
    ''' Each picker gets the session, menu, list and filter IDs. Except holds a filter expression
    ''' that limits the entries offered. The root and item pickers share the filter ID CLI but use
    ''' different lists and exclusions. The handlers are attached here, once per load.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        AP_PeriodDate1.DataLoad()

        ' The unit picker defaults to KG, which RunSP sends as @UMID.
        AP_UMList1.Text = "KG"
        Grid()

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
    ''' Reacts only to a double click on a data row, since negative handles are not data rows. The
    ''' local MenuAllow hides the form's field of the same name. A SOID cell opens entry SO, a MPID
    ''' cell opens entry MP, and any other cell opens the menu named by the row's TransID with its
    ''' MOID.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim MenuAllow As New JS_MenuAllow

        Select Case e.Column.FieldName
            Case "SOID"
                MenuAllow.MenuID = "SO"
                MenuAllow.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
            Case "MPID"
                MenuAllow.MenuID = "MP"
                MenuAllow.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
            Case Else
                MenuAllow.MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                MenuAllow.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MOID")
        End Select

        AP_Menu.MenuMdi(MenuAllow)
    End Sub

    ''' <summary>
    ''' Tests the column's Name, not its FieldName. A DevDate cell turns tomato when QtyUM1OR is
    ''' above 1 and the date is past. For example, yesterday gives a DateDiff of -1, so the cell is
    ''' coloured. A QtyUM1OR of 1 or less is never coloured.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim dRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If dRow("QtyUM1OR") <= 1 Then Exit Sub

                If DateDiff(DateInterval.Day, Today, CDate(dRow("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Holds the last procedure result; grid mode binds to it directly.
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' Public so a caller can fill it before activation for a drill-down. SessionID is read from it
    ''' in Load and RunSP but never assigned in this class.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
#End Region
End Class
