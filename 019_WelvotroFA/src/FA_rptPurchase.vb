' Collects branch, account, asset, period and data-option filters, runs the FA_rptPurchase stored
' procedure, and shows the result as a banded grid, a pivot or a printed report. Me_Load sets up
' the filter lists and binds the print-bar buttons to Print with a mode of 1, 2 or 3. Print copies
' the filters into ParaFR, and RunSP reads ParaFR to fill DataDetail. The mode then picks the
' output. Double-clicking a grid row opens that row's source document.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Grid
Public Class FA_rptPurchase
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
#Region "Thiết kế lưới"

    ''' <summary>
    ''' Loads the saved banded layout for this menu. Bands are built only when the layout already
    ''' supplies columns, because they look up columns by name.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns yet, lookups such as Columns("BaseAmtBefVat") would have nothing to add,
        ' so band setup is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        Dim xBand1 As New JS_HeaderBand
        With xBand1
            .Caption = "Giá trị tài sản"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("BaseAmtBefVat"))
            .Columns.Add(dgbGrid.Columns("BaseAmtVat"))
            .Columns.Add(dgbGrid.Columns("BaseAmtAftVat"))
        End With
        Dim xBand2 As New JS_HeaderBand
        With xBand2
            .Caption = ""
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("Memo1"))
        End With
        With dgbGrid
            .BandFixed.Caption = "Chứng từ"
            .BandScroll.Caption = "Tài sản"
            .Bands.Add(xBand1)
            .Bands.Add(xBand2)
        End With
        dgbGrid.BestFitColumns()
    End Sub
#End Region
    ''' <summary>
    ''' _iReturn picks the output: 2 binds the grid, 3 opens a pivot, and any other value, such as 1
    ''' from the print button, opens the report viewer.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If either control's DataSave returns False, the report is not run.
        If AP_Branch1.DataSave = False Then Return
        If AP_AcctListed1.DataSave = False Then Return
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed1.Text
            .EntryID = AP_AssetListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and RunSP sends this value as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 0
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_AssetListed1.TextSelected
        End With
        ' DataDetail is reset before each run. A failed query then leaves an empty table instead
        ' of the previous result.
        DataDetail = New DataTable
        If RunSP() = False Then Return
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows come back, the filter panel auto-hides to give the grid space. With no
                ' rows it stays visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
                Return
            Case 3
                Dim xPivot As New FR_clsPivot
                With xPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' This table name uses JS_OutputName, which RunSP also passes as @OutputName.
                    ' The pivot therefore depends on RunSP having run in this same call.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_FA_tmpPurchase2]"
                End With
                MenuFR.PivotShow(xPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
#Region "Run Store"
    ''' <summary>
    ''' Any exception shows its message and returns False, so the caller stops.
    ''' </summary>
    Function RunSP() As Boolean
        ' Defaults to False. It becomes True only if ReturnDataTable gives back a non-null table.
        RunSP = False
        Try

            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "FA_rptPurchase"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@AssetID", ParaFR.EntryID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If (Not DataDetail Is Nothing) Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
#Region "Form Event"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA4"
            ' Limits the account list to unlocked, non-parent accounts whose IDs start with 21 but
            ' not 214.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '21%') AND (AccountID NOT LIKE '214%'))"
        End With
        With AP_AssetListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "FL"
            .Listed.FilterID = "FL"
        End With
        AP_PeriodDate1.DataLoad()
        Call Grid()
        ' The handlers are attached on load, so each click of a print-bar button calls Print with
        ' a fixed mode.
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a double-click on a row with a non-negative handle. Group rows, which
        ' have negative handles, are ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then

            Dim xMenu As New JS_MenuAllow
            With xMenu
                ' The row's TransID is used as the menu to open and its DocumentID as the entry,
                ' and AP_Menu.MenuMdi receives both.
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            Call AP_Menu.MenuMdi(xMenu)

        End If
    End Sub
#End Region

End Class
