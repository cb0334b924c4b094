' Report form that gathers branch, period, item group, item, color and size filters, runs the
' MZ_rptRealCard stored procedure and shows the result in one of three ways. Load configures the
' list pickers, builds the banded grid, and hooks the print bar so its buttons call Print with
' mode 1 (report), 2 (grid) or 3 (pivot). Print checks each picker, fills ParaFR, runs RunSP into
' DataDetail and then branches on the mode. Activated replays a drill-down request held in ParaFR
' by copying it into the pickers and calling Print once.
Option Compare Text

Imports DevExpress.XtraBars.Docking
Imports Welvotro.FR
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Public Class MZ_rptRealCard
    Private Sub Grid()
        Me.dgcGrid.Dock = DockStyle.Fill

        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-created only when the saved band layout supplied none, so a
            ' restored layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The band setup below looks columns up by field name, so it is skipped while the grid has
        ' no columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim gbdSLGT As New Libs.JS_HeaderBand
        With gbdSLGT
            .Caption = "Số lượng - Giá trị"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("MUM1Name"))
            .Columns.Add(dgbGrid.Columns("MUM2Name"))
            .Columns.Add(dgbGrid.Columns("MQtyUM1"))
            .Columns.Add(dgbGrid.Columns("MQtyUM2"))
            .Columns.Add(dgbGrid.Columns("MCostAmt"))
        End With
        ' Assumes the layout created at least two bands; the new quantity-value band is appended
        ' after them, and VisibleIndex 2 places it third.
        dgbGrid.Bands(0).Caption = "Sản phẩm"
        dgbGrid.Bands(1).Caption = "Mặt hàng - Chi phí"
        dgbGrid.Bands.Add(gbdSLGT)
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must accept its input; the first one that refuses stops Print before ParaFR
        ' is changed.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "MZ"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option21.Value
            ' The report ID joins the menu ID and the chosen report option with a dot, e.g. menu
            ' "MZ10" with option 1 gives "MZ10.1".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID = AP_PeriodDate1.PeriodID
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for grid mode (2) and reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The selected texts are joined in picker order with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With

        DataDetail = New DataTable
        ' The procedure runs for every mode, not just the grid, and any failure stops Print; a
        ' thrown error is shown first.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()

                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows came back, and stays visible on an empty
                ' result so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim clsPivot As New Welvotro.FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name with "_frm" replaced by "_rpt";
                    ' a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table named from the output name, e.g. "ABC" gives
                    ' [zABC_MZ_tmpRealCard2]; RunSP sent that same name as @OutputName just
                    ' before.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_MZ_tmpRealCard2]"
                End With

                FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private _DataDetail As New DataTable
    Private Property DataDetail() As DataTable
        Get
            Return _DataDetail
        End Get
        Set(ByVal Value As DataTable)
            _DataDetail = Value
        End Set
    End Property

    Private _ParaFR As New JS_ParaFR
    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get

        Set(ByVal Value As JS_ParaFR)
            _ParaFR = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the call raises no exception and yields a non-null table; DataDetail
    ''' then holds that table.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptRealCard"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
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

            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form gains focus, so only a pending drill-down request is
        ' acted on.
        If Not ParaFR.IsThrilldown Then Exit Sub
        AP_iData1.Value = ParaFR.iData
        AP_Option21.Value = CByte(ParaFR.iReport)
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' "<Listed>" in a drill-down ID becomes the "%" wildcard in the picker text.
        AP_ItemGrpListed1.Text = Replace(ParaFR.ItemGrpID, "<Listed>", "%")
        AP_ItemListed1.Text = Replace(ParaFR.ItemID, "<Listed>", "%")

        ' Cleared before Print so later activations do not rerun the same request.
        ParaFR.IsThrilldown = False

        Print(CByte(ParaFR.iReturn))
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each picker is tied to the session and menu and given its list and filter code before
        ' use.
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIG"
            .FilterID = "CLIG"
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' The color and size pickers are shown only when the setup enables those attributes.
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

        ' Handlers are attached after Grid so a button press always finds the grid already built.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    ''' <summary>
    ''' Print bar buttons map to modes: print is 1, grid is 2, pivot is 3.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

End Class
