' Runs an item ending-balance report. On load, the form sets up the five filter pickers and the
' banded grid layout and hooks up the print-bar buttons. Each button calls Print, which checks the
' pickers, copies the filters into ParaFR and runs the stored procedure through RunSP. The result
' then goes to the grid, a pivot view or the report viewer. Double-clicking a grid row reuses the
' same ParaFR to open a card or ledger for that item.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid

Imports Welvotro.AP.AP_Shared

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_SQL
Imports Welvotro.Libs.JS_Message
Imports Welvotro.Libs.JS_BandedLayout
Imports Welvotro.Libs.JS_Enum

Imports Welvotro.FR
Imports Welvotro.FR.FR_Shared
Imports Welvotro.FR.FR_clsReport
Imports Welvotro.FR.FR_clsPivot

Imports System.ComponentModel

Public Class IM_rptItemEnd

#Region "Data"
    ''' <summary>
    ''' Holds the rows from the last RunSP call. Print resets it first, so if RunSP fails the grid
    ''' gets an empty table instead of the previous result.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
#End Region
    ''' <summary>
    ''' Shared by Print, RunSP and the grid double-click. SessionID is read in Load and RunSP but
    ''' never assigned in this class, so it must be set before the form loads.
    ''' </summary>
    Property ParaFR As New JS_ParaFR
#Region "Grid :"
    Private Sub Grid()

        dgcGrid.Dock = DockStyle.Fill

        ' The saved layout for this menu ID creates the grid's columns. If it creates none,
        ' AutoPopulateColumns is turned on and the method exits early, because the named columns
        ' used below would not exist yet.
        Dim G As New JS_BandedLayout
        With G
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        G = Nothing

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            If .Columns.Count <= 0 Then Exit Sub

            ' Quantity-only mode hides the four cost columns; they stay in their bands below.
            If Welvotro.AP.AP_Shared.DefaultIM.IsOnlyQty = True Then
                .Columns("DCostUM1").Visible = False
                .Columns("DCostUM2").Visible = False
                .Columns("DCostUM3").Visible = False
                .Columns("DCostAmt").Visible = False
            End If
        End With

        ' Each JS_HeaderBand groups the name, quantity and cost columns for one unit of measure.
        ' DCostAmt sits only in the first unit's band.
        Dim U1 As New JS_HeaderBand
        With U1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("DQtyUM1"))
            .Columns.Add(dgbGrid.Columns("DCostUM1"))
            .Columns.Add(dgbGrid.Columns("DCostAmt"))
        End With

        Dim U2 As New JS_HeaderBand
        With U2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("DQtyUM2"))
            .Columns.Add(dgbGrid.Columns("DCostUM2"))
        End With

        Dim U3 As New JS_HeaderBand
        With U3
            .Caption = "Đơn vị tính 3"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM3Name"))
            .Columns.Add(dgbGrid.Columns("DQtyUM3"))
            .Columns.Add(dgbGrid.Columns("DCostUM3"))
        End With

        Dim U4 As New JS_HeaderBand
        With U4
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("ItemGrpName1"))
            .Columns.Add(dgbGrid.Columns("StoreName1"))
            .Columns.Add(dgbGrid.Columns("SeriesName1"))
        End With

        dgbGrid.BandFixed.Caption = "Mặt hàng"
        dgbGrid.BandScroll.Caption = "Mặt hàng"

        dgbGrid.Bands.Add(U1)
        dgbGrid.Bands.Add(U2)
        dgbGrid.Bands.Add(U3)
        dgbGrid.Bands.Add(U4)

        ' Column widths are fitted again in Print once data is bound.
        dgbGrid.BestFitColumns()

    End Sub
#End Region
#Region " Print"
    Private Sub Print(ByVal _iReturn As Byte)

        ' Each picker must save its selection. The first one that fails stops Print before ParaFR
        ' is changed or the procedure runs.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' For example, menu ID "IM05" with option group 3 gives ReportID "IM05.3".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid path (2) sets IsReturn, which RunSP passes as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' Joins the selected texts of the five pickers in this order, for display with the
            ' report.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        ' 1 comes from the print button, 2 from grid and 3 from pivot, through the handlers wired
        ' in Load.
        Select Case _iReturn
            Case 2  'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                ' Hides the filter panel when rows came back so the grid gets the space. With no
                ' rows it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If

            Case 3  'Pivot
                Dim P As New FR_clsPivot
                With P
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is derived from the form name by swapping "_frm" for
                    ' "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table named from the same JS_OutputName that RunSP sends as
                    ' @OutputName. For example, "ABC" gives [zABC_IM_tmpItemEnd2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpItemEnd2]"
                End With
                MenuFR.PivotShow(P)

            Case Else
                MenuFR.ReportShow(ParaFR)

        End Select

    End Sub
    ''' <summary>
    ''' Returns True only when a table came back. Any exception gives False and shows its message.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptItemEnd"
                .SqlParaClear()

                ' Of the period, only Date2 is sent. Date1, PeriodID and BranchID reach only the
                ' report or pivot, through ParaFR.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical)
        End Try
    End Function
#End Region

#Region "Load - Unload :"
    ''' <summary>
    ''' Each picker gets the session, the menu and a list ID, and its filter ID is set equal to that
    ''' list ID.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = .ListID
        End With

        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = .ListID
            ' The account picker leaves out rows that match this expression.
            .Except = "((IsParent=0) AND (iAccount=5))"
        End With
        With AP_StoreListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLS"
            .FilterID = .ListID
        End With
        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIG"
            .FilterID = .ListID
        End With
        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = .ListID
        End With

        ' The grid is built before any data is bound, so its columns come only from the saved
        ' layout.
        Grid()

        AP_PeriodDate1.DataLoad()
        ' The end date is set after DataLoad so that it is not overwritten.
        AP_PeriodDate1.Date2 = JS_CurrentDate

        ' Option 3 is the default. In quantity-only mode the checkbox is forced on and locked, so
        ' a double-click always opens the card.
        AP_Option2Chk1.ValueGrp = 3
        If Welvotro.AP.AP_Shared.DefaultIM.IsOnlyQty = True Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If

        ' These handlers are added here rather than with Handles, so they run only once Load has
        ' finished.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot

    End Sub
#End Region

    Private Sub AP_Option2Chk1_ValueChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option 2 forces the checkbox on. Moving to another option does not clear it.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a double-click on a data row; negative row handles, which DevExpress uses
        ' for group rows, are ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then

            ParaFR.iReturn = 2
            ' Replaces the item filter in ParaFR with the clicked row's ItemID. The next Print
            ' sets it back from the picker.
            ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")

            ' The checkbox chooses the item card, otherwise the ledger is opened.
            If AP_Option2Chk1.IsChecked = True Then
                IM_Print.IM_Card(ParaFR)
            Else
                IM_Print.IM_Ledger(ParaFR)
            End If

        End If
    End Sub
End Class
