' Runs a schedule report for "PO" records: filter controls collect the user's choices, BefPrint
' checks and adjusts the date range, Print copies everything into ParaFR, and RunSP passes ParaFR
' to the PM_rptPOSchd stored procedure. The result is then shown as a report, a pivot or a grid,
' depending on the mode code Print receives. The print-bar handlers and a one-time drill-down in
' Me_Activated are the only callers of Print, and each runs BefPrint first because BefPrint resets
' Date1 to today. DateCol stores the first day column's name in OverDueCol, and CustomDrawCell
' reads it to colour that column.
Option Compare Text
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs
Public Class PM_rptPOSchd
    ''' <summary>
    ''' Holds the rows from the last RunSP. Print replaces it with an empty table before each run,
    ''' and only grid mode binds it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Name of the day column created for the day before Date1. It stays empty until the first grid
    ''' run.
    ''' </summary>
    Private Property OverDueCol As String = ""
    ''' <summary>
    ''' Public so a caller can preset SessionID and the drill-down values before the form activates.
    ''' Print overwrites the filter fields on every run.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-populated only when the saved layout produced none, so a stored
            ' layout is not replaced by raw data columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' IniGrid runs after Me_Load sets optPO to 3, so the value from vPrintStatus is the one
        ' that remains.
        With New AP.AP_clsFramework
            .TransID = "PO"
            .DataLoad()
            optPO.Value = .vPrintStatus()
        End With
    End Sub
    ''' <summary>
    ''' Adds one decimal column per day, from the day before Date1 through Date2. For example, Date1
    ''' 10 Mar and Date2 16 Mar give eight columns, 9 Mar to 16 Mar, and the 9 Mar column gets the
    ''' special caption.
    ''' </summary>
    Private Sub DateCol()
        Dim bandLayout As New JS_BandLayout
        With bandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
        End With
        With AP_PeriodDate1
            Dim dD As DateTime = DateAdd(DateInterval.Day, -1, .Date1)
            OverDueCol = JS_Date2Col(dD)
            bandLayout.DateColAdd(dD, .Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q", -1, -1, True, 3)
        End With
        dgbGrid.HideBand()
        dgbGrid.Columns(OverDueCol).Caption = "Trễ hẹn"
    End Sub
    ''' <summary>
    ''' Refuses a Date2 before today. With today 1 Jan, Date2 31 Dec gives -1 and is refused, while
    ''' Date2 1 Jan gives 0 and passes.
    ''' </summary>
    Private Function BefPrint() As Boolean
        If DateDiff(DateInterval.Day, Today, AP_PeriodDate1.Date2) < 0 Then
            JS_ShowAlert(Me, "Lịch in phải sau ngày hiện tại.", "Thông báo . . .")
            Return False
        End If
        ' A range is rejected when Date2 is more than 93 days after today. For example, with
        ' today 1 Jan, 4 Apr (93 days) passes, but 5 Apr (94 days) is refused.
        If DateDiff(DateInterval.Day, Today, AP_PeriodDate1.Date2) > 93 Then
            JS_ShowAlert(Me, "Anh/Chị chỉ có thể in lịch nhận hàng trong vòng 90 ngày, kể từ hôm nay.", "Thông báo . . .")
            Return False
        End If
        ' The checks above measure Date2 from today. Only after they pass is Date1 moved to
        ' today, so every report starts today whatever start date was typed.
        AP_PeriodDate1.Date1 = Today
        Return True
    End Function
    ''' <summary>
    ''' The mode code is 1 for the report, 2 for the grid and 3 for the pivot, as set by the
    ''' print-bar handlers. Each DataSave must succeed in turn; the first failure stops the run, and
    ''' controls saved before it stay saved.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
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
            .EntryID = AP_PRListed1.Text
            .ObjectID = AP_Object1.Text
            .CreatorID = AP_CreatorList.Text
            .POID = AP_POListed1.Text
            .ProductID = AP_RItemListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode. RunSP passes it on as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iFilter = optPO.Value
            .iReport = optObj.Value
            .iData = 1

            ' Joins the selected text of every filter control, in this fixed order, into one
            ' string carried by ParaFR.
            .OptionText = AP_Branch1.TextSelected + AP_SOListed1.TextSelected + AP_MPListed1.TextSelected + AP_PRListed1.TextSelected _
                        + AP_Object1.TextSelected + AP_CreatorList.TextSelected + AP_POListed1.TextSelected _
                        + AP_RItemListed1.TextSelected + AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected _
                        + AP_SizeListed1.TextSelected
        End With
        ' RunSP returns False on an exception or a Nothing result, and then no report is shown.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                ' The day columns are created before the grid is bound, so the day values in the
                ' data have columns ready for them.
                DateCol()
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when rows came back, so an empty result leaves the
                ' filters in view.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim pivot As New FR.FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name with "_frm" replaced by "_rpt".
                    ' A name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table named from JS_OutputName, the same value RunSP passes as
                    ' @OutputName, so the pivot relies on the table the procedure built in this
                    ' run.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_PM_tmpPOSchd2]"
                End With
                FR.FR_MenuFR.PivotShow(pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Uses the shared JS_SVR object. SqlParaClear runs first so parameters left by earlier calls
    ''' are not sent again. An exception is shown in a message box and not rethrown, and the caller
    ''' gets False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bRes As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPOSchd"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                ' EntryID was filled from the PR list in Print.
                .SqlParaAdd("@PRID", ParaFR.EntryID)
                .SqlParaAdd("@POID", ParaFR.POID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iPO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then
                bRes = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRes
    End Function
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A drill-down (PM_Print.POSchd) fills the filters once and runs the report through the
        ' same date checks as the print bar.
        If ParaFR.IsThrilldown Then
            AP_Branch1.Text = ParaFR.BranchID
            AP_Branch1.IsBranch = ParaFR.IsBranch
            AP_PeriodDate1.PeriodID = ParaFR.PeriodID
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2
            AP_POListed1.Text = ParaFR.POID
            ' The values are converted to Byte before being placed in the option controls.
            optPO.Value = CByte(ParaFR.iFilter)
            optObj.Value = CByte(ParaFR.iReport)
            ParaFR.IsThrilldown = False
            ' The stored iReturn picks the output mode, just as a print-bar button would.
            If BefPrint() Then Me.Print(CByte(ParaFR.iReturn))
        End If
    End Sub
    ''' <summary>
    ''' Sets the session, menu, list and filter IDs on each list control. The Except strings narrow
    ''' some lists, for example to entries with IsParent=0 or IsLocked=0.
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
            .Listed.Except = ""
        End With
        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
            .Listed.Except = ""
        End With
        With AP_PRListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PR"
            .Listed.FilterID = "PR"
            .Listed.Except = ""
        End With
        With AP_POListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PO"
            .Listed.FilterID = "PO"
            .Listed.Except = "(IsParent=0)"
        End With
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
        With AP_RItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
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
            ' The color and size lists are shown only when the setup flags allow. Print still
            ' calls DataSave and reads Text on them when they are hidden.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With
        With AP_PeriodDate1
            .DataLoad()
            ' The default range is today through today plus 6, for example 1 Jan to 7 Jan, which
            ' passes BefPrint.
            .Date1 = Today
            .Date2 = DateAdd(DateInterval.Day, 6, Today)
        End With
        optPO.Value = 3

        IniGrid()
        ' The handlers are attached after IniGrid, so a print-bar click cannot reach Print before
        ' the grid is set up.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs)
        If Not BefPrint() Then Exit Sub
        Me.Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs)
        If Not BefPrint() Then Exit Sub
        Me.Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs)
        If Not BefPrint() Then Exit Sub
        Me.Print(3)
    End Sub
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' A handle of 0 or more limits this to data rows, leaving group rows out. A double-click
        ' opens the "PO" menu entry for that row's OrderID.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim nMenu As New JS_MenuAllow
            With nMenu
                .MenuID = "PO"
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "OrderID")
            End With
            AP.AP_Menu.MenuMdi(nMenu)
        End If
    End Sub
    ''' <summary>
    ''' Colours a DevDate cell Tomato when its date is before today. With today 5 Mar, 4 Mar gives
    ''' -1 and is coloured, while 5 Mar is not. Every cell in the OverDueCol column is coloured.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim nRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If DateDiff(DateInterval.Day, Today, nRow("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            Case OverDueCol
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato
        End Select

    End Sub
End Class
