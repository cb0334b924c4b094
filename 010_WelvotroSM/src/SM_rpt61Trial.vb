' Collects report filters from the list controls, the period picker and two option groups, copies
' them into ParaFR, runs the SM_rpt61Trial stored procedure, and shows the result in one of three
' ways picked by the print bar: report, grid or pivot. Load runs IniForm, fetches the Allow
' permissions and wires the print bar buttons to Print. Activated replays a drill-down by
' restoring the filters from ParaFR and calling Print. In the grid, double-clicks open the item or
' the order, overdue date cells are coloured, and the context menu closes the checked orders
' through AP_spEntryBar_Close.
Option Compare Text

Public Class SM_rpt61Trial
    Public Property ParaFR As New Libs.JS_ParaFR
    Private Property DataDetail As New DataTable
    Private Property Allow As New Libs.JS_MenuAllow

    Private Sub IniForm()
        With dgcGrid
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .MenuID = "SO"
            ' Columns are auto-populated only when the band layout above has produced none, so a
            ' saved layout keeps its own column set.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            .IsCustomSelection = True
            ' In quantity-only mode the three before-VAT amount columns are hidden, leaving
            ' quantities only.
            If AP.AP_Shared.DefaultSM.IsOnlyQty Then
                .Columns("BaseAmtBefVatSO").Visible = False
                .Columns("BaseAmtBefVatSI").Visible = False
                .Columns("BaseAmtBefVatRM").Visible = False
            End If
            .HideBand()
        End With
        With AP_ucReportList1
            .ReportID = MenuAllow.MenuID
            .DataLoad()
        End With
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
            ' The filter expression is passed to the list as given. Other lists below set no
            ' Except and use their list's default contents.
            .Listed.Except = "(IsParent=0)"
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsCustomer=1)"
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
            ' The colour and size pickers stay visible but unused when the setup turns those
            ' features off; their empty Text still reaches ParaFR.
            .Visible = Libs.JS_Common.JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = Libs.JS_Common.JS_SetupAP.IsSize
        End With
        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With
        ' The selected value (1–3, default 3) becomes ParaFR.iFilter and is sent as @iSO.
        With optSO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            .Value = 3
        End With
        ' The selected value (1–3, default 1) becomes ParaFR.iReport and is sent as @iObject.
        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
        AP_PeriodDate1.DataLoad()
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' A sales-order selection of 12 or more characters forces the option to 0, which is none
        ' of the three listed items, so @iSO goes out as 0. For example, text of length 12 gives
        ' 0, while length 11 keeps the user's choice.
        If AP_SOListed1.Text.Length >= 12 Then optSO.Value = 0
        ' Each list must save successfully, in this order. The first failure exits before ParaFR
        ' is touched, so no query runs.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' The branch text is not copied here. Only IsBranch and the branch's TextSelected in
            ' OptionText carry the branch choice.
            .BranchID = ""
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid output (2). Report (1) and pivot (3) send False as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optSO.Value
            .iReport = optObj.Value
            .UMID = AP_ucReportList1.UMID
            .ReportRowID = AP_ucReportList1.RptMRowID
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected &
                AP_SOListed1.TextSelected & AP_ItemGrpListed1.TextSelected &
                AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected &
                AP_SizeListed1.TextSelected & AP_Creator1.TextSelected
        End With

        ' Reset before the call so that a failed RunSP does not leave the previous result in
        ' place.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        ' 2 binds the returned table to the grid, 3 opens a pivot, and any other value (1 from the
        ' print button) passes ParaFR to the report viewer.
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for adjustment.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim pivot As New FR.FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The file name comes from the form name with "_frm" replaced by "_rpt". For
                    ' example, "X_frmY" becomes "X_rptY", and a name without "_frm" is used
                    ' unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name embeds the same OutputName sent as
                    ' @OutputName, so it depends on RunSP having just filled that table.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_SM_tmp61Trial2]"
                End With
                FR.FR_MenuFR.PivotShow(pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception shows its message to the user and returns False. True means a table came back,
    ''' even one with no rows.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt61Trial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAdmin", Libs.JS_Common.JS_IsAdmin)
                .SqlParaAdd("@LoginID", Libs.JS_Common.JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                ' Every filter is taken from ParaFR, not from the controls, so Print must fill
                ' ParaFR before calling this.
                DataDetail = .ReturnDataTable()
            End With
            ' A Nothing result returns False without any message.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs only for a drill-down request. The flag is cleared before Print, so later
        ' activations, such as switching back to this window, do not rerun the report.
        If Not ParaFR.IsThrilldown Then Exit Sub
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_SOListed1.Text = ParaFR.SOID
        ' CByte throws if the stored value is outside 0–255.
        optSO.Value = CByte(ParaFR.iFilter)
        optObj.Value = CByte(ParaFR.iReport)
        ParaFR.IsThrilldown = False
        ' The output mode comes from the drill-down caller's iReturn, so it can be grid, pivot or
        ' report.
        Print(CByte(ParaFR.iReturn))
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' IniForm runs before Allow is fetched. Allow is first read only in grid events, after the
        ' user acts.
        IniForm()
        With Allow
            .MenuID = "SO"
            .UserID = Libs.JS_Common.JS_LoginID
            .BranchID = Libs.JS_Common.JS_BranchID
            .AllowGet()
        End With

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
        ' Acts only on a double-click on a data row. Negative handles belong to group and other
        ' non-data rows.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Select Case e.Column.Name
                ' The item columns open the item's property print. Every other column opens the
                ' order entry named by OrderID under the "SO" menu.
                Case "ItemID", "ItemName1"
                    With New CL.CL_clsItemList
                        .PropPrint(CStr(dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")))
                    End With
                Case Else
                    Allow.EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "OrderID"))
                    AP.AP_Menu.MenuMdi(Allow)
            End Select
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate", "LtdDate"
                With dgbGrid.GetDataRow(e.RowHandle)
                    ' Orders with ProgrSO of 99 or more are never highlighted.
                    If .Item("ProgrSO") >= 99 Then Exit Sub
                    If e.Column.Name.Equals("DevDate") Then
                        ' DateDiff is negative only for dates before today. A DevDate of yesterday
                        ' gives -1 and turns red, while today gives 0 and stays plain.
                        If DateDiff(DateInterval.Day, Today, CDate(.Item("DevDate"))) < 0 Then
                            e.Appearance.BackColor = Color.Tomato
                            e.Appearance.BackColor2 = Color.Tomato
                        End If
                    Else
                        If DateDiff(DateInterval.Day, Today, CDate(.Item("LtdDate"))) < 0 Then
                            e.Appearance.BackColor = Color.Tomato
                            ' LtdDate uses a Tomato-to-Red gradient, which tells it apart from the
                            ' flat Tomato of DevDate.
                            e.Appearance.BackColor2 = Color.Red
                        End If
                    End If
                End With
        End Select
    End Sub

    Private Sub dgbGrid_PopupMenuShowed(e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles dgbGrid.PopupMenuShowed
        ' Every item except the one tagged "SOCL" is hidden, and that one appears only when
        ' Allow.IsCL is set. Option Compare Text makes the tag match case-insensitive.
        For Each item As Libs.JS_DXMenuItem In e.Menu.Items
            Select Case item.Tag
                Case "SOCL"
                    item.Visible = Allow.IsCL
                Case Else
                    item.Visible = False
            End Select
        Next
    End Sub

    Private Sub dgbGrid_MenuClick(sender As Object, e As EventArgs) Handles dgbGrid.MenuClick
        ' At least one checked row is required.
        If dgbGrid.CheckSelection.SelectedCount <= 0 Then Exit Sub

        With New AP.AP_clsEntryBar
            ' ListPrt builds a value from the checked rows' MRowID column and stores it as the
            ' SessionID that RunClose sends.
            MenuAllow.ParaFR.SessionID = AP.Func.ListPrt("SO", dgbGrid, "", "MRowID")
            ' On False the success alert is skipped.
            If Not RunClose() Then Exit Sub
        End With
        Libs.JS_Funs.JS_ShowAlert(Me, "Đã đóng Đơn hàng thành công.", "Thông báo . . .")
    End Sub

    ''' <summary>
    ''' Closes the orders listed under the SessionID set by MenuClick, with TransID "SO" and iClosed
    ''' 2. It has no Try, so exceptions propagate to MenuClick, and it returns ExecNonTrans's
    ''' result.
    ''' </summary>
    Private Function RunClose() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spEntryBar_Close"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@TransID", "SO")
            .SqlParaAdd("@iClosed", 2)
            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
End Class
