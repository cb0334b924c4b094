' Builds the columns, editors, summaries and view options of a JS_GridView from grid metadata rows
' held in JS_Common, chosen by GridID, and can also add one column for each day of a date range.
' Layout is the entry point. It filters the grid-list and grid-column tables by GridID, clears the
' view, applies view options from the first grid row through CreatGrid, builds each column with
' CreateCol, and then adds the count summary. The button editors that CreateCol builds are wired
' to the handlers in the Even region, and these pass presses on to GridView.ButtonClick. IsMerge
' carries from CreateCol back to Layout whether any column allowed merging. Option Compare Text
' makes the = string tests in this file case-insensitive, such as the tag and field-name checks,
' but it does not affect the .Equals calls.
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
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' GridView must be assigned before Layout, CreateMax or DateColAdd is called, because each of them
''' works on it directly.
''' </summary>
Public Class JS_GridLayout
    ''' <summary>
    ''' Matched against the GridID column of both metadata tables, ignoring case under the current
    ''' culture; the constructor starts it as an empty string.
    ''' </summary>
    Private _GridID As String
    ''' <summary>
    ''' Property nhận diện Grid
    ''' </summary>
    Public Property GridID() As String
        Get
            Return _GridID
        End Get
        Set(ByVal Value As String)
            _GridID = Value
        End Set
    End Property
    Private _GridView As JS_GridView
    Public Property GridView() As JS_GridView
        Get
            Return _GridView
        End Get
        Set(ByVal Value As JS_GridView)
            _GridView = Value
        End Set
    End Property

    ''' <summary>
    ''' CreateCol sets this to True when a column row has IsMerge, and Layout copies it into
    ''' AllowCellMerge once all columns exist; only the constructor sets it back to False.
    ''' </summary>
    Private _IsMerge As Boolean
    Private Property IsMerge() As Boolean
        Get
            Return _IsMerge
        End Get
        Set(ByVal Value As Boolean)
            _IsMerge = Value
        End Set
    End Property
#Region " Constructer "
    Public Sub New()
        IsMerge = False
        GridID = ""
        IsMerge = False
    End Sub
#End Region
#Region " Methods "
    ''' <summary>The name other screens call Layout by.</summary>
    Public Sub GridLayout()
        Layout()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole view from metadata, so call it again after GridID changes; columns, group
    ''' summaries and sort settings from an earlier layout are all discarded first.
    ''' </summary>
    Public Sub Layout()
        ' Only the column table is checked to decide whether the metadata still has to be loaded.
        If JS_Common.JS_dtGridColu Is Nothing Then JS_Funs.JS_GridInfoLoad()

        Dim qGrid = From row In JS_Common.JS_dtGridList.AsEnumerable() _
        Where row.Field(Of String)("GridID").Equals(GridID, StringComparison.CurrentCultureIgnoreCase) _
        Select row

        Dim qGridColu = From row In JS_Common.JS_dtGridColu.AsEnumerable() _
        Where row.Field(Of String)("GridID").Equals(GridID, StringComparison.CurrentCultureIgnoreCase) _
        Select row

        ' The LINQ results are turned into DataTables by JS_Data.JS_Linq2Table, so the row counts
        ' and row indexing below work on plain tables.
        Dim dtGrid As DataTable = JS_Data.JS_Linq2Table(qGrid, JS_Common.JS_dtGridList)
        Dim dtGridColu As DataTable = JS_Data.JS_Linq2Table(qGridColu, JS_Common.JS_dtGridColu)

        ' Clearing happens before the row check, so an unknown GridID leaves the view with no
        ' columns at all instead of the old ones.
        GridView.Columns.Clear()
        GridView.GroupSummary.Clear()
        GridView.SortInfo.Clear()
        GridView.GridID = GridID

        'Load Grid
        If Not dtGrid.Rows.Count > 0 Then Exit Sub
        ' Only the first matching grid row supplies the view options; any further rows with the
        ' same GridID are ignored.
        CreatGrid(dtGrid.Rows(0))
        For Each dr As DataRow In dtGridColu.Rows
            CreateCol(dr)
        Next
        ' Set again after the loop because CreatGrid ran before any column existed, and only
        ' CreateCol can switch IsMerge to True.
        GridView.OptionsView.AllowCellMerge = IsMerge
        ' The count summary has to come after the columns, since it attaches to a named column or
        ' to the first column.
        CreateCount(dtGrid.Rows(0))
    End Sub
    ''' <summary>
    ''' Adds a Max total to the footer of the named column, keyed by that column's FieldName;
    ''' colName is the column Name, not the field.
    ''' </summary>
    Public Sub CreateMax(ByVal colName As String)
        'tạo cột summary max
        Dim gsiMax As New GridGroupSummaryItem()
        With gsiMax
            .SummaryType = SummaryItemType.Max
            .DisplayFormat = ""
            .ShowInGroupColumnFooter = GridView.Columns(colName)
        End With
        GridView.Columns(colName).Summary.Add(SummaryItemType.Max, GridView.Columns(colName).FieldName)
    End Sub
    ''' <summary>
    ''' Adds a record count both to the view footer under one column and to the group footers, when
    ''' the grid row has IsCount set.
    ''' </summary>
    Private Sub CreateCount(ByVal row As DataRow)
        ' The count goes ahead only when ColCount is blank or names an existing column; a ColCount
        ' naming no column skips the count quietly.
        If CBool(row("IsCount")) AndAlso (JS_Funs.JS_IsNull(row("ColCount"), "").Equals("") OrElse GridView.Columns(CStr(row("ColCount"))) IsNot Nothing) Then

            Dim gsiCount As New GridGroupSummaryItem()
            With gsiCount
                .SummaryType = SummaryItemType.Count
                ' N0 gives a whole number with group separators, so 1234 rows show as
                ' "Count:1,234" under a culture that uses commas.
                .DisplayFormat = "Count:{0:N0}"
                ' A blank ColCount puts the count under whatever column sits at index 0, which is
                ' the first column CreateCol added.
                If JS_Funs.JS_IsNull(row("ColCount"), "").Equals("") Then
                    .ShowInGroupColumnFooter = GridView.Columns(0)
                    GridView.Columns(GridView.Columns(0).Name).Summary.Add(SummaryItemType.Count, GridView.Columns(0).FieldName, "Count:{0:N0}")
                Else
                    .ShowInGroupColumnFooter = GridView.Columns(row("ColCount"))
                    GridView.Columns(row("ColCount")).Summary.Add(SummaryItemType.Count, GridView.Columns(row("ColCount")).FieldName, "Count:{0:N0}")
                End If
            End With

            ' ShowInGroupColumnFooter on the item puts the group count under the chosen column in
            ' each group footer, while the Summary.Add calls above fill the total footer.
            GridView.GroupSummary.Add(gsiCount)
        End If
    End Sub
    ''' <summary>
    ''' Applies the view-wide options from a grid-list row; it runs before any column is created.
    ''' </summary>
    Private Sub CreatGrid(ByVal row As DataRow)
        'Update Grid
        Dim grdv As JS_GridView = GridView
        With grdv
            .OptionsNavigation.EnterMoveNextColumn = True
            .OptionsNavigation.UseTabKey = True
            .OptionsBehavior.AutoPopulateColumns = False
            ' IsReadOnly drives two options at once: it turns editing off and turns automatic row
            ' height on.
            .OptionsBehavior.Editable = Not row("IsReadOnly")
            .OptionsBehavior.ImmediateUpdateRowPosition = True
            .OptionsBehavior.KeepFocusedRowOnUpdate = True
            .OptionsBehavior.AutoSelectAllInEditor = True
            .OptionsView.RowAutoHeight = CBool(row("IsReadOnly"))
            .OptionsView.AllowCellMerge = IsMerge
            .OptionsView.ColumnAutoWidth = False
            .OptionsView.ShowGroupedColumns = True
            .OptionsView.ShowFooter = CBool(row("IsShowFooter"))
            .OptionsView.ShowGroupPanel = CBool(row("IsGroupPanel"))
            .OptionsView.ShowAutoFilterRow = CBool(row("IsFilterRow"))
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40
            ' Lets the column filter drop-down list up to 10000 distinct values.
            .OptionsFilter.ColumnFilterPopupMaxRecordsCount = 10000
            .HorzScrollVisibility = ScrollVisibility.Auto
            ' The row indicator is widened only when JS_GridView reports a row header.
            If .IsRowHeader Then .IndicatorWidth = 40
            If Not row("IsCount") Then Exit Sub
            If .Columns.ColumnByName(CStr(JS_Funs.JS_IsNull(row("ColCount"), ""))) Is Nothing Then Exit Sub
            Dim gsiCount As New GridGroupSummaryItem()
            With gsiCount
                .SummaryType = SummaryItemType.Count
                .DisplayFormat = "Count: {0:N0}"
                If JS_Funs.JS_IsNull(row("ColCount"), "").Equals("") Then
                    .ShowInGroupColumnFooter = GridView.Columns(0)
                    GridView.Columns(GridView.Columns(0).Name).Summary.Add(SummaryItemType.Count, GridView.Columns(0).FieldName, "Count: {0:N0}")
                Else
                    .ShowInGroupColumnFooter = GridView.Columns(row("ColCount"))
                    GridView.Columns(row("ColCount")).Summary.Add(SummaryItemType.Count, GridView.Columns(row("ColCount")).FieldName, "Count: {0:N0}")
                End If
            End With
            GridView.GroupSummary.Add(gsiCount)
        End With
    End Sub
    ''' <summary>
    ''' Creates one column from a grid-column row: its layout, filter behaviour, display format,
    ''' in-place editor, visibility switches and optional sum and grouping.
    ''' </summary>
    Private Sub CreateCol(ByVal row As DataRow)

        'Tạo kiểu hiển thị
        Dim formatStr As String = JS_Funs.JS_FormatStr(JS_Funs.JS_IsNull(row("ColFormat"), ""))
        'Update Column
        Dim col As New GridColumn
        ' The column is added before it is set up, so the GridView.Columns(row("ColName")) lookups
        ' further down already find it by its Name.
        GridView.Columns.Add(col)
        With col
            .Name = CStr(row("ColName"))
            .Caption = CStr(row("GridCaption"))
            .FieldName = CStr(row("ColField"))
            .Width = CInt(row("ColWidth"))
            .MinWidth = CInt(row("MinWidth"))
            ' A fixed-width column gets MaxWidth 0, which the grid treats as no upper limit; other
            ' columns can be widened to at most 300.
            .MaxWidth = CInt(IIf(CBool(row("IsFixedWidth")), 0, 300))
            ' ColType is used directly as the UnboundColumnType value, where 1 is Integer, 2
            ' Decimal, 3 DateTime and 4 String; the same codes pick the filter and format cases
            ' below.
            .UnboundType = CInt(row("ColType"))
            .ToolTip = JS_Funs.JS_IsNull(row("ColTips"), "")
            .VisibleIndex = CInt(row("ColIndex"))
            .Visible = CBool(row("IsVisible"))
            .Fixed = CInt(IIf(CBool(row("IsFixed")), FixedStyle.Left, FixedStyle.None))
            .OptionsColumn.FixedWidth = CBool(row("IsFixedWidth"))
            .OptionsColumn.AllowEdit = CBool(row("IsAllowEdit"))
            .FilterMode = ColumnFilterMode.Value
            ' The IsForce byte is stored as text such as "1", which can never match the "DateCol"
            ' tag that DateColAdd uses to find its own columns.
            .Tag = CByte(row("IsForce")).ToString

            'Trường đặc biệt merge
            If CBool(row("IsMerge")) Then
                .OptionsColumn.AllowMerge = DefaultBoolean.True
                IsMerge = True
            Else
                .OptionsColumn.AllowMerge = DefaultBoolean.False
            End If


            'Định dạng filter
            Select Case row("ColType")
                Case 1, 2
                    If row("IsAllowEdit") Then
                    End If
                    .OptionsFilter.AutoFilterCondition = AutoFilterCondition.Equals
                    .DisplayFormat.FormatType = FormatType.Numeric
                    If Not formatStr.Equals("") Then .DisplayFormat.FormatString = formatStr
                Case 3
                    .OptionsFilter.AutoFilterCondition = AutoFilterCondition.Equals
                    .DisplayFormat.FormatType = FormatType.DateTime
                    If formatStr.Equals("") Then
                        ' With no ColFormat, dates show as day/month/year, so 5 March 2024
                        ' displays as 05/03/2024.
                        .DisplayFormat.FormatString = "{0:dd/MM/yyyy}"
                    Else
                        .DisplayFormat.FormatString = formatStr
                    End If
                Case 4

                    .FilterMode = ColumnFilterMode.DisplayText
                    .OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
                    .AppearanceCell.Options.UseTextOptions = True
                    .AppearanceCell.TextOptions.VAlignment = VertAlignment.Center
            End Select
            'Định kiểu edit
            Select Case row("ColEditor")
                Case 1, 2 '1.Text,2.Spin
                    If Not GridView.OptionsBehavior.ReadOnly Then
                        ' The calculator editor takes its edit format from ColFormat and limits
                        ' input to the NumMin..NumMax range given in the row.
                        Dim txt As New JS_CalcEditX
                        With txt
                            .EditFormat.FormatString = formatStr
                            .MinValue = row("NumMin")
                            .MaxValue = row("NumMax")
                        End With
                        .ColumnEdit = txt
                    End If
                Case 3 'Date
                    If Not GridView.OptionsBehavior.ReadOnly Then
                        Dim rep As New RepositoryItemDateEdit()
                        With rep
                            .ShowToday = True
                            .ShowClear = False
                            .AllowMouseWheel = True
                            .ValidateOnEnterKey = True
                            ' "d" is the current culture's short date pattern, used for editing,
                            ' display and the mask alike.
                            .EditFormat.FormatString = "d"
                            .EditFormat.FormatType = FormatType.DateTime
                            .DisplayFormat.FormatType = FormatType.DateTime
                            .DisplayFormat.FormatString = "d"
                            .Mask.EditMask = "d"
                            .Mask.MaskType = MaskType.DateTimeAdvancingCaret
                            .AppearanceFocused.BackColor = Color.YellowGreen
                            .HighlightTodayCell = DefaultBoolean.True
                            .VistaDisplayMode = DefaultBoolean.Default
                            .VistaEditTime = DefaultBoolean.Default
                            .VistaCalendarViewStyle = VistaCalendarViewStyle.MonthView
                        End With
                        .ColumnEdit = rep
                    End If
                Case 4 'Time
                    If Not GridView.OptionsBehavior.ReadOnly Then
                        Dim rep As New RepositoryItemTimeEdit()
                        With rep
                            .EditFormat.FormatString = formatStr
                            .DisplayFormat.FormatString = formatStr
                            .SpinStyle = Controls.SpinStyles.Vertical
                            .TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
                            .Mask.MaskType = MaskType.DateTimeAdvancingCaret
                        End With
                        .ColumnEdit = rep
                    End If
                Case 5 'checkbox
                    ' Stored values 1 and 0 map to checked and unchecked, and grayed is off, so
                    ' there is no third state.
                    Dim chk As New RepositoryItemCheckEdit()
                    With chk
                        .ValueChecked = 1
                        .ValueUnchecked = 0
                        .AllowGrayed = False
                    End With
                    .ColumnEdit = chk
                Case 6 'Combo
                    If Not GridView.OptionsBehavior.ReadOnly Then
                        Dim cbo As New JS_ComboX
                        ' The editor name is "cb" followed by ColName, so a column named UnitID
                        ' gets an editor named cbUnitID.
                        cbo.Name = "cb" & row("ColName")
                        .ColumnEdit = cbo
                    End If
                Case 7 'Buttonedit
                    If Not GridView.OptionsBehavior.ReadOnly Then

                        Dim btn As New RepositoryItemButtonEdit()
                        ' For a non-editable column, typing is disabled but AllowEdit is forced
                        ' on, so the buttons can still be pressed while the text stays fixed.
                        If .OptionsColumn.AllowEdit Then
                            btn.TextEditStyle = Controls.TextEditStyles.Standard
                        Else
                            btn.TextEditStyle = Controls.TextEditStyles.DisableTextEditor
                            .OptionsColumn.AllowEdit = True
                        End If

                        ' A new RepositoryItemButtonEdit already holds one default button, so
                        ' after one more is added, Buttons(0) and Buttons(1) both exist. The RefID
                        ' column gets Plus and Search, and every other column gets Delete and
                        ' Search; the handlers rely on these tags.
                        If .Name.Equals("RefID") Then
                            Dim myButton As New EditorButton
                            With btn
                                .Buttons.Add(myButton)
                                .Buttons(0).Tag = "Plus"
                                .Buttons(0).ToolTip = "Thêm mới chứng từ công nợ (F2)"
                                .Buttons(0).Kind = ButtonPredefines.Plus
                                .Buttons(1).Tag = "Search"
                                .Buttons(1).ToolTip = "Chọn chứng từ công nợ (F3, Space)"
                                .Buttons(1).Kind = ButtonPredefines.Search
                            End With
                        Else
                            Dim myButton As New EditorButton
                            With btn
                                .Buttons.Add(myButton)
                                .Buttons(0).Tag = "Delete"
                                .Buttons(0).ToolTip = "Xóa (Delete)"
                                .Buttons(0).Kind = ButtonPredefines.Delete
                                .Buttons(1).Tag = "Search"
                                .Buttons(1).ToolTip = "Click để hiện danh sách chọn (F3, F4, Space)"
                                .Buttons(1).Kind = ButtonPredefines.Search
                            End With
                        End If

                        ' These handlers clear the cell on Delete and turn F2, F3, F4 and Space
                        ' into button presses, passing them on to GridView.ButtonClick.
                        AddHandler btn.ButtonClick, AddressOf btnEdit_ButtonClick
                        AddHandler btn.KeyDown, AddressOf btnEdit_KeyDown
                        AddHandler btn.QueryProcessKey, AddressOf btnEdit_QueryProcessKey

                        .ColumnEdit = btn
                    End If
                Case 8 'Progress bar
                    ' Values are shown as a 0-100 percent bar, and prgr_CustomDisplayText adjusts
                    ' the title text.
                    Dim prgr As New RepositoryItemProgressBar()
                    With prgr
                        .Minimum = 0
                        .Maximum = 100
                        .PercentView = True
                        .ShowTitle = True
                    End With
                    AddHandler prgr.CustomDisplayText, AddressOf prgr_CustomDisplayText
                    .ColumnEdit = prgr

                Case 9 'Datetime
                    If Not GridView.OptionsBehavior.ReadOnly Then
                        Dim dat As New RepositoryItemDateEdit()
                        With dat
                            .EditFormat.FormatType = FormatType.DateTime
                            .EditFormat.FormatString = formatStr
                            .DisplayFormat.FormatType = FormatType.DateTime
                            .DisplayFormat.FormatString = formatStr
                            ' The mask fixes day/month/year with hours and minutes, while the
                            ' display and edit formats come from ColFormat.
                            .Mask.EditMask = "dd/MM/yyyy HH:mm tt"
                            .Mask.MaskType = MaskType.DateTime
                            .VistaEditTime = DefaultBoolean.True
                            .CalendarView = CalendarView.Fluent
                            .AllowMouseWheel = True
                            .ValidateOnEnterKey = True
                        End With
                        .ColumnEdit = dat
                    End If
                Case 10, 11 'Lookup
                    If Not GridView.OptionsBehavior.ReadOnly Then
                        Dim lk As New JS_SearchX
                        lk.Name = "lk" & row("ColName")
                        .ColumnEdit = lk
                    End If
                ' This covers ColEditor 0 and any code not listed above; only string columns
                ' (ColType 4) then get a memo editor that wraps text while editing, while the cell
                ' itself stays on one line.
                Case Else
                    If row("ColType") = 4 Then
                        .AppearanceCell.TextOptions.WordWrap = WordWrap.NoWrap
                        Dim mme As New RepositoryItemMemoEdit()
                        With mme
                            .Appearance.TextOptions.WordWrap = WordWrap.NoWrap
                            .AutoHeight = True
                            .WordWrap = True
                        End With
                        ' Enter is caught by txtEdit_KeyDown, so it does not add a new line inside
                        ' the memo.
                        AddHandler mme.KeyDown, AddressOf txtEdit_KeyDown
                        .ColumnEdit = mme
                    End If
            End Select

            ' Setup flags can only hide these columns; a column that is hidden in metadata stays
            ' hidden even when its flag is on.
            Select Case .Name
                Case "ColorID", "RColorID", "FColorID", "MColorID"
                    If Not JS_Common.JS_SetupAP.IsColor Then .Visible = False
                Case "SizeID", "RSizeID", "FSizeID", "MSizeID"
                    If Not JS_Common.JS_SetupAP.IsSize Then .Visible = False
                Case "AbcID", "FAbcID", "MAbcID", "AbcName1", "AbcName2"
                    If Not JS_Common.JS_SetupAP.IsAbc Then .Visible = False
                Case "LotNo", "LotNo1", "LotNo2"
                    If Not JS_Common.JS_SetupAP.IsLotSeri Then .Visible = False
                Case "LocalID", "LocalID1", "LocalID2"
                    If Not JS_Common.JS_SetupAP.IsLocal Then .Visible = False
                Case "UMID2", "UM2Name", "QtyUM2", "UnitUM2", "CostUM2"
                    If Not JS_Common.JS_SetupAP.IsQtyUM2 Then .Visible = False
                Case "UMID3", "UM3Name", "QtyUM3", "UnitUM3", "CostUM3"
                    If Not JS_Common.JS_SetupAP.IsQtyUM3 Then .Visible = False
            End Select
        End With

        ' IsSum adds a Sum both to the group footers, under this column, and to the column's total
        ' footer, using the same format.
        If CBool(row("IsSum")) Then
            Dim gsiSUM As New GridGroupSummaryItem()
            With gsiSUM
                .FieldName = CStr(row("ColField"))
                .SummaryType = SummaryItemType.Sum
                .DisplayFormat = formatStr
                ' The column is looked up by ColName while the summary sums ColField, because Name
                ' and FieldName can differ.
                .ShowInGroupColumnFooter = GridView.Columns(row("ColName"))
            End With

            Dim gsiSUMCol As New GridColumnSummaryItem
            With gsiSUMCol
                .FieldName = CStr(row("ColField"))
                .SummaryType = SummaryItemType.Sum
                .DisplayFormat = formatStr
            End With
            GridView.GroupSummary.Add(gsiSUM)
            GridView.Columns(row("ColName")).Summary.Add(gsiSUMCol)
        End If

        ' IsGroup adds an ascending sort on the column through the grouping overload of AddRange,
        ' so the column is grouped when the layout loads.
        If CBool(row("IsGroup")) Then
            GridView.SortInfo.AddRange(
            New GridColumnSortInfo() {New GridColumnSortInfo(GridView.Columns(row("ColName")), ColumnSortOrder.Ascending)}, 10)
        End If
    End Sub
    ''' <summary>
    ''' Adds one day column for each date from date1 through date2. With reCol set, it first removes
    ''' the day columns added before, together with their group sums.
    ''' </summary>
    Public Sub DateColAdd(ByVal date1 As DateTime, ByVal date2 As DateTime, ByVal isEditable As Boolean, ByVal colType As UnboundColumnType, ByVal colEditor As Byte, ByVal formatStr As String, ByVal valMin As Integer, ByVal valMax As Integer, ByVal reCol As Boolean)
        If reCol Then
            ' The loops run backwards so that RemoveAt does not shift the items still to be
            ' visited.
            For index As Integer = GridView.Columns.Count - 1 To 0 Step -1
                If JS_Funs.JS_IsNull(GridView.Columns(index).Tag, "").Equals("DateCol") Then
                    For gIndex As Integer = GridView.GroupSummary.Count - 1 To 0 Step -1
                        ' Group summaries are separate from the column and are matched by
                        ' FieldName, so they must be removed here; the column's own footer
                        ' summaries go away with the column.
                        If GridView.GroupSummary(gIndex).FieldName = GridView.Columns(index).FieldName Then GridView.GroupSummary.RemoveAt(gIndex)
                    Next
                    GridView.Columns.RemoveAt(index)
                End If
            Next
        End If

        Dim valDate As DateTime = date1
        ' The test comes after the add, so date1 is always added. For 1 to 3 March, columns are
        ' added for the 1st, 2nd and 3rd; valDate then becomes the 4th, DateDiff gives -1, and the
        ' loop ends. If date2 is before date1, only date1 is added.
        While True
            DateColAdd(valDate, isEditable, colType, colEditor, formatStr, valMin, valMax)
            valDate = DateAdd(DateInterval.Day, 1, valDate)
            If DateDiff(DateInterval.Day, valDate, date2) < 0 Then Exit While
        End While
    End Sub
    ''' <summary>The day columns without an editor code (0: the numeric editor of colType).</summary>
    Public Sub DateColAdd(ByVal date1 As DateTime, ByVal date2 As DateTime, ByVal isEditable As Boolean, ByVal colType As UnboundColumnType, ByVal formatStr As String, ByVal valMin As Integer, ByVal valMax As Integer, ByVal reCol As Boolean)
        DateColAdd(date1, date2, isEditable, colType, 0, formatStr, valMin, valMax, reCol)
    End Sub
    ''' <summary>
    ''' Builds one day column. Its Name and FieldName both come from JS_Funs.JS_Date2Col, so the
    ''' sums and lookups below can use col.Name as the field.
    ''' </summary>
    Private Sub DateColAdd(ByVal valDate As DateTime, ByVal isEditable As Boolean, ByVal colType As UnboundColumnType, ByVal colEditor As Byte, ByVal formatStr As String, ByVal valMin As Integer, ByVal valMax As Integer)
        'Tạo kiểu hiển thị
        Dim formatStr1 As String = JS_Funs.JS_FormatStr(formatStr)
        'Update Column
        Dim col As New GridColumn
        With col
            .Name = JS_Funs.JS_Date2Col(valDate)
            .FieldName = .Name
            ' The caption is always day/month/year, while the tooltip uses the default culture
            ' conversion of the date.
            .Caption = valDate.ToString("dd/MM/yyyy")
            .Width = 80
            .UnboundType = colType

            .ToolTip = CStr(valDate)
            ' This tag is what the reCol pass in the public DateColAdd searches for.
            .Tag = "DateCol"
            .Visible = True
            .OptionsColumn.AllowEdit = isEditable
            .Fixed = FixedStyle.None

            'Định kiểu data form trường
            Select Case colType
                Case 1, 2
                    .DisplayFormat.FormatType = FormatType.Numeric
                    If Not formatStr1.Equals("") Then .DisplayFormat.FormatString = formatStr1

                    'Định kiểu edit
                    If isEditable Then
                        Dim txt As New JS_CalcEditX
                        With txt
                            .EditFormat.FormatString = formatStr1
                            .MinValue = valMin
                            .MaxValue = valMax
                        End With
                        col.ColumnEdit = txt
                    End If
                ' String day columns get a combo editor for code 6 or a lookup editor for code 10,
                ' and only when editable; any other code leaves the default editor.
                Case 4
                    If isEditable Then
                        Select Case colEditor
                            Case 6 'cbo
                                Dim cbo As New JS_ComboX
                                cbo.Name = "cb" & col.Name
                                col.ColumnEdit = cbo
                            Case 10 'cboLook
                                Dim lk As New JS_SearchX
                                lk.Name = "lk" & col.Name
                                col.ColumnEdit = lk
                        End Select
                    End If

            End Select

        End With
        ' Unlike CreateCol, the column is added only after it is fully set up; the summaries below
        ' then find it by Name.
        GridView.Columns.Add(col)
        ' Only Integer and Decimal day columns get sums; the check compares the enum with the
        ' integer codes 1 and 2.
        If Not {1, 2}.Contains(colType) Then Exit Sub

        Dim gsiSUM As New GridGroupSummaryItem()
        With gsiSUM
            .FieldName = col.Name
            .SummaryType = SummaryItemType.Sum
            .DisplayFormat = formatStr1
            .ShowInGroupColumnFooter = GridView.Columns(col.Name)
        End With

        Dim gsiSUMCol As New GridColumnSummaryItem()
        With gsiSUMCol
            .FieldName = col.Name
            .SummaryType = SummaryItemType.Sum
            .DisplayFormat = formatStr1
        End With

        GridView.GroupSummary.Add(gsiSUM)
        GridView.Columns(col.Name).Summary.Add(gsiSUMCol)
    End Sub
#End Region
#Region " Even "
    ''' <summary>
    ''' A Delete button clears the focused cell before the press is passed on, so
    ''' GridView.ButtonClick already sees the empty value.
    ''' </summary>
    Private Sub btnEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If JS_Funs.JS_IsNull(e.Button.Tag, "").Equals("Delete") Then GridView.SetFocusedValue("")
        GridView.ButtonClick(sender, e)
    End Sub
    ''' <summary>
    ''' The Delete key works like the Delete button, but only in editors that have a button tagged
    ''' "Delete"; in the RefID editor (Plus and Search) it does nothing here.
    ''' </summary>
    Private Sub btnEdit_QueryProcessKey(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs)
        Dim key As Keys = e.KeyData
        Select Case key
            Case Keys.Delete
                Dim btnEdit As ButtonEdit = TryCast(sender, ButtonEdit)
                If btnEdit Is Nothing Then Exit Sub
                For Each btn As EditorButton In btnEdit.Properties.Buttons
                    If JS_Funs.JS_IsNull(btn.Tag, "").Equals("Delete") Then
                        GridView.SetFocusedValue("")
                        ' The event is raised for Buttons(0), which is where CreateCol puts the
                        ' Delete button.
                        Dim btn_Delete As New ButtonPressedEventArgs(btnEdit.Properties.Buttons(0))
                        GridView.ButtonClick(sender, btn_Delete)
                    End If
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Turns F2, F3, F4 and Space into button presses. With one button, any of these keys presses
    ''' it. With two, F2 presses a Plus button at index 0, and the other keys press the Search
    ''' button at index 1.
    ''' </summary>
    Private Sub btnEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.F2, Keys.F3, Keys.F4, Keys.Space
                Dim btnEdit As ButtonEdit = TryCast(sender, ButtonEdit)
                If btnEdit Is Nothing Then Exit Sub
                ' When typing is allowed, Space is left to enter a space character rather than
                ' open the list.
                If e.KeyCode = Keys.Space AndAlso btnEdit.Properties.TextEditStyle = Controls.TextEditStyles.Standard Then Exit Sub

                Select Case btnEdit.Properties.Buttons.Count
                    Case 1
                        Dim args As New ButtonPressedEventArgs(btnEdit.Properties.Buttons(0))
                        GridView.ButtonClick(sender, args)
                    Case 2
                        Dim args As ButtonPressedEventArgs = Nothing
                        ' In a Delete/Search editor, Buttons(0) is tagged "Delete", so F2 leaves
                        ' args as Nothing and nothing is raised.
                        If e.KeyCode = Keys.F2 Then
                            If btnEdit.Properties.Buttons(0).Tag = "Plus" Then
                                args = New ButtonPressedEventArgs(btnEdit.Properties.Buttons(0))
                            End If
                        ElseIf e.KeyCode = Keys.Space Then
                            If sender.Properties.TextEditStyle = Controls.TextEditStyles.DisableTextEditor Then
                                args = New ButtonPressedEventArgs(btnEdit.Properties.Buttons(1))
                            End If
                        Else
                            ' F3 and F4 always press the second button, which CreateCol sets up as
                            ' Search.
                            args = New ButtonPressedEventArgs(btnEdit.Properties.Buttons(1))
                        End If
                        If args IsNot Nothing Then
                            GridView.ButtonClick(sender, args)
                        End If
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Enter is swallowed, so the memo editor adds no new line, and GridView.SetFocusedCell is
    ''' called instead.
    ''' </summary>
    Private Sub txtEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Enter
                e.Handled = True
                e.SuppressKeyPress = True
                GridView.SetFocusedCell()
        End Select
    End Sub
    ''' <summary>
    ''' A zero value shows an empty title; any other value has "%" appended to the text the editor
    ''' produced.
    ''' </summary>
    Private Sub prgr_CustomDisplayText(ByVal sender As Object, ByVal e As CustomDisplayTextEventArgs)
        ' The list catches 0 and the strings "0", "%" and "0%", and the numeric test catches other
        ' zeros such as 0.0, so both 0 and 0.0 show blank, while 45 gets "%" added.
        If {0, "0", "%", "0%"}.Contains(e.Value) OrElse (IsNumeric(e.Value) AndAlso CDbl(e.Value) = 0) Then
            e.DisplayText = ""
        Else
            e.DisplayText &= "%"
        End If
    End Sub
#End Region
End Class
