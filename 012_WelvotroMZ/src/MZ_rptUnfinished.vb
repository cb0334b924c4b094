' Builds a report screen that gathers filter choices from picker controls, runs one stored
' procedure and shows the result as a printed report, a banded grid or a pivot. Each of the three
' print-bar buttons calls Print with a mode number (1, 2 or 3). Print checks the pickers, fills
' the shared ParaFR, and calls RunSP, which loads DataDetail. The mode then picks the display.
' Me_Load must set up the pickers and call Grid before the button handlers are attached.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR

Public Class MZ_rptUnfinished
    ''' <summary>
    ''' Restores the saved layout for this menu. If that layout has columns, the quantity and cost
    ''' columns are grouped under two extra header bands at visible positions 2 and 3.
    ''' </summary>
    Private Sub Grid()
        Me.dgcGrid.Dock = DockStyle.Fill
        Dim oBandLayout As New JS_BandLayout
        With oBandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Auto-population is turned on only when the restored layout has no columns, so the
            ' first data binding builds the columns from the procedure's table.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no saved columns, the named lookups below have nothing to find, so no header bands
        ' are added.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        Dim oGB As New JS_HeaderBand
        With oGB
            .Caption = "Số lượng"
            .VisibleIndex = 2
            ' Columns are looked up by name, so these names must match columns of the saved layout.
            .Columns.Add(dgbGrid.Columns("UMName1"))
            .Columns.Add(dgbGrid.Columns("QtyUMA"))
            .Columns.Add(dgbGrid.Columns("QtyUMB"))
            .Columns.Add(dgbGrid.Columns("QtyUMC"))
            .Columns.Add(dgbGrid.Columns("QtyUMD"))
        End With
        Dim oGB2 As New JS_HeaderBand
        With oGB2
            .Caption = "Giá trị"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("CostAmtA"))
            .Columns.Add(dgbGrid.Columns("CostAmtB"))
            .Columns.Add(dgbGrid.Columns("CostAmtC"))
            .Columns.Add(dgbGrid.Columns("CostAmtD"))
        End With
        ' Indexes 0 and 1 expect the restored layout to already hold at least two bands; both get
        ' the same caption.
        dgbGrid.Bands(0).Caption = "Sản phẩm"
        dgbGrid.Bands(1).Caption = "Sản phẩm"
        dgbGrid.Bands.Add(oGB)
        dgbGrid.Bands.Add(oGB2)
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' The pickers are checked in this order. The first one whose DataSave returns False ends
        ' printing before ParaFR is changed, so the earlier parameters stay as they were.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ColorListed1.DataSave = False Then Exit Sub
        If AP_SizeListed1.DataSave = False Then Exit Sub
        With ParaFR
            .ModuleID = "MZ"
            .MenuID = MenuAllow.MenuID
            .iReport = CInt(AP_Option21.Value)
            ' ReportID joins the menu ID and the option value with a dot; option 2 on menu "M"
            ' gives "M.2".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .BranchID = AP_Branch1.Text
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID = AP_PeriodDate1.PeriodID
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' IsReturn is True only in grid mode (2). It goes to the procedure as @IsReturn, so
            ' print and pivot runs send False.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            ' Each picker's selected text is joined with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                Me.dgcGrid.DataSource = Me.DataDetail
                Me.dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' When rows come back, the filter panel auto-hides; on an empty result it stays
                ' visible so the filters can be changed.
                If Me.dgbGrid.RowCount > 0 Then
                    Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    ' Khai báo source đưa vào pivot chương trình hiển thị ở menu pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value sent as @OutputName. It relies on the procedure's output table, not on
                    ' DataDetail.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_MZ_tmpUnfinished2]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else
                ' Mode 1 and any other value pass ParaFR to the report viewer.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

#Region " DATA "
    ''' <summary>
    ''' Holds the latest procedure result; only grid mode binds it to the grid.
    ''' </summary>
    Private _DataDetail As DataTable = New DataTable
    Private Property DataDetail() As DataTable
        Get
            Return _DataDetail
        End Get
        Set(ByVal value As DataTable)
            _DataDetail = value
        End Set
    End Property
    ''' <summary>
    ''' Me_Load reads SessionID from here for every picker, and Print overwrites the other fields on
    ''' each run; this class never sets SessionID itself.
    ''' </summary>
    Private _ParaFR As JS_ParaFR = New JS_ParaFR
    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal value As JS_ParaFR)
            _ParaFR = value
        End Set
    End Property
#End Region

    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptUnfinished"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID2)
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
            ' An exception shows its message and comes back as False; a missing table comes back
            ' as False without a message.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function
    ''' <summary>
    ''' Every picker gets the session, menu, list and filter IDs. The item-group and item pickers
    ''' also get an Except filter, and the colour and size pickers are shown only when the setup
    ''' enables them.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
            .Listed.Except = "(IsLocked=0) AND (iItem IN (7,8,9))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(IsLocked=0) AND (iItem IN (7,8,9))"
        End With
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            .Visible = JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With
        ' Period data is loaded, then the grid layout is built, before any button can trigger
        ' Print.
        AP_PeriodDate1.DataLoad()
        Grid()
        ' Khi Click nút in
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    ''' <summary>
    ''' Mode 1 sends ParaFR to the report viewer; the grid data source is left unchanged.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    ''' <summary>
    ''' Mode 2 binds DataDetail to the grid and switches to the grid page.
    ''' </summary>
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    ''' <summary>
    ''' Mode 3 opens the pivot on the procedure's output table.
    ''' </summary>
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

End Class
