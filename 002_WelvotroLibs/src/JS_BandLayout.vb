' Builds a DevExpress banded grid view (BandGrid) from configuration rows selected by GridID, then
' lets callers append runtime date columns and data-driven dynamic columns. Layout runs the fixed
' order grid options, bands, columns, merge flag, footer count, because CreateCol reads the
' read-only flag that CreateGrid sets and needs the bands to exist before it can assign owner
' bands. DateColAdd and DynColAdd tag their columns "DateCol" or "Dynamic" so a later call can
' remove them, together with their group summaries, before adding new ones. The editor event
' handlers in the region at the end forward button presses and keys to BandGrid. Option Compare
' Text makes the string = and Select Case tests in this file case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Linq

''' <summary>
''' Định dạng trường dữ liệu và band,...v.v..
''' </summary>
''' <remarks></remarks>
Public Class JS_BandLayout
    ''' <summary>
    ''' Key that selects the rows of JS_dtGridList, JS_dtGridColu and JS_dtGridBand; matching
    ''' ignores case under the current culture.
    ''' </summary>
    Property GridID As String = ""
    ''' <summary>
    ''' The view every method here fills. Layout clears its columns, bands, group summaries and
    ''' sorting first, so calling Layout again rebuilds it rather than adding to it.
    ''' </summary>
    Property BandGrid As New JS_GridBand
    ''' <summary>
    ''' Set to True by CreateCol as soon as any column row has IsMerge. Nothing in this class sets
    ''' it back to False, so it stays True for later Layout calls on the same instance.
    ''' </summary>
    Private Property IsMerge As Boolean = False
    ''' <summary>
    ''' Tạo mẫu grid theo tham số
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Layout()
        ' The configuration tables are loaded on first use, when the column table is still
        ' Nothing.
        If JS_dtGridColu Is Nothing Then JS_GridInfoLoad()
        ' Each of the three queries keeps only the rows of one table that belong to this GridID.
        ' The results are then turned into DataTables so their rows can be indexed.
        Dim gl = From row In JS_dtGridList Where row.Field(Of String)("GridID").Equals(GridID, StringComparison.CurrentCultureIgnoreCase) Select row
        Dim gc = From row In JS_dtGridColu Where row.Field(Of String)("GridID").Equals(GridID, StringComparison.CurrentCultureIgnoreCase) Select row
        Dim gb = From row In JS_dtGridBand Where row.Field(Of String)("GridID").Equals(GridID, StringComparison.CurrentCultureIgnoreCase) Select row
        Dim dtGrid As DataTable = JS_Linq2Table(gl, JS_dtGridList)
        Dim dtGridColu As DataTable = JS_Linq2Table(gc, JS_dtGridColu)
        Dim dtGridBand As DataTable = JS_Linq2Table(gb, JS_dtGridBand)
        ' The view is cleared before the grid row is checked. For a GridID with no grid row the
        ' view is left empty, but it still carries the new GridID.
        BandGrid.Columns.Clear()
        BandGrid.Bands.Clear()
        BandGrid.GroupSummary.Clear()
        BandGrid.SortInfo.Clear()
        BandGrid.GridID = GridID
        If dtGrid.Rows.Count <= 0 Then Exit Sub
        ' Grid options come first because CreateCol reads OptionsBehavior.ReadOnly to decide
        ' whether to attach editors.
        Me.CreateGrid(dtGrid.Rows(0))
        ' When no band rows exist, CreateBand(Nothing) makes a left-fixed band and a scrolling
        ' band, so CreateCol can always place fixed columns in band 0 and other columns in band 1.
        If dtGridBand.Rows.Count > 0 Then
            For Each gBand As DataRow In dtGridBand.Rows
                Me.CreateBand(gBand)
            Next
        Else
            Me.CreateBand(Nothing)
        End If
        For Each drCol As DataRow In dtGridColu.Rows
            Me.CreateCol(drCol)
        Next
        ' CreateGrid has already applied IsMerge, but only CreateCol sets it, so the final value
        ' is applied again once every column has been read.
        BandGrid.OptionsView.AllowCellMerge = IsMerge
        ' The footer count is added last because it looks up an existing column by name, or falls
        ' back to the first column.
        Me.CreateCount(dtGrid.Rows(0))
        BandGrid.HideBand()
    End Sub
    ''' <summary>
    ''' A Nothing row means the grid has no band rows. Two default bands are added, with the fixed
    ''' band at index 0, which is the position CreateCol expects. Otherwise one band is built from
    ''' the row.
    ''' </summary>
    Private Sub CreateBand(row As DataRow)
        If row Is Nothing Then                                      'Band không có tham số
            Dim BandFixed As New JS_HeaderBand
            Dim BandScroll As New JS_HeaderBand
            With BandFixed
                .Name = "BandFixed"
                .Caption = "-"
                .VisibleIndex = 0
                .Visible = True
                .ToolTip = ""
                .AutoFillDown = True
                ' CreateCol puts every column marked IsFixed into this band at index 0.
                .Fixed = FixedStyle.Left
            End With
            With BandScroll
                .Name = "BandScroll"
                .Caption = "-"
                .VisibleIndex = 1
                .Visible = True
                .ToolTip = ""
                .AutoFillDown = True
                .Fixed = FixedStyle.None
            End With
            BandGrid.Bands.Add(BandFixed)
            BandGrid.Bands.Add(BandScroll)
        Else                                                       'Band có tham số
            Dim band As New JS_HeaderBand
            With band
                .Caption = row("BandCaption")
                .VisibleIndex = row("BandIndex")
                .Visible = row("IsVisible")
                .ToolTip = row("BandTips")
                .AutoFillDown = True
                ' A band name is set only when BandName is not empty. Otherwise the band keeps the
                ' name the library gives it.
                If Not row("BandName").Equals("") Then
                    .Name = row("BandName")
                End If
                ' Only the band whose BandIndex is 0 is pinned to the left. For example, BandIndex
                ' 0 gives FixedStyle.Left and BandIndex 2 gives FixedStyle.None.
                If row("BandIndex") = 0 Then
                    .Fixed = FixedStyle.Left
                Else
                    .Fixed = FixedStyle.None
                End If
            End With
            BandGrid.Bands.Add(band)
        End If
    End Sub
    ''' <summary>
    ''' Lấy tham số tạo bảng
    ''' </summary>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Private Sub CreateGrid(row As DataRow)
        ' Applies the grid-level row of the configuration. IsReadOnly drives both ReadOnly and the
        ' opposite Editable. AutoPopulateColumns is off, so binding a data source does not add
        ' columns beyond the configured ones.
        With BandGrid
            .OptionsCustomization.AllowBandMoving = True
            .OptionsCustomization.AllowColumnMoving = True

            .OptionsNavigation.EnterMoveNextColumn = True
            .OptionsNavigation.UseTabKey = True

            .OptionsBehavior.AutoPopulateColumns = False
            .OptionsBehavior.ReadOnly = row("IsReadOnly")
            .OptionsBehavior.Editable = Not row("IsReadOnly")
            .OptionsBehavior.ImmediateUpdateRowPosition = True
            .OptionsBehavior.KeepFocusedRowOnUpdate = True
            .OptionsBehavior.AutoSelectAllInEditor = True

            ' Rows grow to fit their content only in read-only grids, where wrapped string cells
            ' show all their text.
            .OptionsView.RowAutoHeight = row("IsReadOnly")
            ' At this point IsMerge still holds the value left by an earlier Layout, or False the
            ' first time. Layout sets it again after the columns are built.
            .OptionsView.AllowCellMerge = IsMerge
            .OptionsView.ColumnAutoWidth = False
            .OptionsView.ShowFooter = row("IsShowFooter")
            .OptionsView.ShowGroupPanel = row("IsGroupPanel")
            .OptionsView.ShowAutoFilterRow = row("IsFilterRow")

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40

            .OptionsFilter.ColumnFilterPopupMaxRecordsCount = 10000

            .HorzScrollVisibility = ScrollVisibility.Auto
            .IndicatorWidth = 40
        End With
    End Sub
    ''' <summary>
    ''' Thêm Count grid nếu có
    ''' </summary>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Private Sub CreateCount(row As DataRow)
        'Add footer Count
        If row("IsCount") AndAlso (JS_IsNull(row("ColCount"), "").Equals("") OrElse BandGrid.Columns.Item(row("ColCount")) IsNot Nothing) Then
            ' Reached only when IsCount is set and ColCount is either blank or names an existing
            ' column. The count goes into two places: the group footer under the chosen column,
            ' and that column's own footer. For example, with ColCount "Qty" and 12 rows,
            ' "Count:12" appears under Qty.
            Dim itemCount As New GridGroupSummaryItem
            With itemCount
                .SummaryType = DevExpress.Data.SummaryItemType.Count
                .DisplayFormat = "Count:{0:N0}"
                If JS_IsNull(row("ColCount"), "").Equals("") Then
                    ' With a blank ColCount the first column in collection order is used. That is
                    ' the first column row CreateCol added, not the first column the user sees.
                    .ShowInGroupColumnFooter = BandGrid.Columns(0)
                    BandGrid.Columns(BandGrid.Columns(0).Name).Summary.Add(DevExpress.Data.SummaryItemType.Count, BandGrid.Columns(0).FieldName, "Count:{0:N0}")
                Else
                    .ShowInGroupColumnFooter = BandGrid.Columns.Item(row("ColCount"))
                    BandGrid.Columns.Item(row("ColCount")).Summary.Add(DevExpress.Data.SummaryItemType.Count, BandGrid.Columns.Item(row("ColCount")).FieldName, "Count:{0:N0}")
                End If
            End With
            BandGrid.GroupSummary.Add(itemCount)
        End If
    End Sub
    ''' <summary>
    ''' Lấy tham số tạo cột
    ''' </summary>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Private Sub CreateCol(row As DataRow)
        ' strFormat is shared by the display format, several editors' edit formats and the sum
        ' summaries further down.
        Dim strFormat As String = JS_FormatStr(JS_IsNull(row("ColFormat"), ""))
        Dim col As New BandedGridColumn
        BandGrid.Columns.Add(col)
        With col
            .Name = row("ColName")
            .Caption = row("GridCaption")
            .FieldName = row("ColField")
            .Width = row("ColWidth")
            .MinWidth = row("MinWidth")
            ' Fixed-width columns get MaxWidth 0. All other columns are capped at 200 pixels.
            .MaxWidth = IIf(row("IsFixedWidth"), 0, 200)
            ' ColType is used both as the UnboundColumnType value and in the type switch below.
            ' Its values are 1 Integer, 2 Decimal, 3 DateTime and 4 String.
            .UnboundType = row("ColType")
            .ToolTip = JS_IsNull(row("ColTips"), "")
            .VisibleIndex = row("ColIndex")
            .Visible = row("IsVisible")
            .Fixed = IIf(row("IsFixed"), FixedStyle.Left, FixedStyle.None)
            .OptionsColumn.FixedWidth = row("IsFixedWidth")
            .OptionsColumn.AllowEdit = row("IsAllowEdit")
            ' Tag holds IsForce converted to Byte and then to text. Because this text is numeric,
            ' it never equals "DateCol" or "Dynamic", so the removal sweeps in DateColAdd and
            ' DynColAdd never drop configured columns.
            .Tag = CByte(row("IsForce")).ToString()
            ' Values are filtered by their raw value by default. String columns switch to
            ' filtering by display text below.
            .FilterMode = ColumnFilterMode.Value
            ' With two or more bands, fixed columns go to band 0, ColBand 0 goes to band 1, and an
            ' index past the end goes to the last band. For example, with 3 bands ColBand 5 lands
            ' in band 2. With a single band every column goes to it.
            If BandGrid.Bands.Count >= 2 Then
                If row("IsFixed") Then
                    .OwnerBand = BandGrid.Bands(0)
                Else
                    If row("ColBand") = 0 Then
                        .OwnerBand = BandGrid.Bands(1)
                    Else
                        If row("ColBand") <= BandGrid.Bands.Count - 1 Then
                            .OwnerBand = BandGrid.Bands.Item(row("ColBand"))
                        Else
                            .OwnerBand = BandGrid.Bands(BandGrid.Bands.Count - 1)
                        End If
                    End If
                End If
            Else
                .OwnerBand = BandGrid.Bands(0)
            End If
            ' A single merged column is enough to make Layout turn on cell merging for the whole
            ' view.
            If row("IsMerge") Then                                  'Merge
                .OptionsColumn.AllowMerge = DefaultBoolean.True
                IsMerge = True
            Else                                                    'No Merge
                .OptionsColumn.AllowMerge = DefaultBoolean.False
            End If

            Select Case row("ColType")                              'Type Fill
                Case 1, 2
                    ' The auto-filter row matches numbers and dates exactly, while string columns
                    ' match with Contains.
                    .OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
                    .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    If Not strFormat.Equals("") Then
                        .DisplayFormat.FormatString = strFormat
                    End If
                Case 3
                    .OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
                    .DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    If strFormat.Equals("") Then
                        ' Date columns with no configured format fall back to day/month/year.
                        .DisplayFormat.FormatString = "{0:dd/MM/yyyy}"
                    Else
                        .DisplayFormat.FormatString = strFormat
                    End If
                Case 4
                    .FilterMode = ColumnFilterMode.DisplayText
                    .OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
                    .AppearanceCell.Options.UseTextOptions = True
                    .AppearanceCell.TextOptions.VAlignment = VertAlignment.Center
            End Select

            ' ColEditor picks the in-cell editor. Most cases leave the column without an editor
            ' when the grid is read-only. The check box, progress bar and string memo cases are
            ' attached either way.
            Select Case row("ColEditor")                            'Type Editor
                Case 1, 2
                    If BandGrid.OptionsBehavior.ReadOnly Then Exit Select
                    Dim txtCalc As New JS_CalcEditX
                    With txtCalc
                        .EditFormat.FormatString = strFormat
                        ' NumMin and NumMax bound the values the calculator editor accepts.
                        .MinValue = row("NumMin")
                        .MaxValue = row("NumMax")
                    End With
                    .ColumnEdit = txtCalc
                Case 3
                    If BandGrid.OptionsBehavior.ReadOnly Then Exit Select
                    Dim dtEditor As New RepositoryItemDateEdit
                    With dtEditor
                        .ShowToday = True
                        .ShowClear = False
                        .AllowMouseWheel = True
                        .ValidateOnEnterKey = True
                        ' The date editor edits with the culture's short date pattern "d", while
                        ' the column itself displays with its own format.
                        .EditFormat.FormatString = "d"
                        .EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .DisplayFormat.FormatString = "d"
                        .Mask.EditMask = "d"
                        ' With this mask type the caret moves on to the next date part once the
                        ' current part is complete.
                        .Mask.MaskType = MaskType.DateTimeAdvancingCaret
                        .AppearanceFocused.BackColor = Color.YellowGreen
                        .HighlightTodayCell = DefaultBoolean.True
                        .VistaDisplayMode = DefaultBoolean.Default
                        .VistaEditTime = DefaultBoolean.Default
                        .VistaCalendarViewStyle = VistaCalendarViewStyle.MonthView
                    End With
                    .ColumnEdit = dtEditor
                Case 4
                    If BandGrid.OptionsBehavior.ReadOnly Then Exit Select
                    Dim tmEditor As New RepositoryItemTimeEdit
                    With tmEditor
                        .EditFormat.FormatString = strFormat
                        .DisplayFormat.FormatString = strFormat
                        .SpinStyle = DevExpress.XtraEditors.Controls.SpinStyles.Vertical
                        .TimeEditStyle = TimeEditStyle.TouchUI
                        .Mask.MaskType = MaskType.DateTimeAdvancingCaret
                    End With
                    .ColumnEdit = tmEditor
                Case 5
                    Dim chEditor As New RepositoryItemCheckEdit
                    With chEditor
                        ' The check box stores 1 and 0 instead of Boolean values. With AllowGrayed
                        ' off there is no third, undefined state.
                        .ValueChecked = 1
                        .ValueUnchecked = 0
                        .AllowGrayed = False
                    End With
                    .ColumnEdit = chEditor
                Case 6
                    If BandGrid.OptionsBehavior.ReadOnly Then Exit Select
                    Dim txtCombo = New JS_ComboX
                    ' The combo editor is named "cb" plus ColName; for example, column ItemID gets
                    ' cbItemID.
                    txtCombo.Name = "cb" & row("ColName")
                    .ColumnEdit = txtCombo
                Case 7
                    If BandGrid.OptionsBehavior.ReadOnly Then Exit Select
                    Dim txtSearch As New RepositoryItemButtonEdit
                    ' For a column that is not editable, typing is disabled but the column is made
                    ' editable, so its buttons can still be clicked and the key handlers still
                    ' run.
                    If .OptionsColumn.AllowEdit Then
                        txtSearch.TextEditStyle = TextEditStyles.Standard
                    Else
                        txtSearch.TextEditStyle = TextEditStyles.DisableTextEditor
                        .OptionsColumn.AllowEdit = True
                    End If
                    ' The new editor already has one default button, so after Add there are two.
                    ' Index 0 is reconfigured as Plus for RefID, or Delete for any other column,
                    ' and the added button at index 1 becomes Search. The handlers below find
                    ' buttons by these Tags and indexes.
                    If .Name.Equals("RefID") Then
                        Dim bplus As New EditorButton
                        With txtSearch
                            .Buttons.Add(bplus)
                            .Buttons(0).Tag = "Plus"
                            .Buttons(0).ToolTip = "Thêm mới chứng từ công nợ"
                            .Buttons(0).Kind = ButtonPredefines.Plus
                            .Buttons.Item(1).Tag = "Search"
                            .Buttons.Item(1).ToolTip = "Chọn chứng từ công nợ"
                            .Buttons.Item(1).Kind = ButtonPredefines.Search
                        End With
                    Else
                        Dim bclear As New EditorButton
                        With txtSearch
                            .Buttons.Add(bclear)
                            .Buttons(0).Tag = "Delete"
                            .Buttons(0).ToolTip = "Xóa (Delete)"
                            .Buttons(0).Kind = ButtonPredefines.Delete
                            .Buttons.Item(1).Tag = "Search"
                            .Buttons.Item(1).ToolTip = "Click để hiện danh sách chọn (F3, F4, Space)"
                            .Buttons.Item(1).Kind = ButtonPredefines.Search
                        End With
                    End If
                    ' Clicks, the Delete key and the shortcut keys are all passed on through
                    ' BandGrid.
                    AddHandler txtSearch.ButtonClick, AddressOf btnEdit_ButtonClick
                    AddHandler txtSearch.QueryProcessKey, AddressOf btnEdit_QueryProcessKey
                    AddHandler txtSearch.KeyDown, AddressOf btnEdit_KeyDown
                    .ColumnEdit = txtSearch
                Case 8
                    ' The bar covers 0 to 100 percent. prgr_CustomDisplayText blanks zero values
                    ' and adds the percent sign to all others.
                    Dim pgBar As New RepositoryItemProgressBar
                    With pgBar
                        .Minimum = 0
                        .Maximum = 100
                        .PercentView = True
                        .ShowTitle = True
                    End With
                    AddHandler pgBar.CustomDisplayText, AddressOf prgr_CustomDisplayText
                    .ColumnEdit = pgBar
                Case 9
                    If BandGrid.OptionsBehavior.ReadOnly Then Exit Select
                    Dim dtmEditor As New RepositoryItemDateEdit
                    With dtmEditor
                        .EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .EditFormat.FormatString = strFormat
                        .DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .DisplayFormat.FormatString = strFormat
                        ' The input mask is fixed, while the edit and display formats come from
                        ' ColFormat.
                        .Mask.EditMask = "dd/MM/yyyy HH:mm tt"
                        .Mask.MaskType = MaskType.DateTime
                        .VistaEditTime = DefaultBoolean.True
                        .CalendarView = CalendarView.Fluent
                        .AllowMouseWheel = True
                        .ValidateOnEnterKey = True
                    End With
                    .ColumnEdit = dtmEditor
                Case 10, 11
                    If BandGrid.OptionsBehavior.ReadOnly Then Exit Select
                    ' The lookup editor is named "lk" plus ColName, the same way the combo editor
                    ' uses "cb".
                    Dim txtLookup = New JS_SearchX
                    txtLookup.Name = "lk" & row("ColName")
                    .ColumnEdit = txtLookup
                Case Else
                    ' Any other editor code gets a memo editor only when the column is a string
                    ' column. Wrapping is on in both the cell and the editor, and Enter is handled
                    ' by txtEdit_KeyDown instead of adding a line break.
                    If row("ColType") = 4 Then  'Dạng chuỗi
                        .AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        Dim txtMemo As New RepositoryItemMemoEdit
                        With txtMemo
                            .Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                            .AutoHeight = True
                            .WordWrap = True
                        End With
                        AddHandler txtMemo.KeyDown, AddressOf Me.txtEdit_KeyDown
                        .ColumnEdit = txtMemo
                    End If
            End Select
            ' Feature flags in JS_SetupAP can only hide columns, never show them. They run after
            ' IsVisible was applied, so RColorID is hidden when IsColor is False even if its row
            ' marks it visible.
            Select Case .Name
                Case "ColorID", "RColorID", "FColorID", "MColorID"
                    If Not JS_SetupAP.IsColor Then .Visible = False
                Case "SizeID", "RSizeID", "FSizeID", "MSizeID"
                    If Not JS_SetupAP.IsSize Then .Visible = False
                Case "AbcID", "FAbcID", "MAbcID", "AbcName1", "AbcName2"
                    If Not JS_SetupAP.IsAbc Then .Visible = False
                Case "LotNo", "LotNo1", "LotNo2"
                    If Not JS_SetupAP.IsLotSeri Then .Visible = False
                Case "LocalID", "LocalID1", "LocalID2"
                    If Not JS_SetupAP.IsLocal Then .Visible = False
                Case "UMID2", "UM2Name", "QtyUM2", "UnitUM2", "CostUM2"
                    If Not JS_SetupAP.IsQtyUM2 Then .Visible = False
                Case "UMID3", "UM3Name", "QtyUM3", "UnitUM3", "CostUM3"
                    If Not JS_SetupAP.IsQtyUM3 Then .Visible = False
            End Select
        End With
        ' IsSum adds two sums using strFormat: a group summary shown under this column in group
        ' footers, and a total in the column's own footer.
        If row("IsSum") Then
            Dim itemSum As New GridGroupSummaryItem()
            With itemSum
                .FieldName = row("ColField")
                .SummaryType = SummaryItemType.Sum
                .DisplayFormat = strFormat
                .ShowInGroupColumnFooter = BandGrid.Columns(row("ColName"))
            End With
            Dim columnSum As New GridColumnSummaryItem()
            With columnSum
                .FieldName = row("ColField")
                .SummaryType = SummaryItemType.Sum
                .DisplayFormat = strFormat
            End With
            BandGrid.GroupSummary.Add(itemSum)
            BandGrid.Columns(row("ColName")).Summary.Add(columnSum)
        End If
        ' Columns flagged IsGroup are appended to SortInfo ascending in the order their rows are
        ' read, and that order decides the grouping order.
        If row("IsGroup") Then
            BandGrid.SortInfo.AddRange(New GridColumnSortInfo() {New GridColumnSortInfo(BandGrid.Columns(row("ColName")), ColumnSortOrder.Ascending)}, 10)
        End If
    End Sub
    ''' <summary>
    ''' Tạo cột trong gridview (dạng ngày tháng cứng)
    ''' </summary>
    ''' <param name="date1">Ngày bắt đầu</param>
    ''' <param name="date2">Ngày kết thúc</param>
    ''' <param name="isEdit">Có thể chỉnh hay không</param>
    ''' <param name="colType">Loại dữ liệu</param>
    ''' <param name="formatStr">Định dạng</param>
    ''' <param name="valMin">Giá trị nhỏ nhất</param>
    ''' <param name="valMax">Giá trị lớn nhất</param>
    ''' <remarks></remarks>
    Public Sub DateColAdd(ByVal date1 As Date, ByVal date2 As Date, ByVal isEdit As Boolean, Optional colType As DevExpress.Data.UnboundColumnType = DevExpress.Data.UnboundColumnType.Decimal _
                          , Optional formatStr As String = "Q", Optional valMin As Integer = -1, Optional valMax As Integer = -1, Optional reCol As Boolean = True, Optional iBand As Integer = -1)
        ' With reCol, every earlier date column is removed first. The loop runs backwards so
        ' RemoveAt does not shift columns that have not been visited yet.
        If reCol Then
            For i = Me.BandGrid.Columns.Count - 1 To 0 Step -1
                If JS_IsNull(Me.BandGrid.Columns(i).Tag, "").Equals("DateCol") Then
                    ' The group summary is removed before the column, because RemoveGroupSummary
                    ' finds it through its reference to the column.
                    RemoveGroupSummary(Me.BandGrid.Columns(i))
                    Me.BandGrid.Columns.RemoveAt(i)
                End If
            Next
        End If
        ' The check comes after each add, so date1 is always added. For a range from day 1 to day
        ' 3, the days 1, 2 and 3 are added; after day 3, _D moves to day 4 and DateDiff(day 4, day
        ' 3) is -1, which ends the loop. If date2 is earlier than date1, only date1 is added.
        Dim _D = date1
        Do
            DateColAdd(_D, isEdit, colType, formatStr, valMin, valMax, iBand)
            _D = DateAdd(DateInterval.Day, 1, _D)
            If DateDiff(DateInterval.Day, _D, date2) < 0 Then
                Exit Do
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Adds one unbound column for a single day. Name and FieldName both come from
    ''' JS_Date2Col(valDate), and the Tag "DateCol" lets the public overload remove it later.
    ''' </summary>
    Private Sub DateColAdd(ByVal valDate As Date, ByVal isEdit As Boolean, colType As DevExpress.Data.UnboundColumnType, formatStr As String, valMin As Integer, valMax As Integer, iBand As Integer)
        Dim strFormat As String = JS_FormatStr(formatStr)
        Dim col As New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        With col
            .Name = JS_Date2Col(valDate)
            .FieldName = .Name
            ' The caption always uses day/month/year, while the tooltip uses the current culture's
            ' short date.
            .Caption = valDate.ToString("dd/MM/yyyy")
            .Width = 80
            .UnboundType = colType
            .ToolTip = valDate.ToShortDateString()
            .Tag = "DateCol"
            .Visible = True
            .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.None
            .OptionsColumn.AllowEdit = isEdit
            .OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
            Select Case colType
                ' Only Decimal and Integer columns get a numeric display format. They also get a
                ' calculator editor when isEdit is set, bounded by valMin and valMax, which
                ' default to -1.
                Case DevExpress.Data.UnboundColumnType.Decimal, DevExpress.Data.UnboundColumnType.Integer
                    .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    If Not strFormat.Equals("") Then
                        .DisplayFormat.FormatString = strFormat
                    End If
                    If Not isEdit Then Exit Select
                    Dim cal As New JS_CalcEditX
                    With cal
                        .EditFormat.FormatString = strFormat
                        .MinValue = valMin
                        .MaxValue = valMax
                    End With
                    .ColumnEdit = cal
            End Select
        End With
        ' The column must be in the view before it can be given an owner band.
        Me.BandGrid.Columns.Add(col)
        'Add Band
        If Me.BandGrid.Bands.Count > 0 Then
            ' An iBand of -1, or one past the last band, puts the column in the last band; with 3
            ' bands, an iBand of 5 gives band 2. If the view has no bands, no owner is set.
            If iBand = -1 OrElse iBand >= Me.BandGrid.Bands.Count Then
                col.OwnerBand = Me.BandGrid.Bands(Me.BandGrid.Bands.Count - 1)
            Else
                col.OwnerBand = Me.BandGrid.Bands.Item(iBand)
            End If
        End If
        ' Non-numeric date columns get no sums.
        If Not {DevExpress.Data.UnboundColumnType.Decimal, DevExpress.Data.UnboundColumnType.Integer}.Contains(colType) Then Exit Sub
        'Add footer Count
        Dim itemSum As New DevExpress.XtraGrid.GridGroupSummaryItem()
        With itemSum
            .FieldName = col.Name
            .SummaryType = DevExpress.Data.SummaryItemType.Sum
            .DisplayFormat = strFormat
            ' This link to the column is what RemoveGroupSummary uses to find and drop the
            ' summary.
            .ShowInGroupColumnFooter = Me.BandGrid.Columns(col.Name)
        End With
        Dim columnSum As New DevExpress.XtraGrid.GridColumnSummaryItem()
        With columnSum
            .FieldName = col.Name
            .SummaryType = DevExpress.Data.SummaryItemType.Sum
            .DisplayFormat = strFormat
        End With
        Me.BandGrid.GroupSummary.Add(itemSum)
        Me.BandGrid.Columns(col.Name).Summary.Add(columnSum)
    End Sub
    Public Sub DynColAdd(ByVal dt As DataTable, ByVal colID As String, ByVal colName As String, ByVal colType As UnboundColumnType,
                         ByVal strFormat As String, ByVal reCol As Boolean, ByVal iBand As Integer, ByVal colBand() As String)
        ' With reCol, every earlier dynamic column is removed first, walking backwards as in
        ' DateColAdd.
        If reCol Then
            For i = Me.BandGrid.Columns.Count - 1 To 0 Step -1
                If JS_IsNull(Me.BandGrid.Columns(i).Tag, "").Equals("Dynamic") Then
                    RemoveGroupSummary(Me.BandGrid.Columns(i))
                    Me.BandGrid.Columns.RemoveAt(i)
                End If
            Next
        End If
        ' Without colBand, each row of dt becomes one column, identified by its colID value. With
        ' colBand, each row gets a band and one column per colBand entry, numbered from 1. For
        ' example, a row with ID A and colBand {Qty, Amt} gives band A with columns DynA1
        ' captioned Qty and DynA2 captioned Amt.
        For Each row As DataRow In dt.Rows
            If colBand Is Nothing Then
                DynColAdd(row(colID), row(colName), colType, strFormat, iBand, colBand)
            Else
                ' In the colBand case, iBand is replaced for each row by the index of that row's
                ' band, so the passed iBand is used only when colBand is Nothing.
                iBand = DynBandAdd(row(colID), row(colName))
                For i = 1 To colBand.Count
                    DynColAdd(row(colID) & i.ToString, colBand(i - 1), colType, strFormat, iBand, colBand)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Thêm cột tự động theo band
    ''' </summary>
    ''' <param name="bandID">Mã band</param>
    ''' <param name="bandName">Tên band</param>
    ''' <remarks></remarks>
    Private Function DynBandAdd(ByVal bandID As String, ByVal bandName As String) As Byte
        'Add Band
        If Me.BandGrid.Bands.Item(bandID) Is Nothing Then
            ' A band is created only the first time its ID is seen; later rows with the same ID
            ' reuse it. The ID is used as both Name and Caption, and bandName becomes the tooltip.
            Dim col As New JS_HeaderBand
            With col
                .Caption = bandID
                .Visible = True
                .ToolTip = bandName
                .AutoFillDown = True
                .Name = bandID
                .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.None
            End With
            Me.BandGrid.Bands.Add(col)
        End If
        ' The band's position in the Bands collection, which DynColAdd uses as iBand.
        Return Me.BandGrid.Bands.Item(bandID).Index
    End Function
    ''' <summary>
    ''' Adds one read-only dynamic column named "Dyn" plus colID and tagged "Dynamic". Without
    ''' colBand the ID is the caption and colName the tooltip; with colBand the colBand text is the
    ''' caption and the column name the tooltip.
    ''' </summary>
    Private Sub DynColAdd(ByVal colID As String, ByVal colName As String, ByVal colType As DevExpress.Data.UnboundColumnType, ByVal sFormat As String, ByVal iBand As Integer, ByVal colBand() As String)
        Dim strFormat As String = JS_FormatStr(sFormat)
        Dim col As New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        With col
            .Name = "Dyn" & colID
            .FieldName = .Name
            If colBand Is Nothing Then
                .Caption = colID
                .ToolTip = colName
            Else
                .Caption = colName
                .ToolTip = .Name
            End If
            .Width = 80
            .UnboundType = colType
            .Tag = "Dynamic"
            .Visible = True
            .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.None
            .OptionsColumn.AllowEdit = False
            .OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
            Select Case colType
                Case DevExpress.Data.UnboundColumnType.Decimal, DevExpress.Data.UnboundColumnType.Integer
                    .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    If Not strFormat.Equals("") Then
                        .DisplayFormat.FormatString = strFormat
                    End If
            End Select
        End With
        Me.BandGrid.Columns.Add(col)
        'Add Band
        If Me.BandGrid.Bands.Count > 0 Then
            ' Band choice follows the same rule as in DateColAdd: an iBand of -1 or out of range
            ' means the last band.
            If iBand = -1 OrElse iBand >= Me.BandGrid.Bands.Count Then
                col.OwnerBand = Me.BandGrid.Bands(Me.BandGrid.Bands.Count - 1)
            Else
                col.OwnerBand = Me.BandGrid.Bands.Item(iBand)
            End If
        End If
        ' Only Decimal and Integer columns get the group sum and the footer sum.
        If Not {DevExpress.Data.UnboundColumnType.Decimal, DevExpress.Data.UnboundColumnType.Integer}.Contains(colType) Then Exit Sub
        'Add footer Count
        Dim itemSum As New DevExpress.XtraGrid.GridGroupSummaryItem()
        With itemSum
            .FieldName = col.Name
            .SummaryType = DevExpress.Data.SummaryItemType.Sum
            .DisplayFormat = strFormat
            .ShowInGroupColumnFooter = Me.BandGrid.Columns(col.Name)
        End With
        Dim columnSum As New DevExpress.XtraGrid.GridColumnSummaryItem()
        With columnSum
            .FieldName = col.Name
            .SummaryType = DevExpress.Data.SummaryItemType.Sum
            .DisplayFormat = strFormat
        End With
        Me.BandGrid.GroupSummary.Add(itemSum)
        Me.BandGrid.Columns(col.Name).Summary.Add(columnSum)
    End Sub
    ''' <summary>
    ''' Walks the group summaries backwards and removes each one whose ShowInGroupColumnFooter is
    ''' this exact column object.
    ''' </summary>
    Private Sub RemoveGroupSummary(ByVal col As GridColumn)
        For j = Me.BandGrid.GroupSummary.Count - 1 To 0 Step -1
            If CType(Me.BandGrid.GroupSummary(j), GridGroupSummaryItem).ShowInGroupColumnFooter Is col Then
                Me.BandGrid.GroupSummary.RemoveAt(j)
            End If
        Next
    End Sub
#Region "Variables - Properties"
    'Hàm bắt sự kiện nút bấm
    Private Sub btnEdit_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        ' Every button press on a search editor is passed unchanged to BandGrid.ButtonClick.
        BandGrid.ButtonClick(sender, e)
    End Sub
    'Hàm bắt các sự kiện phím
    Private Sub btnEdit_QueryProcessKey(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs)
        ' For the Delete key, an editor that has a button tagged Delete clears the focused cell
        ' value and then raises ButtonClick for button 0, which CreateCol made the Delete button.
        ' RefID editors have no Delete tag, so the key does nothing here.
        Dim keyData As Keys = CType(e.KeyData, Keys)
        Select Case keyData
            Case (Keys.Delete)
                Dim txt = TryCast(sender, ButtonEdit)
                If txt Is Nothing Then Exit Sub
                For Each bt As EditorButton In txt.Properties.Buttons
                    If JS_IsNull(bt.Tag, "").Equals("Delete") Then
                        BandGrid.SetFocusedValue("")
                        Dim evt = New ButtonPressedEventArgs(txt.Properties.Buttons.Item(0))
                        BandGrid.ButtonClick(sender, evt)
                    End If
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Sự kiện nhấn phím F2, F3, F4, Space thì mở form chọn danh mục
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Space, F2, F3 and F4 act as button presses, so the selection list can be opened from the
        ' keyboard.
        Select Case e.KeyCode
            Case Keys.Space, Keys.F2, Keys.F3, Keys.F4                              'Nếu nhấn phím F2, F3, F4, Space thì mở form chọn danh mục
                Dim txt = TryCast(sender, ButtonEdit)
                If txt Is Nothing Then Exit Sub
                ' Space is left alone when typing is enabled, so the user can type spaces.
                If e.KeyCode = Keys.Space AndAlso txt.Properties.TextEditStyle = TextEditStyles.Standard Then Exit Sub
                ' A one-button editor presses its only button for any of these keys. In a
                ' two-button editor, F2 presses button 0 only when it is Plus, and F3, F4 or Space
                ' press button 1, which is Search. For example, F2 on a Delete/Search editor
                ' raises nothing.
                Select Case txt.Properties.Buttons.Count
                    Case 1
                        Dim evt = New ButtonPressedEventArgs(txt.Properties.Buttons.Item(0))
                        BandGrid.ButtonClick(sender, evt)
                    Case 2
                        Dim evt As ButtonPressedEventArgs = Nothing
                        If e.KeyCode = Keys.F2 Then
                            If txt.Properties.Buttons.Item(0).Tag = "Plus" Then
                                evt = New ButtonPressedEventArgs(txt.Properties.Buttons.Item(0))
                            End If
                        ElseIf e.KeyCode = Keys.Space Then                 'Nhấn phím cách thì hiện danh sách nếu cho phép nhập liệu văn bản
                            If sender.Properties.TextEditStyle <> TextEditStyles.DisableTextEditor Then Exit Select
                            evt = New ButtonPressedEventArgs(txt.Properties.Buttons.Item(1))
                        Else
                            evt = New ButtonPressedEventArgs(txt.Properties.Buttons.Item(1))
                        End If
                        If evt IsNot Nothing Then BandGrid.ButtonClick(sender, evt)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Enter in a memo cell is swallowed so no line break is typed, and BandGrid.SetFocusedCell is
    ''' called instead.
    ''' </summary>
    Private Sub txtEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case 13
                e.Handled = True
                e.SuppressKeyPress = True
                BandGrid.SetFocusedCell()
        End Select
    End Sub
    ''' <summary>
    ''' Zero values, whether 0, "0", "%", "0%" or any numeric string equal to 0, show as an empty
    ''' cell. Any other value has "%" appended to its display text; for example, 45 shows with a
    ''' trailing percent sign.
    ''' </summary>
    Private Sub prgr_CustomDisplayText(sender As Object, e As Controls.CustomDisplayTextEventArgs)
        If New Object() {0, "0", "%", "0%"}.Contains(e.Value) OrElse (IsNumeric(e.Value) AndAlso CDbl(e.Value) = 0) Then
            e.DisplayText = ""
        Else
            e.DisplayText += "%"
        End If
    End Sub
#End Region
End Class
