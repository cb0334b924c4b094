' Builds an inventory movement report from the filter pickers, a period and a filter option, then
' shows the result as a printed report, an in-form grid or a pivot. Each path goes through Print:
' the pickers are saved, their values are copied into ParaFR, and RunSP passes them to the stored
' procedure IM_rpt82MoveTrial. The print bar's three buttons call Print with 1, 2 or 3.
' Me_Activated replays Print when ParaFR arrives with IsThrilldown set. DataDetail holds the last
' result, and it is the grid's data source only in grid mode.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Public Class IM_rpt82MoveTrial
    Inherits JS_Form

#Region " Private Dim "
    ''' <summary>
    ''' Replaced on every Print. After a failed RunSP it stays as the empty table Print created.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
#End Region

#Region " Private Procedure"
    ''' <summary>
    ''' Public, so a caller may fill it before the form activates. Me_Activated reads its drill-down
    ''' fields, and report mode hands the whole object to the report viewer.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        ' Applies the saved band layout for this menu before the grid options below are set.
        Dim clay As JS_BandLayout = New JS_BandLayout
        With clay
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        clay = Nothing

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' 2 shows the grid, 3 opens a pivot, and any other value, such as 1 from ClickPrint, opens the
    ''' report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Stops at the first picker whose DataSave fails, before ParaFR is touched or the
        ' procedure runs.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_Branch2.DataSave() Then Exit Sub
        If Not AP_IXListed1.DataSave() Then Exit Sub
        If Not AP_ObjectList1.DataSave() Then Exit Sub
        If Not AP_ObjectList2.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .EntryID = AP_IXListed1.Text
            .ObjectID = AP_ObjectList1.Text
            .ObjGrpID = AP_ObjectList2.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode. It reaches the procedure as @IsReturn.
            .IsReturn = IIf(iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value

            .iFilter = optFilter.ValueOpt
            .IsChecked = optFilter.IsChecked

            ' Joined in this fixed order, with the IX picker's text last.
            .OptionText = AP_Branch1.TextSelected + AP_Branch2.TextSelected +
                          AP_ObjectList1.TextSelected + AP_ObjectList2.TextSelected +
                          AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected +
                          AP_IXListed1.TextSelected
        End With

        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when rows came back, so an empty result leaves the
                ' filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim clsp As FR.FR_clsPivot = New FR.FR_clsPivot
                With clsp
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derived from the form name, e.g. a name "IM_frm82" gives "IM_rpt82". A name
                    ' without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table named from JS_OutputName, the same value RunSP sends as
                    ' @OutputName. RunSP must therefore succeed before this query has data.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmp82MoveTrial]"
                End With
                FR.FR_MenuFR.PivotShow(clsp)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns False when the procedure throws or returns no table. When it throws, the error
    ''' message is shown before Print stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt82MoveTrial"
                ' JS_SVR is shared, so parameters left from an earlier command are cleared before
                ' these are added.
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IXID", ParaFR.EntryID)
                .SqlParaAdd("@ObjectID1", ParaFR.ObjectID)
                .SqlParaAdd("@ObjectID2", ParaFR.ObjGrpID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)

                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@IsRemain", ParaFR.IsChecked)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataDetail = .ReturnDataTable()
            End With
            ' A table with zero rows still counts as success.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
#End Region

#Region " Me Handles"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown Then
            ' Any iReport above 2 is reset to 1.
            If ParaFR.iReport > 2 Then ParaFR.iReport = 1
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2
            AP_IXListed1.Text = ParaFR.EntryID
            ' Cleared before printing, so later activations of the form do not run the report
            ' again.
            ParaFR.IsThrilldown = False
            ' The output mode comes from ParaFR.iReturn, not from iReport.
            Print(ParaFR.iReturn)
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each picker is bound to the session and menu, with its own ListID. Both branch pickers
        ' share the FilterID "ADB", and both object pickers share "CLO".
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB1"
            .Listed.FilterID = "ADB"
        End With

        With AP_Branch2
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB2"
            .Listed.FilterID = "ADB"
        End With

        With AP_IXListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "IX"
            .Listed.FilterID = "IX"
            ' Passes this condition to the IX picker's list as its Except value.
            .Listed.Except = "(TransID='IX')"
        End With

        With AP_ObjectList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO1"
            .Listed.FilterID = "CLO"
        End With

        With AP_ObjectList2
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO2"
            .Listed.FilterID = "CLO"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        AP_PeriodDate1.DataLoad()
        ' The period picker is enabled only when the option value is above 1, so 1 disables it and
        ' 2 enables it. optFilter_ValueChanged applies the same rule.
        AP_PeriodDate1.Enabled = IIf(optFilter.ValueOpt > 1, True, False)
        IniGrid()

        With JS_PrintBar1
            ' Print-bar clicks reach Print only through these handlers, which are attached once at
            ' load.
            AddHandler .ClickPrint, AddressOf ClickPrint
            AddHandler .ClickGrid, AddressOf ClickGrid
            AddHandler .ClickPivot, AddressOf ClickPivot
        End With

    End Sub
    Private Sub optFilter_ValueChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles optFilter.ValueChanged
        AP_PeriodDate1.Enabled = IIf(optFilter.ValueOpt > 1, True, False)
    End Sub
#End Region

#Region " Menu Handle "
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region

#Region " Grid handles "
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double-click of a data row. Negative row handles are skipped.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim clo As Libs.JS_MenuAllow = New Libs.JS_MenuAllow
                With clo
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                ' Opens the document through the menu whose ID is the row's TransID, passing the
                ' row's DocumentID as the entry.
                AP.AP_Menu.MenuMdi(clo)
            End If
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' The column is matched by its Name, while the cell value is read by its FieldName.
        Select Case e.Column.Name
            Case "RQtyUM1", "RQtyUM2"
                Dim drwV As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Zero quantities keep the default look. Any other value is painted Tomato, with
                ' both colours set so the cell fill is uniform.
                If drwV(e.Column.FieldName) = 0 Then Exit Sub

                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato
        End Select
    End Sub

#End Region

End Class
