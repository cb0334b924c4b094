' Produces a fixed-asset liquidation report for a chosen period, branch, account and asset
' selection. On load it sets up the three pickers and the period, builds the banded grid, and
' wires the print bar's buttons to Print with modes 1, 2 and 3. Print copies the selections into
' ParaFR. RunSP passes those values to the FA_rptLiquidation stored procedure and fills
' DataDetail. Mode 2 binds that table to the grid, mode 3 opens a pivot over a query on a
' z-prefixed table named from JS_OutputName, and any other mode opens the report viewer.
' Double-clicking a grid row opens the document that row refers to.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class FA_rptLiquidation
    ''' <summary>
    ''' Replaced on every Print run; in grid mode it becomes the grid's data source.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable

#Region "Property and Sub, Function"
    Public Property ParaFR As New JS_ParaFR
#End Region

    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim bLayout As New JS_BandedLayout With {
            .GridID = Me.MenuAllow.MenuID,
            .BandedGrid = dgbGrid
        }
        bLayout.Layout()

        With dgbGrid
            ' Columns are generated from the data only when the saved layout supplied none, so a
            ' stored layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns yet, the named columns the bands need do not exist, so band setup is
        ' skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Groups the four amount columns under one captioned band placed after the fixed document
        ' band and the scrolling asset band; Band2 follows with Memo1 alone.
        Dim Band1 As New JS_HeaderBand With {
            .Caption = "Giá trị",
            .VisibleIndex = 2
        }
        With Band1
            .Columns.Add(dgbGrid.Columns("FaAmt"))
            .Columns.Add(dgbGrid.Columns("DepAmt"))
            .Columns.Add(dgbGrid.Columns("BaseAmtBefVat"))
            .Columns.Add(dgbGrid.Columns("GrossAmt"))
        End With

        Dim Band2 As New JS_HeaderBand With {
            .Caption = "",
            .VisibleIndex = 3
        }
        With Band2
            .Columns.Add(dgbGrid.Columns("Memo1"))
        End With

        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Tài sản"
        dgbGrid.Bands.Add(Band1)
        dgbGrid.Bands.Add(Band2)

        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Runs the query and then shows the result as a report, a grid or a pivot. It stops silently
    ''' if the branch or account selection is not accepted, and after an error message if the query fails.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)         ' 1: In    2: Xem Grid   3: Xem Pivot
        'Kiểm tra lưới
        If AP_Branch1.DataSave = False Then Return
        If AP_AcctListed1.DataSave = False Then Return

        'Sét tham số in
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed1.Text
            .EntryID = AP_AssetListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid mode (2); it reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 0
            ' The three selection texts are joined with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_AssetListed1.TextSelected
        End With

        'Sét DS
        DataDetail = New DataTable
        ' RunSP shows the error of any exception and returns False, so a failed query ends here
        ' after that message.
        If Me.RunSP = False Then Return

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The criteria panel hides only when there are rows to show, and stays open on an
                ' empty result so the user can change the filters.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim ClsPivot As New FR_clsPivot With {
                    .MenuID = MenuAllow.MenuID,
                    .PivotTitle = Me.Text,
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt"),
                    .Date1 = ParaFR.Date1,
                    .Date2 = ParaFR.Date2,
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_FA_tmLiquidation2]"
                }
                MenuFR.PivotShow(ClsPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        ' Stays False unless ReturnDataTable gives a table; an exception shows its message and
        ' leaves it False.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "FA_rptLiquidation"
                .SqlParaClear()
                ' SessionID is never set in Print, so ParaFR must already carry it when the form
                ' is used.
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
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
            ' Limits accounts to unlocked non-parent codes starting with 21 but not 214, e.g. 2111
            ' is listed and 2141 is not.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '21%') AND (AccountID NOT LIKE '214%'))"
        End With

        With AP_AssetListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "FL"
            .Listed.FilterID = "FL"
        End With
        AP_PeriodDate1.DataLoad()

        ' The grid layout is built before the print handlers are attached, so it exists before the
        ' first run.
        Grid()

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
        ' Reacts only to double-clicks on data rows; negative row handles are not data rows.
        If e.Clicks <= 1 Then Return
        If e.RowHandle < 0 Then Return

        ' The row's TransID picks the menu to open and its DocumentID the entry within it.
        Dim Me_Menu As New JS_MenuAllow With {
            .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID")),
            .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
        }
        AP.AP_Menu.MenuMdi(Me_Menu)
    End Sub
End Class
