' Collects report filters from the selector controls and runs the stored procedure SM_rpt67Implm,
' which fills the z<OutputName>_SM_tmp67Implm2 and _tmp67Implm3 tables. It then shows the result
' as two banded grids, a pivot view or a printed report. The print bar's three buttons all go
' through Print, which saves every selector, copies their values into ParaFR and calls RunSP
' before any table is read. Me_Activated reruns the grid view when ParaFR arrives with
' IsThrilldown set. Double-clicking a row opens its sales order, and past DevDate cells are
' painted red.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Public Class SM_rpt67Implm
#Region "Members"

    ''' <summary>
    ''' Bound to the list grid. DataLoad replaces it with the rows of _tmp67Implm3 on each grid run.
    ''' </summary>
    Private Property ListData As New DataTable
    ''' <summary>
    ''' Bound to the detail grid. DataLoad replaces it with the rows of _tmp67Implm2, the same table
    ''' the pivot and DynCol read.
    ''' </summary>
    Private Property DetailData As New DataTable
    ''' <summary>
    ''' Public shared state. Print writes it, RunSP sends it as procedure parameters, and
    ''' Me_Activated reads it back when IsThrilldown is True.
    ''' </summary>
    Public Property ParaFR As Libs.JS_ParaFR = New Libs.JS_ParaFR

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Reads the distinct stages that RunSP wrote to _tmp67Implm2, so it only works after a
    ''' successful RunSP. It hands them, ordered by StageID, to DynColAdd on the list grid as
    ''' unbound decimal columns.
    ''' </summary>
    Private Sub DynCol()
        Dim Stage As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DISTINCT StageID, StageName1 FROM [z" & JS_Common.JS_OutputName & "_SM_tmp67Implm2] ORDER BY StageID"
            .SqlParaClear()
            Stage = .ReturnDataTable()
        End With

        ' These two captions are passed to DynColAdd together with the stage rows.
        Dim StageName As String() = {"Nhu cầu", "Thực hiện"}

        Dim BandLayout As New JS_BandLayout
        With BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .DynColAdd(Stage, "StageID", "StageName1", DevExpress.Data.UnboundColumnType.Decimal, "Q", True, 0, StageName)
        End With
        dgbList.HideBand()
    End Sub
    ''' <summary>
    ''' Restores the saved layouts of both grids under separate IDs, MenuID + "1" and MenuID + "2".
    ''' These differ from the plain MenuID that DynCol uses.
    ''' </summary>
    Private Sub Banded()
        Dim ListLayout, DetailLayout As JS_BandLayout

        With dgcList
            .Dock = DockStyle.Fill
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "RItemName1"
        End With

        ListLayout = New JS_BandLayout
        With ListLayout
            .GridID = MenuAllow.MenuID + "1"
            .BandGrid = dgbList
            .Layout()
        End With
        With dgbList
            .ViewCaption = "TIẾN ĐỘ TRIỂN KHAI ĐƠN HÀNG"
            ' Auto-populate is on only when Layout restored no columns. For example, 0 restored
            ' columns gives True, so binding a DataTable creates one column per field. Any
            ' restored columns keep the saved layout.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbList.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With dgcDetail
            .Dock = DockStyle.Fill
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        DetailLayout = New JS_BandLayout
        With DetailLayout
            .GridID = MenuAllow.MenuID + "2"
            .BandGrid = dgbDetail
            .Layout()
        End With
        With dgbDetail
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbDetail.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    ''' <summary>
    ''' iReturn is 1 for the report, 2 for the grids and 3 for the pivot, as set by ClickPrint,
    ''' ClickGrid and ClickPivot. The selectors are saved in order. The first DataSave that returns
    ''' False stops the run before ParaFR changes.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' An SO text of 12 or more characters sets optSO to 0. That value is outside the 1–3 items
        ' added in Me_Load, and it reaches RunSP as @iSO.
        If AP_SOListed1.Text.Length >= 12 Then optSO.Value = 0
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_ItemRoot1.DataSave = False Then Exit Sub
        If AP_StageListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_Creator1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .ProductID = AP_ItemRoot1.Text
            .ItemID = AP_ItemListed1.Text
            .StageID = AP_StageListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode. It is sent as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optSO.Value
            .iReport = optObj.Value
            ' Joins the selected texts of the branch, customer, SO, product and creator selectors.
            ' Stage and item selections are not included.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SOListed1.TextSelected + AP_ItemRoot1.TextSelected + AP_Creator1.TextSelected
        End With

        ' RunSP fills the z<OutputName>_SM_tmp67Implm2 and _tmp67Implm3 tables that DynCol,
        ' DataLoad and the pivot query read. On failure no report is shown.
        If RunSP() = False Then Exit Sub

        ' In grid mode, DynCol runs before DataLoad so the stage columns exist before the tables
        ' are bound. The filter panel auto-hides only when rows came back, so an empty result
        ' leaves the filters in view.
        Select Case iReturn
            Case 2
                DynCol()
                DataLoad()
                tabDetail.SelectedTabPage = page1
                If dgbList.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Built from the form's Name. A Name such as "SM_frm67Implm" would give
                    ' "SM_rpt67Implm".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_SM_tmp67Implm2]"
                End With
                FR_MenuFR.PivotShow(Pivot)
            Case Else
                ' Reached by iReturn 1. The report is driven entirely by ParaFR, with ReportID
                ' equal to MenuID.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Both queries have no parameters, so one SqlParaClear serves both. The tables exist only
    ''' after RunSP has run.
    ''' </summary>
    Private Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            .SqlText = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_SM_tmp67Implm3]"
            ListData = .ReturnDataTable()
            .SqlText = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_SM_tmp67Implm2]"
            DetailData = .ReturnDataTable()
        End With

        'Đổ dữ liệu
        dgcList.DataSource = ListData
        dgcDetail.DataSource = DetailData
    End Sub
    Public Function RunSP() As Boolean
        ' Preset so that the exception path returns False.
        RunSP = False
        ' Any exception is reported to the user and returns False, so Print stops.
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt67Implm"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAdmin", JS_Common.JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                RunSP = .ExecNonTrans
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "Public Methods"

#End Region

    ''' <summary>
    ''' Runs on every activation but acts only when IsThrilldown is True. The flag is cleared before
    ''' Print(2), so later activations do not rerun the report. Only branch, period, SO and the two
    ''' options are restored; the other selectors keep their current text.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown = True Then
            AP_Branch1.Text = ParaFR.BranchID
            AP_Branch1.IsBranch = ParaFR.IsBranch
            AP_PeriodDate1.PeriodID = ParaFR.PeriodID
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2
            AP_SOListed1.Text = ParaFR.SOID
            optSO.Value = ParaFR.iFilter
            optObj.Value = ParaFR.iReport
            ParaFR.IsThrilldown = False
            Print(2)
        End If
    End Sub

    ''' <summary>
    ''' Sets the option defaults (optSO 3, optObj 1) and configures each selector's list, filter and
    ''' Except condition with this session and menu. It then restores the grid layouts and wires the
    ''' print bar last.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        With optSO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            .Value = 3
        End With

        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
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
            .Listed.Except = "(IsParent=0)"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsCustomer=1)"
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With

        ' ListID differs from FilterID here ("CLIR" vs "CLI"), while AP_ItemListed1 uses "CLI" for
        ' both.
        With AP_ItemRoot1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))" 'Đối tượng tìm kiếm là hàng hóa và dịch vụ
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))" 'Đối tượng tìm kiếm là hàng hóa và dịch vụ
        End With

        With AP_StageListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
            .Listed.Except = "(IsLocked=0)" 'Chưa đóng
        End With

        ' Loads the period control that supplies Date1 and Date2 to Print.
        AP_PeriodDate1.DataLoad()

        Banded()

        ' Wired once per Load, so each button click calls Print exactly once.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    ''' <summary>
    ''' Negative row handles are skipped because GetDataRow needs a data row. The Select Case string
    ''' match follows Option Compare Text. A DevDate before today gives a negative DateDiff and is
    ''' painted Tomato. For example, yesterday gives -1 and is painted, while today gives 0 and is
    ''' left alone.
    ''' </summary>
    Private Sub dgbList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        If e.Column Is Nothing OrElse e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"


                Dim curRow As DataRow = dgbList.GetDataRow(e.RowHandle)

                If e.Column.Name.Equals("DevDate") Then
                    If DateDiff(DateInterval.Day, Today, CDate(curRow("DevDate"))) < 0 Then
                        e.Appearance.BackColor = Color.Tomato
                        e.Appearance.BackColor2 = Color.Tomato
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clicks &gt; 1 limits this to double-clicks on data rows. The local MenuAllow shadows the
    ''' form's member, so the form's own MenuID is untouched. The SO menu opens with the row's SOID
    ''' as the entry.
    ''' </summary>
    Private Sub dgbList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbList.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim MenuAllow As New JS_MenuAllow
            With MenuAllow
                .MenuID = "SO"
                .EntryID = dgbList.GetRowCellValue(e.RowHandle, "SOID")
            End With
            AP_Menu.MenuMdi(MenuAllow)
        End If
    End Sub

    ''' <summary>
    ''' Same overdue colouring as dgbList_CustomDrawCell, applied to the detail grid's rows.
    ''' </summary>
    Private Sub dgbDetail_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbDetail.CustomDrawCell
        If e.Column Is Nothing OrElse e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"


                Dim curRow As DataRow = dgbDetail.GetDataRow(e.RowHandle)

                If e.Column.Name.Equals("DevDate") Then
                    If DateDiff(DateInterval.Day, Today, CDate(curRow("DevDate"))) < 0 Then
                        e.Appearance.BackColor = Color.Tomato
                        e.Appearance.BackColor2 = Color.Tomato
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same as dgbList_RowCellClick. Double-clicking a detail row opens its SOID in the SO menu.
    ''' </summary>
    Private Sub dgbDetail_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbDetail.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim MenuAllow As New JS_MenuAllow
            With MenuAllow
                .MenuID = "SO"
                .EntryID = dgbDetail.GetRowCellValue(e.RowHandle, "SOID")
            End With
            AP_Menu.MenuMdi(MenuAllow)
        End If
    End Sub

End Class
