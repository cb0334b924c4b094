' This form gathers report filters from its selector controls, copies them into ParaFR, runs the
' MZ_rptNormCard stored procedure and shows the result in one of three ways picked by a numeric
' mode. Load binds each selector to the session and menu, sets up the banded grid and attaches the
' print bar's three buttons, which call Print with mode 1, 2 or 3. Print checks the selectors,
' fills ParaFR and calls RunSP, which stores the returned table in DataDetail. It then binds the
' grid (mode 2), opens a pivot (mode 3) or hands ParaFR to the report viewer (any other mode).
' When the form is activated with a drill-down request in ParaFR, it refills the selectors and
' runs Print once.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP
Imports Welvotro.GA
Imports Welvotro.SVR
Public Class MZ_rptNormCard
    ''' <summary>
    ''' Replaced on every Print. After a failed run it may be Nothing or empty, but Print exits
    ''' before using it.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Public, so a caller can fill it and set IsThrilldown before the form is activated. Print
    ''' writes it, RunSP reads it, and Me_Activated reads the drill-down values from it.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

#Region " Grid "
    ''' <summary>
    ''' Applies the layout stored for this menu ID. When that layout brings no columns, the grid
    ''' populates its columns from the data and no bands are added. Otherwise it needs at least two
    ''' existing bands and the columns QtyUM1, QtyUM2 and CostAmt, which are moved into a new third
    ''' band.
    ''' </summary>
    Private Sub [Grid]()
        dgcGrid.Dock = DockStyle.Fill
        Dim [_Layout] As JS_BandLayout = New JS_BandLayout
        With [_Layout]
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
        ' Exits here because the named columns do not exist yet, so the band steps below would
        ' fail.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        Dim objband1 As JS_HeaderBand = New JS_HeaderBand
        With objband1
            .Caption = "Số lượng - Giá trị"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
            .Columns.Add(dgbGrid.Columns("CostAmt"))
        End With
        dgbGrid.Bands(0).Caption = "Thông tin sản phẩm"
        dgbGrid.Bands(1).Caption = "Chi tiết chi phí"
        dgbGrid.Bands.Add(objband1)
    End Sub
#End Region

#Region " Print "
    ''' <summary>
    ''' Stops at the first selector whose DataSave returns False, and nothing is sent to the server.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If AP_Branch1.DataSave = False Then
            Exit Sub
        End If
        If AP_ItemGrpListed1.DataSave = False Then
            Exit Sub
        End If
        If AP_ItemListed1.DataSave = False Then
            Exit Sub
        End If
        If AP_ColorListed1.DataSave = False Then
            Exit Sub
        End If
        If AP_SizeListed1.DataSave = False Then
            Exit Sub
        End If
        With ParaFR
            .ModuleID = "MZ"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option21.Value
            ' Joins the menu ID and report option, so menu M01 with option 2 gives "M01.2".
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
            ' Only grid mode sets this. RunSP passes it on as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' Joins the selectors' TextSelected values in this order with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With
        DataDetail = New DataTable
        ' RunSP returns False when the call throws or returns no table. The screen then stops here
        ' and shows nothing; a thrown error is shown to the user as a message.
        If (RunSP() = False) Then
            Exit Sub
        End If
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when there are rows to show. With no rows it stays
                ' open so the filters can be changed.
                If (dgbGrid.RowCount > 0) Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _pivot As FR_clsPivot = New FR_clsPivot
                With _pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' A name such as "MZ_frmNormCard" becomes "MZ_rptNormCard".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP sends as
                    ' @OutputName, so the pivot reads what the procedure just produced.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MZ_tmpNormCard2]"
                End With
                Call FR_MenuFR.PivotShow(_pivot)
            Case Else
                Call FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region

#Region " RunSP "
    ''' <summary>
    ''' Works through the shared JS_SVR object, so parameters must be cleared before adding new
    ''' ones. Returns True whenever a table comes back, even an empty one.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _result As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptNormCard"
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
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If (DataDetail Is Nothing = False) Then
                _result = True
            End If
        Catch ex As Exception
            ' The form title is used as the caption, and the result stays False.
            XtraMessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _result
    End Function
#End Region

#Region " Me "
    ''' <summary>
    ''' Does nothing unless a caller set ParaFR.IsThrilldown. Each "&lt;Listed&gt;" marker in the
    ''' list IDs is turned into "%" before the values go back into the selectors.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If (ParaFR.IsThrilldown = False) Then
            Exit Sub
        End If
        AP_iData1.Value = ParaFR.iData
        AP_Option21.Value = ParaFR.iReport
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_ItemGrpListed1.Text = Replace(ParaFR.ItemGrpID, "<Listed>", "%")
        AP_ItemListed1.Text = Replace(ParaFR.ItemID, "<Listed>", "%")
        AP_ColorListed1.Text = Replace(ParaFR.ColorID, "<Listed>", "%")
        AP_SizeListed1.Text = Replace(ParaFR.SizeID, "<Listed>", "%")
        ' Cleared before Print so that later activations, such as focus returning to the form, do
        ' not run the report again.
        ParaFR.IsThrilldown = False
        Call Print(ParaFR.iReturn)
    End Sub

    ''' <summary>
    ''' The date selector is loaded before the grid is set up. The print bar handlers are attached
    ''' only here, so its buttons do nothing before Load.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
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
            ' The same Except filter is given to the item list below.
            .Listed.Except = "(IsLocked=0) AND (iItem>=7)"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(IsLocked=0) AND (iItem>=7)"
        End With
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' The color and size selectors show only when setup enables them, though Print still
            ' checks them and sends their text.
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
        [Grid]()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    ''' <summary>
    ''' Mode 1 falls to Case Else in Print, so it opens the report viewer.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub
#End Region

End Class
