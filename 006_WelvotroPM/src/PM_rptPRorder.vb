' A purchase-request order report form: the user sets filters in list pickers and a date range,
' and the form then runs one stored procedure and shows the result as a printed report, a grid or
' a pivot. Load prepares the pickers and wires the print bar's three buttons to Print(1), Print(2)
' and Print(3). Print validates every picker, copies the choices into ParaFR, calls RunSP to fill
' DataDetail, and then branches on the mode. A caller can prefill ParaFR and set IsThrilldown, so
' that the next activation runs the report once by itself. Double-clicking a grid row opens the
' matching source entry.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPivotGrid

Public Class PM_rptPRorder

    ''' <summary>
    ''' Holds the table RunSP got back; grid mode binds it as the grid's data source.
    ''' </summary>
    Private Property DataDetail As New DataTable

    Private Sub IniForm()
        dgcGrid.Dock = DockStyle.Fill

        Dim odt As New JS_BandLayout()
        With odt
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With


        With dgbGrid
            ' Lets the grid build columns from the data only when the saved band layout defined
            ' none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        'Danh mục
        Dim odo As New AP.AP_clsFramework
        With odo
            .TransID = "PR"

            .DataLoad()
            ' Starts the print-status option from the defaults loaded for transaction "PR"; Print
            ' later sends this value to the procedure as @iPR.
            optPR.Value = .vPrintStatus
        End With
        'Tim kiem
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_CreatorList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            ' The creator picker is the only one given a non-empty Except expression.
            .Listed.Except = "(IsLocked=0)"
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
        'ListID Hang hoa level 3
        With AP_RItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
        End With
        'ListID Hang hoa level 4
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With
        'ListID Mau
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' The color and size pickers are shown only when the setup flags enable them, but
            ' Print still reads their Text either way.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With
        'ListID Size
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With
    End Sub
    'iReturn : 1 - In;  2 - Xem Luoi;  3 - Pivot
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must accept its selection in this order; the first failure stops here,
        ' before ParaFR is changed or the procedure runs.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_CreatorList.DataSave() = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_MPListed1.DataSave = False Then Exit Sub
        If AP_PRListed1.DataSave = False Then Exit Sub
        If AP_RItemListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ColorListed1.DataSave = False Then Exit Sub
        If AP_SizeListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_PRListed1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .CreatorID = AP_CreatorList.Text
            .EntryID = AP_PRListed1.Text
            .ProductID = AP_RItemListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid mode (2), and passed on to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt

            .iFilter = optPR.Value
            .iData = 1

            ' The selected-filter texts are joined into one string in picker order, for display
            ' with the report.
            .OptionText = _
                AP_Branch1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected & _
                AP_CreatorList.TextSelected & AP_PRListed1.TextSelected & _
                AP_RItemListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected

        End With
        '
        DataDetail = New DataTable
        ' DataDetail is replaced first, so if RunSP throws it is left as a new empty table and not
        ' the previous result.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2 'xem luoi
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' After a grid run the filter panel auto-hides when rows came back and stays
                ' visible when the result is empty, so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                'day du lieu len Pivot
                Dim fr As New FR_clsPivot
                With fr
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Takes the pivot file name from the form name by swapping "_frm" for "_rpt",
                    ' e.g. "X_frmY" becomes "X_rptY"; a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")

                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2

                    ' The pivot reads a table whose name is built from the same JS_OutputName that
                    ' RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_PM_tmpPRorder2]"
                End With
                FR_MenuFR.PivotShow(fr)
            Case Else 'In
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Returns False when the call throws, after its message is shown to the user, or when no table
    ''' comes back; Print then stops without showing a report.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Starts as False, so only a call that returns a table reaches the True assignment.
        RunSP = False
        '
        Try
            With JS_SVR
                '1. DAY DU LIEU CHUONG TRINH CON
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPRorder"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@PRID", ParaFR.EntryID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iPR", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' Each filter goes in from ParaFR, so Print must fill ParaFR before calling this;
                ' the PR picker's value goes in as @PRID through EntryID.
                DataDetail = .ReturnDataTable()
            End With
            '
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#Region "Thrill down"
    ''' <summary>
    ''' Shared by Print, RunSP and Me_Activated; a caller opening this form for drill-down fills it
    ''' and sets IsThrilldown.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        With ParaFR
            ' Activated fires each time the form regains focus, so a normal activation does
            ' nothing here.
            If .IsThrilldown = False Then Exit Sub

            AP_Branch1.Text = .BranchID
            AP_Branch1.IsBranch = .IsBranch
            AP_PeriodDate1.PeriodID = .PeriodID
            AP_PeriodDate1.Date1 = .Date1
            AP_PeriodDate1.Date2 = .Date2

            AP_PRListed1.Text = .EntryID
            optPR.Value = .iFilter
            '
            .IsThrilldown = False
            ' The caller's iReturn chooses the mode: 2 grid, 3 pivot, anything else print.
            Print(.iReturn)
        End With
    End Sub
#End Region

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AP_PeriodDate1.DataLoad()

        IniForm()

        ' The print bar raises these events and each one maps to a fixed Print mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub
#Region " Thrilldown bang luoi"
    Private Sub dgbGrid_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a double-click on a data row; group rows have negative handles and are
        ' skipped.
        If e.Clicks <= 1 OrElse e.RowHandle < 0 Then Exit Sub
        Dim odt As New JS_MenuAllow  'MenuID 
        '
        With odt
            Select Case e.Column.Name
                ' These columns describe the order, so the click opens the order ("PO") by
                ' OrderID; any other column opens the purchase request by PRID.
                Case "OrderID", "OrderDate", "ObjectID", "ObjectName1", "QtyUM2PO", "QtyUM2PI", "QtyUM2RM"
                    .MenuID = "PO"
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "OrderID")
                Case Else
                    .MenuID = "PR"
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "PRID")
            End Select
        End With

        ' Hands the menu ID and entry ID to the menu framework, which opens that entry.
        AP.AP_Menu.MenuMdi(odt)

    End Sub
#End Region
End Class
