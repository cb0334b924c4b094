' Builds a returns report: the user sets filters in the list controls and the period picker, then
' one of the three print-bar buttons runs the PM_rptReturn stored procedure. The result goes to a
' banded grid, a pivot viewer or the printed report. ParaFR carries the filter values from Print
' into RunSP and the report viewer, and DataDetail holds the returned table. Load configures the
' lists and the grid and attaches the button handlers, so the buttons do nothing before the form
' has loaded. Double-clicking a grid row opens the document that row came from.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP
Imports System.Windows.Forms
Public Class PM_rptReturn
    Inherits JS_Form
#Region "Local Variables"
    ''' <summary>
    ''' Replaced on every Print and again by RunSP; it is bound to the grid only in grid mode (2).
    ''' </summary>
    Private Property DataDetail() As New DataTable
    ''' <summary>
    ''' Print fills this before each query. SessionID is read in Load and RunSP but never assigned
    ''' in this class, so it must be set before the form loads.
    ''' </summary>
    Property ParaFR() As New JS_ParaFR
#End Region
#Region "METHOD"
    ''' <summary>
    ''' Applies the saved layout for this menu before any data is bound. The extra header bands are
    ''' built only when that layout already supplied columns.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim _LayoutGrd As New JS_BandLayout
        With _LayoutGrd
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' With no saved columns, the grid creates its columns from the first bound table
            ' instead, for example when Print(2) first sets DataSource.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' If the layout gave 0 columns, the bands are skipped. The named columns they need do not
        ' exist yet.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        Dim _Band2 As New JS_HeaderBand
        With _Band2
            .Caption = "Mặt hàng"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("ItemID"))
            .Columns.Add(dgbGrid.Columns("ItemName1"))
            .Columns.Add(dgbGrid.Columns("ColorID"))
            .Columns.Add(dgbGrid.Columns("SizeID"))
            .Columns.Add(dgbGrid.Columns("AbcID"))
        End With
        Dim _Band3 As New JS_HeaderBand
        With _Band3
            .Caption = "Số lượng"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UMName"))
            .Columns.Add(dgbGrid.Columns("QtyUM"))
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
        End With
        Dim _Band4 As New JS_HeaderBand
        With _Band4
            .Caption = "Giá trị"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("BaseAmtBefVat"))
            .Columns.Add(dgbGrid.Columns("BaseAmtVat"))
            .Columns.Add(dgbGrid.Columns("BaseAmtAftVat"))
        End With
        Dim _Band5 As New JS_HeaderBand
        With _Band5
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("IvmAcctID"))
            .Columns.Add(dgbGrid.Columns("StoreID"))
            .Columns.Add(dgbGrid.Columns("LocalID"))
            .Columns.Add(dgbGrid.Columns("Remark1"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With
        ' The layout is expected to provide bands 0 and 1. The four new bands are appended after
        ' them with VisibleIndex 2 to 5, so they show in that order.
        dgbGrid.Bands(0).Caption = "Chứng từ"
        dgbGrid.Bands(1).Caption = "Chi tiết chứng từ"
        dgbGrid.Bands.Add(_Band2)
        dgbGrid.Bands.Add(_Band3)
        dgbGrid.Bands.Add(_Band4)
        dgbGrid.Bands.Add(_Band5)
    End Sub
    ''' <summary>
    ''' _iReturn selects the output: 2 shows the grid, 3 opens the pivot, and any other value
    ''' (Print(1)) opens the report. Each list control must pass its DataSave check, otherwise
    ''' nothing is queried.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ColorListed1.DataSave = False Then Exit Sub
        If AP_SizeListed1.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .AccountID = AP_AcctListed1.Text
            .ObjectID = AP_ObjListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sends @IsReturn as True. Report and pivot runs send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = optObj.Value
            ' Joins the selected-item text of every filter list, in this fixed order, into one
            ' string for the report viewer.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With
        '------------------------
        DataDetail = New DataTable
        ' If the query failed, the previous output stays as it was.
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows came back, the filter panel auto-hides to free space. With 0 rows it
                ' stays visible so the user can change the filters.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                Dim objPivot As New FR_clsPivot
                With objPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot layout file from the form name, for example a name
                    ' "PM_frmReturn" gives "PM_rptReturn".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table whose name is built from JS_OutputName, the same value RunSP
                    ' passes as @OutputName. This only works after RunSP has run in this call. For
                    ' an output name "ABC" the query reads [zABC_PM_tmpReturn2].
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_PM_tmpReturn2" + "]"
                End With
                FR_MenuFR.PivotShow(objPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when a table came back. Any exception leaves the result False and shows its
    ''' message.
    ''' </summary>
    Function RunSP() As Boolean
        ' Starts as False, so the exception path and a Nothing table both report failure.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptReturn"
                ' JS_SVR is shared, so parameters left from an earlier command must be cleared
                ' before adding these.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The procedure's @iObject parameter takes ParaFR.iReport, which Print copies from
                ' optObj.
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A table with 0 rows still counts as success. Print then binds it and keeps the
            ' filter panel visible.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try
    End Function
#End Region
#Region "EVENTS"
    ''' <summary>
    ''' Each list gets its list and filter IDs before the period picker loads and Grid runs. The
    ''' print-bar handlers are attached here, once per load.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = "CLA"
            ' This expression is handed to the list as its Except setting, alongside the CLA list
            ' ID.
            .Except = "((IsParent=0) AND (iAccount=5))"
        End With
        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "(IsVendor=1)"
        End With
        With AP_StoreListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLS"
            .FilterID = "CLS"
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
        With AP_ColorListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIC"
            .FilterID = "CLIC"
        End With
        ' The color and size lists are hidden according to setup flags. Print still checks their
        ' DataSave and sends their Text to the query.
        AP_ColorListed1.Visible = JS_SetupAP.IsColor
        With AP_SizeListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIZ"
            .FilterID = "CLIZ"
        End With
        AP_SizeListed1.Visible = JS_SetupAP.IsSize
        AP_PeriodDate1.DataLoad()
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub
    ''' <summary>
    ''' Only a multi-click acts. Negative row handles, such as group rows, are ignored.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Return
            Dim oMenu As New JS_MenuAllow
            With oMenu
                ' The row's TransID becomes the menu to open, and its DocumentID the entry within
                ' it.
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP_Menu.MenuMdi(oMenu)
        End If
    End Sub
#End Region
End Class
