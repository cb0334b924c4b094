' Shows a record's current values beside its logged history and highlights what changed. On load,
' IniGrid restores saved layouts and view options for six grids. DataLoad then runs one stored
' procedure six times, choosing the result set by @LogsNo: 1–3 fill the current master and two
' detail grids, and 6–8 fill the history master and its two detail grids. Moving the selected
' history row through BindLogs6 filters the history details to that log's LogsID. Custom-draw
' handlers colour history cells that differ from the current data, and paired LeftCoordChanged
' handlers keep each current grid and its history twin scrolled together.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class YY_rptViewLogs
    ''' <summary>
    ''' Current-record tables for LogsNo 1, 2 and 3; the first row of DataNow1 is the baseline that
    ''' each history list row is compared with.
    ''' </summary>
    Private Property DataNow1 As DataTable
    Private Property DataNow2 As DataTable
    Private Property DataNow3 As DataTable

    ''' <summary>
    ''' History tables for LogsNo 6, 7 and 8. DataLogs6 is reached through BindLogs6 so that row
    ''' selection can drive the detail filters.
    ''' </summary>
    Private Property DataLogs6 As DataTable
    Private Property DataLogs7 As DataTable
    Private Property DataLogs8 As DataTable
    Private Property BindLogs6 As New BindingSource
#Region "Ini Grid"
    Private Sub IniGrid()
        dgcList1.Dock = DockStyle.Fill
        Dim Layout1 As New Libs.JS_GridLayout
        With Layout1
            ' Grid IDs join the menu ID with a slot number. The history grids below reuse slots 1,
            ' 2 and 3, so each shares its saved layout with its current-data twin.
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "1"
            .GridView = dgvList1
            .Layout()
        End With

        With dgvList1
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "1"
            .OptionsView.ShowViewCaption = False
            .OptionsCustomization.AllowSort = False

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            ' Columns exist here only if the saved layout supplied them. ModifiedID and
            ' ModifiedDate are given new captions and rebound to CreatorID and CreatedDate for the
            ' current record.
            If .Columns.Count > 0 Then

                .Columns("ModifiedID").Caption = "Người tạo"
                .Columns("ModifiedID").FieldName = "CreatorID"
                .Columns("ModifiedDate").Caption = "Ngày tạo"
                .Columns("ModifiedDate").FieldName = "CreatedDate"
            End If
        End With

        dgcDetail2.Dock = DockStyle.Fill
        Dim Layout2 As New Libs.JS_BandLayout
        With Layout2
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "2"
            .BandGrid = dgbDetail2
            .Layout()
        End With

        With dgbDetail2
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "2"
            .ViewCaption = Me.Text
            .OptionsView.ShowViewCaption = False
            .OptionsCustomization.AllowSort = False

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        dgcDetail3.Dock = DockStyle.Fill
        Dim Layout3 As New Libs.JS_BandLayout
        With Layout3
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "3"
            .BandGrid = dgbDetail3
            .Layout()
        End With

        With dgbDetail3
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "3"
            .ViewCaption = Me.Text
            .OptionsView.ShowViewCaption = False
            .OptionsCustomization.AllowSort = False

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        '------------------Lich su--------------
        dgcList6.Dock = DockStyle.Fill
        Dim Layout6 As New Libs.JS_GridLayout
        With Layout6
            ' Same ID as dgvList1, so the history list loads the same column layout as the current
            ' list.
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "1"
            .GridView = dgvList6
            .Layout()
        End With

        With dgvList6
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "1"
            .OptionsView.ShowViewCaption = False
            .OptionsCustomization.AllowSort = False

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        dgcDetail7.Dock = DockStyle.Fill
        Dim Layout7 As New Libs.JS_BandLayout
        With Layout7
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "2"
            .BandGrid = dgbDetail7
            .Layout()
        End With

        With dgbDetail7
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "2"
            .ViewCaption = Me.Text
            .OptionsView.ShowViewCaption = False
            .OptionsCustomization.AllowSort = False

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        dgcDetail8.Dock = DockStyle.Fill
        Dim Layout8 As New Libs.JS_BandLayout
        With Layout8
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "3"
            .BandGrid = dgbDetail8
            .Layout()
        End With

        With dgbDetail8
            .GridID = "YY" & MenuAllow.ParaFR.MenuID & "3"
            .ViewCaption = Me.Text
            .OptionsView.ShowViewCaption = False
            .OptionsCustomization.AllowSort = False

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        ' Subscribed before DataLoad binds any data, so moves of the history position that happen
        ' during loading already reach the filter handler.
        AddHandler BindLogs6.PositionChanged, AddressOf PositionChanged
    End Sub
#End Region
#Region "Data Process"
    Private Sub DataLoad()
        ' The same command object is reused for all six calls. Parameters are cleared before each
        ' call, and only @LogsNo changes to pick the result set.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YY_svViewLogs_Get"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.ParaFR.MenuID)
            .SqlParaAdd("@MRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@LogsNo", 1)
            DataNow1 = .ReturnDataTable()
            dgcList1.DataSource = DataNow1


            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.ParaFR.MenuID)
            .SqlParaAdd("@MRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@LogsNo", 2)
            DataNow2 = .ReturnDataTable()
            dgcDetail2.DataSource = DataNow2

            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.ParaFR.MenuID)
            .SqlParaAdd("@MRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@LogsNo", 3)
            DataNow3 = .ReturnDataTable()
            dgcDetail3.DataSource = DataNow3

            '-----------Lich su------------------
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.ParaFR.MenuID)
            .SqlParaAdd("@MRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@LogsNo", 6)
            ' DataLogs6 is assigned before BindLogs6 gets its data source because PositionChanged
            ' reads DataLogs6 whenever the binding position moves.
            DataLogs6 = .ReturnDataTable()
            BindLogs6.DataSource = DataLogs6
            dgcList6.DataSource = BindLogs6

            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.ParaFR.MenuID)
            .SqlParaAdd("@MRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@LogsNo", 7)
            DataLogs7 = .ReturnDataTable()
            dgcDetail7.DataSource = DataLogs7

            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.ParaFR.MenuID)
            .SqlParaAdd("@MRowID", MenuAllow.ParaFR.MRowID)
            .SqlParaAdd("@LogsNo", 8)
            DataLogs8 = .ReturnDataTable()
            dgcDetail8.DataSource = DataLogs8

            ' The third tab is shown only when the level-8 result has columns; an empty schema
            ' hides it.
            page3.PageVisible = DataLogs8.Columns.Count > 0

            dgvList1.BestFitColumns()
            dgvList6.BestFitColumns()
            dgbDetail2.BestFitColumns()
            dgbDetail3.BestFitColumns()
            dgbDetail7.BestFitColumns()
            dgbDetail8.BestFitColumns()
        End With
    End Sub
    Private Sub PositionChanged()
        ' Position is -1 when the history list is empty, so there is no log to filter by.
        If BindLogs6.Position < 0 Then Exit Sub
        ' Indexes the table by binding position. This relies on the binding source presenting rows
        ' in table order, and sorting is switched off in the grid.
        Dim currentDataRow As DataRow = DataLogs6.Rows(BindLogs6.Position)

        ' Both history detail grids are narrowed to the selected log. For example, selecting a log
        ' with LogsID 42 shows only detail rows whose LogsID is 42.
        dgbDetail7.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[LogsID] = ?", currentDataRow("LogsID"))
        dgbDetail8.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[LogsID] = ?", currentDataRow("LogsID"))
    End Sub
#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
    End Sub

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on every activation, not only after the first load.
        ShowFull()
    End Sub


    Private Sub dgvList6_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList6.CustomDrawCell
        ' Compares each history cell against the single current row. Nothing is coloured when
        ' there is no current row, when the field is missing from either table, or for the row ID,
        ' action and modification columns.
        If DataNow1.Rows.Count <= 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If Not DataLogs6.Columns.Contains(e.Column.FieldName) Then Exit Sub
        If Not DataNow1.Columns.Contains(e.Column.FieldName) Then Exit Sub
        If {"iRowID", "Action", "ModifiedID", "ModifiedDate"}.Contains(e.Column.FieldName) Then Exit Sub

        Dim rowNow As DataRow = DataNow1.Rows(0)
        Dim rowWarehouse As DataRow = dgvList6.GetDataRow(e.RowHandle)
        ' Equals compares boxed values, so DBNull matches DBNull, but an Integer 5 and a Long 5
        ' count as different. For example, a current Name "A" beside a logged Name "B" colours the
        ' cell.
        If rowNow(e.Column.FieldName).Equals(rowWarehouse(e.Column.FieldName)) Then Exit Sub
        e.Appearance.BackColor = Color.LightSalmon
        e.Appearance.BackColor2 = Color.LightSalmon
    End Sub

    Private Sub dgbDetail7_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbDetail7.CustomDrawCell
        If DataNow2.Rows.Count <= 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If Not DataLogs7.Columns.Contains(e.Column.FieldName) Then Exit Sub
        If Not DataNow2.Columns.Contains(e.Column.FieldName) Then Exit Sub

        If {"iRowID", "LogsID"}.Contains(e.Column.FieldName) Then Exit Sub

        Dim rowWarehouse As DataRow = dgbDetail7.GetDataRow(e.RowHandle)

        ' Detail rows are matched by RowID, not by position. An equal value leaves the cell plain
        ' and a different one colours it. A history row with no current row of the same RowID also
        ' stays plain, because the loop ends without a match.
        For Each rowNow As Object In DataNow2.Rows
            If Not rowNow.Item("RowID").Equals(rowWarehouse("RowID")) Then Continue For
            If rowNow.Item(CType(e.Column, DevExpress.XtraGrid.Columns.GridColumn).FieldName).Equals(rowWarehouse(e.Column.FieldName)) Then Exit Sub
            e.Appearance.BackColor = Color.SandyBrown
            e.Appearance.BackColor2 = Color.SandyBrown
            Exit For
        Next
    End Sub


    ''' <summary>
    ''' Same RowID matching as dgbDetail7, but against the third current table.
    ''' </summary>
    Private Sub dgbDetail8_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbDetail8.CustomDrawCell
        If DataNow3.Rows.Count <= 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If Not DataLogs8.Columns.Contains(e.Column.FieldName) Then Exit Sub
        If Not DataNow3.Columns.Contains(e.Column.FieldName) Then Exit Sub
        If {"iRowID", "LogsID"}.Contains(e.Column.FieldName) Then Exit Sub

        Dim rowWarehouse As DataRow = dgbDetail8.GetDataRow(e.RowHandle)

        For Each rowNow As Object In DataNow3.Rows
            If Not rowNow.Item("RowID").Equals(rowWarehouse("RowID")) Then Continue For
            If rowNow.Item(CType(e.Column, DevExpress.XtraGrid.Columns.GridColumn).FieldName).Equals(rowWarehouse(e.Column.FieldName)) Then Exit Sub
            e.Appearance.BackColor = Color.SandyBrown
            e.Appearance.BackColor2 = Color.SandyBrown
            Exit For
        Next
    End Sub

    Private Sub dgvList1_LeftCoordChanged(sender As Object, e As EventArgs) Handles dgvList1.LeftCoordChanged
        ' The equality check ends the loop. Setting dgvList6 raises its own LeftCoordChanged,
        ' which then finds both values equal and exits.
        If dgvList6.LeftCoord = dgvList1.LeftCoord Then Exit Sub
        dgvList6.LeftCoord = dgvList1.LeftCoord
    End Sub

    Private Sub dgvList6_LeftCoordChanged(sender As Object, e As EventArgs) Handles dgvList6.LeftCoordChanged
        If dgvList6.LeftCoord = dgvList1.LeftCoord Then Exit Sub
        dgvList1.LeftCoord = dgvList6.LeftCoord
    End Sub

    ''' <summary>
    ''' Keeps the first current detail grid and its history twin scrolled together, with the same
    ''' guard against endless back-and-forth updates.
    ''' </summary>
    Private Sub dgbDetail2_LeftCoordChanged(sender As Object, e As EventArgs) Handles dgbDetail2.LeftCoordChanged
        If dgbDetail2.LeftCoord = dgbDetail7.LeftCoord Then Exit Sub
        dgbDetail7.LeftCoord = dgbDetail2.LeftCoord
    End Sub

    Private Sub dgbDetail7_LeftCoordChanged(sender As Object, e As EventArgs) Handles dgbDetail7.LeftCoordChanged
        If dgbDetail2.LeftCoord = dgbDetail7.LeftCoord Then Exit Sub
        dgbDetail2.LeftCoord = dgbDetail7.LeftCoord
    End Sub

    ''' <summary>
    ''' Same pairing for the third current detail grid and the level-8 history grid.
    ''' </summary>
    Private Sub dgbDetail3_LeftCoordChanged(sender As Object, e As EventArgs) Handles dgbDetail3.LeftCoordChanged
        If dgbDetail3.LeftCoord = dgbDetail8.LeftCoord Then Exit Sub
        dgbDetail8.LeftCoord = dgbDetail3.LeftCoord
    End Sub
    Private Sub dgbDetail8_LeftCoordChanged(sender As Object, e As EventArgs) Handles dgbDetail8.LeftCoordChanged
        If dgbDetail3.LeftCoord = dgbDetail8.LeftCoord Then Exit Sub
        dgbDetail3.LeftCoord = dgbDetail8.LeftCoord
    End Sub
End Class
