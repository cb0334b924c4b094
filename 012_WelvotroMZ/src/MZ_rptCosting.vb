' Builds and runs a costing report (a stored procedure called MZ_rptCosting) from a set of filter
' pickers, then shows the result in one of three ways. On load, each picker gets its session, menu
' and list codes, the period control loads, the banded grid is laid out, and the print bar's three
' buttons are wired to Print with modes 1, 2 and 3. Print checks every picker, copies the filters
' into ParaFR, and calls RunSP, which fills DataDetail. Mode 2 binds that table to the grid. Mode
' 3 opens a pivot over a server table named from JS_OutputName, and any other mode opens the
' printed report. Text comparison mode makes the column-name Select Case in CustomDrawCell
' case-insensitive.
Option Compare Text

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_ClsColumns
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Frm

Public Class MZ_rptCosting
    Inherits JS_Form
    ''' <summary>
    ''' Applies the saved band layout for this menu, then groups named columns under three extra
    ''' header bands. It assumes the layout already holds bands 0 and 1 and columns with these field
    ''' names.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim _bandLayout As New JS_BandLayout
        With _bandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns yet there is nothing to place in bands, so the custom bands are skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        Dim _bandSale As New JS_HeaderBand
        With _bandSale
            .Caption = "Chi tiết chi phí"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns.Item("AcctID"))
            .Columns.Add(dgbGrid.Columns.Item("JobID"))
            .Columns.Add(dgbGrid.Columns.Item("CostID"))
        End With
        Dim _bandOrder1 As New JS_HeaderBand
        With _bandOrder1
            .Caption = "Chi phí giá thành"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns.Item("QtyUM1"))
            .Columns.Add(dgbGrid.Columns.Item("QtyUM2"))
            .Columns.Add(dgbGrid.Columns.Item("CostAmt"))
        End With
        Dim _bandOther1 As New JS_HeaderBand
        With _bandOther1
            .Caption = "Thông tin khác"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns.Item("JobName1"))
            .Columns.Add(dgbGrid.Columns.Item("Label"))
        End With
        dgbGrid.Bands(0).Caption = "Mặt hàng"
        dgbGrid.Bands(1).Caption = "Chi tiết mặt hàng"
        dgbGrid.Bands.Add(_bandSale)
        dgbGrid.Bands.Add(_bandOrder1)
        dgbGrid.Bands.Add(_bandOther1)
    End Sub

    ''' <summary>
    ''' Mode 1 prints, 2 fills the grid, and 3 opens the pivot. Any picker whose DataSave returns
    ''' False stops the whole run before the query.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If AP_Branch1.DataSave = False Then Return
        If AP_AcctListed.DataSave = False Then Return
        If AP_JobListed.DataSave = False Then Return
        If AP_ItemGrpListed1.DataSave = False Then Return
        If AP_ItemListed1.DataSave = False Then Return
        If AP_ColorListed1.DataSave = False Then Return
        If AP_SizeListed1.DataSave = False Then Return
        With ParaFR
            .ModuleID = "MZ"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .BranchID = AP_Branch1.Text
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .AccountID = AP_AcctListed.Text
            .JobID = AP_JobListed.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets IsReturn, so the procedure learns whether a row set is wanted
            ' back.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' Joins the selection text of all seven pickers in this fixed order, with no separator
            ' added here.
            .OptionText = AP_Branch1.TextSelected _
                    & AP_AcctListed.TextSelected _
                    & AP_JobListed.TextSelected _
                    & AP_ItemGrpListed1.TextSelected _
                    & AP_ItemListed1.TextSelected _
                    & AP_ColorListed1.TextSelected _
                    & AP_SizeListed1.TextSelected
        End With
        ' Resets the result table before every run, so a new query never shows the previous rows.
        DataDetail = New DataTable
        If RunSP() = False Then Return
        Select Case _iReturn
            Case 2 'Return Lưới
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows come back, the filter panel auto-hides to give the grid room. When the
                ' result is empty, the panel stays open so the filters can be changed.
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
                    ' Derives the pivot file by replacing "_frm" with "_rpt" in the form name. A
                    ' name that has no "_frm" is passed on unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table the procedure is expected to have filled under the same
                    ' JS_OutputName passed as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MZ_tmpCosting2]"
                End With
                FR.FR_MenuFR.PivotShow(_pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Property DataDetail As New DataTable
    Public Property ParaFR As New Libs.JS_ParaFR
    ''' <summary>
    ''' Returns True only when the call completes and yields a table. On an exception it shows the
    ''' message and returns False, so Print stops without displaying anything.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptCosting"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' The procedure receives PeriodID2, not PeriodID. Date1 and Date2 are used only by
                ' the pivot.
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@JobID", ParaFR.JobID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail Is Nothing Then Return False
            RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' The pickers must be configured here before Print reads their DataSave, Text and TextSelected
    ''' values.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_AcctListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Hands this picker an extra filter expression on IsParent and on AccountID beginning
            ' with 62.
            .Listed.Except = "((IsParent=0) AND (AccountID LIKE '62%'))"
        End With
        With AP_JobListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLJ"
            .Listed.FilterID = "CLJ"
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
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' The colour and size pickers are hidden according to setup flags. Print still checks
            ' and reads them either way.
            .Visible = JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With
        AP_PeriodDate1.DataLoad()
        Grid()
        ' The handlers are added in code, so they are attached once per load.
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
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Return
        End If
    End Sub

    ''' <summary>
    ''' Paints DevDate and the two quantity columns tomato for rows that are under 99 percent
    ''' progress and past their date. Other columns and group or header rows (negative handles) are
    ''' left as drawn.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        ' The match uses the column's Name, not its FieldName.
        Select Case e.Column.Name
            Case "DevDate", "QtyUM1RM", "QtyUM2RM"
            Case Else
                Return
        End Select
        Dim dr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
        If dr("ProgPer") >= 99 Then Return
        ' DateDiff counts days from today to DevDate, so a negative result means the date has
        ' passed. For example, with ProgPer 50 and DevDate yesterday, the difference is -1 and the
        ' cell turns red. A row with DevDate today gives 0 and is not coloured.
        If DateDiff(DateInterval.Day, Today, dr("DevDate")) < 0 Then
            e.Appearance.BackColor = Color.Tomato
            e.Appearance.BackColor2 = Color.Tomato
        End If
    End Sub
End Class
