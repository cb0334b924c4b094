' A report form that gathers filters (period, branch, entry, item group, item, color, size and a
' three-way status option) into ParaFR and runs the SM_rpt71Trial stored procedure. It then shows
' the result as a grid, as a pivot or through the report viewer. Load sets up the list controls
' and wires the print-bar buttons, which call Print with 1 for the report, 2 for the grid or 3 for
' the pivot. Activated replays a preset drill-down request through the same Print path. In the
' grid, a double-click opens an entry and overdue development dates are drawn in red.
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports Libs = Welvotro.Libs
Imports FR = Welvotro.FR
Imports AP = Welvotro.AP
Public Class SM_rpt71Trial
    Inherits Libs.JS_Form
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        Dim clsBand As New Libs.JS_BandLayout
        With clsBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated from the data only when the saved band layout supplied none;
            ' otherwise the layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With optSM
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            ' Option 2 is selected by default.
            .Value = 2
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' A filter text of 12 or more characters sets the option to 0, which selects none of the
        ' three items and is sent as @iSM. Otherwise a 0 left from an earlier run is put back to
        ' 2.
        If AP_SMListed1.Text.Length >= 12 Then
            optSM.Value = 0
        ElseIf optSM.Value = 0 Then
            optSM.Value = 2
        End If
        ' The controls are checked in this order and the first one whose DataSave returns False
        ' stops the print, so later controls are not checked.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_SMListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ColorListed1.DataSave = False Then Exit Sub
        If AP_SizeListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is left empty; the branch choice reaches the procedure only through
            ' IsBranch.
            .BranchID = "" ' Đơn vị
            .EntryID = AP_SMListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for the grid view (2); the report (1) and the pivot (3) send
            ' False.
            .IsReturn = IIf(iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optSM.Value
            .OptionText = AP_Branch1.TextSelected +
                AP_SMListed1.TextSelected +
                AP_ItemGrpListed1.TextSelected +
                AP_ItemListed1.TextSelected +
                AP_ColorListed1.TextSelected +
                AP_SizeListed1.TextSelected
        End With
        'Thong tin chi tiet
        DataFR = New DataTable
        ' RunSP replaces DataFR. When it fails, nothing is shown and the previous output stays as
        ' it was.
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2 'Gridview
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter dock panel auto-hides only when rows came back, so an empty result
                ' leaves the filters open.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 'Pivot
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name, so a form named "X_frm1" would
                    ' give "X_rpt1".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name embeds the same JS_OutputName that RunSP
                    ' sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_SM_tmp71Trial2]"
                End With
                FR.FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#Region "Declare Variables"
    ''' <summary>
    ''' Holds the latest procedure result and is replaced on each Print.
    ''' </summary>
    Private Property DataFR As New DataTable
    ''' <summary>
    ''' Public, so an opening form can preset it, including IsThrilldown and iReturn, before the
    ''' form is activated.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
#End Region
#Region "Bussiness Object"
    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table. Any exception is caught, its message is
    ''' shown, and it leaves the result False, so Print then stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim mReturn As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt71Trial"
                ' JS_SVR is reached through a shared member, so its parameters are cleared first
                ' to drop any left from an earlier command.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SMID", ParaFR.EntryID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                ' The option value (0 to 3) is sent as @iSM.
                .SqlParaAdd("@iSM", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataFR = .ReturnDataTable
            End With
            If DataFR Is Nothing = False Then mReturn = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return mReturn
    End Function
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form gains focus. Only a pending drill-down continues past
        ' this check.
        If ParaFR.IsThrilldown = False Then Exit Sub
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_SMListed1.Text = ParaFR.EntryID
        optSM.Value = ParaFR.iFilter
        ' The flag is cleared before Print runs, so later activations, such as after a message box
        ' closes, do not repeat the drill-down.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Branch
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        'Entry
        With AP_SMListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SM"
            .FilterID = "SM"
        End With
        'Item Group
        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIG"
            .FilterID = "CLIG"
        End With
        'Item: Don't Color and Size
        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
        End With
        'Color
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' A hidden color or size control is still checked by DataSave and still passed to
            ' ParaFR.
            .Visible = Libs.JS_Common.JS_SetupAP.IsColor
        End With
        'Size
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = Libs.JS_Common.JS_SetupAP.IsSize
        End With
        ' The period control is loaded before the grid is set up and before the print-bar handlers
        ' are attached.
        AP_PeriodDate1.DataLoad()
        'Initial Grid
        IniGrid()
        'Code area
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

#End Region
#Region "Event"
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

#End Region
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double-click on a data row counts, because negative row handles belong to group
        ' and special rows. The row's MasterID is passed as the entry to open under the "SM" menu.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim sMenuID As String = "SM"
            Dim clsMenuAllow As New Libs.JS_MenuAllow
            With clsMenuAllow
                .MenuID = sMenuID
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MasterID")
            End With
            AP.AP_Menu.MenuMdi(clsMenuAllow)
        End If
    End Sub
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Group and other non-data rows have negative handles and no DataRow behind them, so they
        ' are skipped.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' A ProgrSM of 99 or more counts as finished and is never highlighted.
                If dr("ProgrSM") >= 99 Then Exit Sub
                ' DateDiff counts days from today to DevDate. A DevDate of yesterday gives -1 and
                ' is colored, while today gives 0 and is not. Both BackColor and BackColor2 are
                ' set so that a gradient fill is also fully red.
                If DateDiff(DateInterval.Day, Today, CDate(dr("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            Case Else
        End Select
    End Sub
End Class
