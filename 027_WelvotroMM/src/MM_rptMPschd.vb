' Collects filter choices for a scheduling report, passes them through ParaFR to the stored
' procedure MM_rptMPschd, and shows the result in one of three ways: as a printed report, as a
' banded grid with one column per day, or as a pivot. On load, the form sets up each list control
' and a default period, then builds the grid bands from the saved layout. Print checks the period,
' saves every filter control, fills ParaFR and calls RunSP, which replaces DataList. In grid mode,
' DateCol rebuilds the date band before binding. When IsThrilldown is set, Activated restores the
' filters from ParaFR and runs Print again, and double-clicking a row opens the SO or MP entry for
' that row.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class MM_rptMPschd

    ''' <summary>
    ''' Holds the table returned by RunSP, and in grid mode it is bound as the grid's data source.
    ''' </summary>
    Private Property DataList As New DataTable
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Field name of the date column one day before the period start, as set by DateCol.
    ''' </summary>
    Private Property OverDueCol As String = ""
    ''' <summary>
    ''' Grid adds this one band instance to the grid, and DateCol clears and refills its columns on
    ''' each grid run, so the instance must not be replaced.
    ''' </summary>
    Private Property grdBandDate As New JS_HeaderBand

    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        ' Applies the saved layout for this menu, which decides whether the columns checked below
        ' already exist.
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-populated only when no saved layout supplied any, so the first data
            ' bind creates them from DataList.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40
        End With
        ' Without saved columns only the date band, which DateCol fills, is added.
        If dgbGrid.Columns.Count <= 0 Then dgbGrid.Bands.Add(grdBandDate) : Exit Sub

        Dim bandQty1 As JS_HeaderBand
        Dim bandQty2 As JS_HeaderBand

        bandQty1 = New JS_HeaderBand
        With bandQty1
            .Caption = "Triển khai"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("DevDate"))
            .Columns.Add(dgbGrid.Columns("UMID1"))
            .Columns.Add(dgbGrid.Columns("QtyRQUM1"))
            .Columns.Add(dgbGrid.Columns("QtyBAUM1"))
            .Columns.Add(dgbGrid.Columns("QtyMPUM1"))
        End With

        ' With VisibleIndex 3, the date band sits between the two quantity bands, whose indexes
        ' are 2 and 4.
        With grdBandDate
            .Caption = "Lịch triển khai"
            .VisibleIndex = 3
        End With

        bandQty2 = New JS_HeaderBand
        With bandQty2
            .Caption = "Sản phẩm lập kế hoạch"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        dgbGrid.Bands.Add(bandQty1)
        dgbGrid.Bands.Add(grdBandDate)
        dgbGrid.Bands.Add(bandQty2)

        dgbGrid.BestFitColumns()
    End Sub

    Private Sub DateCol()
        Dim bandLayout As New JS_BandedLayout
        Dim Date01 As Date

        With bandLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .BandDate = grdBandDate
        End With
        ' Clearing first keeps date columns from an earlier run from piling up in the band.
        grdBandDate.Columns.Clear()

        ' For example, a period from day 10 to day 20 gives Date01 as day 9, so DateColAdd gets
        ' the range day 9 to day 20 and day 9 becomes the overdue column.
        Date01 = DateAdd(DateInterval.Day, -1, AP_PeriodDate1.Date1)
        OverDueCol = JS_Date2Col(Date01)

        bandLayout.DateColAdd(Date01, AP_PeriodDate1.Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q", -1, -1, True)

        ' Depends on DateColAdd having made a column whose name equals JS_Date2Col(Date01).
        dgbGrid.Columns(OverDueCol).Caption = "Trễ hẹn"

    End Sub
    Private Function BefPrint() As Boolean
        ' A negative result means the end date is before today; for example, Date2 set to
        ' yesterday gives -1 and the run is refused.
        If (DateDiff(DateInterval.Day, Today(), AP_PeriodDate1.Date2())) < 0 Then
            JS_ShowAlert(Me, "Lịch in phải sau ngày hiện tại.", "Thông báo . . .")
            Return False
        Else
            ' Only the span from Date1 to Date2 is checked: day 1 to day 31 gives 30 and is
            ' allowed, and any wider span is refused.
            If (DateDiff(DateInterval.Day, AP_PeriodDate1.Date1, AP_PeriodDate1.Date2)) > 30 Then
                JS_ShowAlert(Me, "Anh/Chị chỉ có thể in lịch nhận hàng trong vòng 30 ngày, kể từ hôm nay.", "Thông báo . . .")
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' _iReturn is 1 for the report, 2 for the grid and 3 for the pivot, as passed by the print-bar
    ''' handlers and by a replay from Activated.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If BefPrint() = False Then Exit Sub

        ' The controls are saved in this order, and the first one that returns False stops the run
        ' before the procedure is called.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave() = False Then Exit Sub
        If AP_MPListed1.DataSave() = False Then Exit Sub
        If AP_ItemRoot1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub
        If AP_Creator1.DataSave() = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is left empty, so only IsBranch carries the state of the branch control.
            .BranchID = ""
            .SOID = AP_SOListed1.Text
            .MOID = AP_MPListed1.Text
            .CreatorID = AP_Creator1.Text
            .ProductID = AP_ItemRoot1.Text
            .ItemID = AP_ItemListed1.Text
            .IsChecked = optMP.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and it is sent as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = optMP.Value
            ' Joins each control's selected-text summary in the same order as the saves above.
            .OptionText = AP_Branch1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected &
                          AP_ItemRoot1.TextSelected & AP_ItemListed1.TextSelected & AP_Creator1.TextSelected
        End With

        ' If RunSP fails with an exception, DataList stays as this new, empty table.
        DataList = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                ' DateCol must run before binding so that the date columns exist when DataSource
                ' is set.
                DateCol()
                dgcGrid.DataSource = DataList
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides when rows come back and stays visible when none do,
                ' so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim pivot As New FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value sent as
                    ' @OutputName, so the pivot reads what the RunSP call just before it produced.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMPschd2]"
                End With
                MenuFR.PivotShow(pivot)
            Case Else
                ' Mode 1, and any value other than 2 or 3, goes to the report viewer with ParaFR.
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Returns False on any exception, which is shown to the user here, or when no table comes back.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bOK As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMPschd"
                .SqlParaClear()
                ' The parameter names must match the procedure's; note that MOID feeds @MPID,
                ' ProductID feeds @RItemID, iFilter feeds @iMP and IsChecked feeds @IsBal.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MOID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMP", ParaFR.iFilter)
                .SqlParaAdd("@IsBal", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()
            End With

            ' A table with zero rows still counts as success.
            If DataList IsNot Nothing Then bOK = True
        Catch ex As Exception
            JS_ShowAlert(Me, ex.Message, "Thông báo . . .")

        End Try

        Return bOK
    End Function
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Acts only when ParaFR carries the IsThrilldown flag, and otherwise activation does
        ' nothing.
        If ParaFR.IsThrilldown = False Then Exit Sub

        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' Every "<Listed>" is replaced with "%", ignoring case, before the text goes back into the
        ' control.
        AP_SOListed1.Text = Replace(ParaFR.SOID, "<Listed>", "%", 1, -1, CompareMethod.Text)
        AP_MPListed1.Text = Replace(ParaFR.MOID, "<Listed>", "%", 1, -1, CompareMethod.Text)
        optMP.Value = CByte(ParaFR.iFilter)
        optMP.IsChecked = ParaFR.IsChecked

        ' Clearing the flag before Print stops later activations of the form from running the
        ' report again.
        ParaFR.IsThrilldown = False

        ' Replays the output mode stored in ParaFR.iReturn.
        Print(CByte(ParaFR.iReturn))
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            ' Each list control gets the session, the menu, a list ID and a filter ID, and some
            ' also get an Except condition string that narrows their list.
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
            .Listed.Except = "(iSOType>0)"
        End With
        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
            .Listed.Except = ""
        End With
        With AP_ItemRoot1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem NOT IN (0,3,4,5))"
        End With
        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        AP_PeriodDate1.DataLoad()
        AP_PeriodDate1.Date1 = Today()
        ' The default period runs from today to ten days ahead, which passes both BefPrint checks:
        ' the end is not past and the span is 10.
        AP_PeriodDate1.Date2 = DateAdd(DateInterval.Day, 10, Today())

        ' Bands are built before any data exists, and the date band gets its columns only on a
        ' grid run.
        Grid()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub dgvGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double-click on a data row, since a negative row handle is not a data
        ' row.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim menu As New JS_MenuAllow
            With menu
                ' A click in the SOID column opens the SO menu for that row's SOID, and a click in
                ' any other column opens the MP menu for its MPID.
                If e.Column.FieldName.Equals("SOID") = True Then
                    .MenuID = "SO"
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
                Else
                    .MenuID = "MP"
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
                End If
            End With
            AP_Menu.MenuMdi(menu)
        End If
    End Sub
End Class
