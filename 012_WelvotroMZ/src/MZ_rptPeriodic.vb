' Builds a periodic item report form where the user picks branch, period, item group, item, color
' and size, and then shows the result as a grid, a pivot or a printed report. Each print-bar
' button calls Print with a mode number. Print copies the selections into ParaFR, and RunSP sends
' them to the stored procedure and fills DataDetail. The chosen mode then decides where the data
' goes. Double-clicking a grid row reuses the same ParaFR to open a per-item card, so Print must
' have run first.
Option Compare Text
Imports DevExpress.XtraBars.Docking
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports Welvotro.FR

Public Class MZ_rptPeriodic
    Inherits JS_Form

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Properties"
    ''' <summary>
    ''' Holds the latest stored procedure result. Print replaces it before each run so an earlier
    ''' result is not shown again.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Shared parameter bag: Print fills it, RunSP reads it, and the row double-click changes it.
    ''' SessionID is never set here, so it must come from whoever opens the form.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region "Private Sub"
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        ' The saved layout for this menu is applied first, so the column check below sees whatever
        ' columns that layout created.
        Dim clsBandLayout As New JS_BandLayout
        With clsBandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        clsBandLayout = Nothing

        'Chi tiet
        With dgbGrid
            ' Columns are auto-created from the data only when the layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The header bands need named columns, so they are built only when the layout already
        ' defined columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Groups the first unit's name and cost under one header; the second band does the same
        ' for the second unit.
        Dim bandUC1 As New JS_HeaderBand
        With bandUC1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns.Item("UM1Name"))
            .Columns.Add(dgbGrid.Columns.Item("CostUM1"))
        End With

        Dim bandUC2 As New JS_HeaderBand
        With bandUC2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns.Item("UM2Name"))
            .Columns.Add(dgbGrid.Columns.Item("CostUM2"))
        End With

        ' This assumes the layout has made at least two bands before the new ones are added.
        dgbGrid.Bands(0).Caption = "Kỳ - Mặt hàng"
        dgbGrid.Bands(1).Caption = "Mặt hàng"
        dgbGrid.Bands.Add(bandUC1)
        dgbGrid.Bands.Add(bandUC2)
    End Sub

    ''' <summary>
    ''' _iReturn picks the output: 1 prints the report, 2 fills the grid, 3 opens the pivot. Any
    ''' value other than 2 or 3 falls through to the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)

        ' Each selector must accept its input; if any one fails, nothing is queried.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ColorListed1.DataSave = False Then Exit Sub
        If AP_SizeListed1.DataSave = False Then Exit Sub

        'Thông tin thuộc tính
        With ParaFR
            .ModuleID = "MZ"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option21.Value
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .BranchID = AP_Branch1.Text
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' For example, _iReturn 2 gives IsReturn True, which RunSP passes to the procedure as
            ' @IsReturn.
            .IsReturn = _iReturn = 2
            .iReturn = _iReturn
            .OptionText = AP_Branch1.TextSelected _
            & AP_ItemGrpListed1.TextSelected _
            & AP_ItemListed1.TextSelected _
            & AP_ColorListed1.TextSelected _
            & AP_SizeListed1.TextSelected
        End With

        DataDetail = New Data.DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2 'Xem len luoi
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows come back, the filter panel hides to give the grid room; when the
                ' result is empty, it stays open so the user can change the filters.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If

            Case 3 'Xem Pivot
                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")

                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2

                    ' The pivot reads a table whose name uses the same JS_OutputName that RunSP
                    ' sends as @OutputName, so RunSP must succeed before this query runs.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_MZ_tmpPeriodic2]"
                End With
                FR_MenuFR.PivotShow(clsPivot)

            Case Else
                FR_MenuFR.ReportShow(ParaFR)

        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when the call finishes without an exception and returns a table. Any
    ''' exception is shown to the user and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Return As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptPeriodic"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then _Return = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Return
    End Function
#End Region

#Region "Event"
    ''' <summary>
    ''' Each selector gets its list and filter codes before the period list loads and the grid is
    ''' laid out. The print-bar handlers are attached last, so no button can run Print before the
    ''' selectors are set up.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Mã đơn vị
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        'Mã nhóm mặt hàng
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
            .Listed.Except = "((IsLocked=0) AND (iItem IN (7,8,9)))"
        End With

        'Mã mặt hàng
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "((IsLocked=0) AND (iItem IN (7,8,9)))"
        End With

        'Mã màu
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' The color and size selectors show only when setup enables them; Print still checks
            ' their DataSave when they are hidden.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With

        'Mã size
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With

        AP_PeriodList1.DataLoad()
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
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then 'Nhan chuot 2 lan
            ' Negative handles are not data rows, so double-clicks on them are ignored.
            If e.RowHandle < 0 Then Exit Sub
            ' These assignments stay in ParaFR after the card opens. The next Print overwrites
            ' them with the current selections.
            ParaFR.iReturn = 2
            ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
            MZ_Print.MZ_RealCard(ParaFR)
        End If
    End Sub
#End Region
End Class
