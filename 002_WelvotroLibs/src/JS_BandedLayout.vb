' Builds a DevExpress banded grid's columns, editors, bands, footers and grouping from
' configuration rows selected by GridID, and can append one column per calendar day. Layout is the
' entry point: it filters the global list and column tables, resets the grid, creates each column
' through CreateCol, then applies grid-wide options and a count summary through CreatGrid using
' the first list row. DateColAdd adds or rebuilds day columns tagged "DateCol" into BandDate after
' the layout exists. Button editors pass their clicks and F2, Space, F3 and F4 keys to
' BandedGrid.ButtonClick. IsMerge is set by CreateCol and read by CreatGrid, so columns must be
' built before the grid options.
Option Compare Text

Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid

Public Class JS_BandedLayout
    ''' <summary>
    ''' Key matched case-insensitively against the GridID field of both configuration tables; it is
    ''' also copied onto BandedGrid during Layout.
    ''' </summary>
    Public Property GridID As String = ""
    Public Property BandedGrid As New JS_GridBanded
    ''' <summary>
    ''' Band that receives every column created by DateColAdd; the regular columns go into BandFixed
    ''' or BandScroll instead.
    ''' </summary>
    Public Property BandDate As New JS_HeaderBand
    ''' <summary>
    ''' Turned on by CreateCol when any column row has IsMerge set, then applied by CreatGrid as the
    ''' grid's AllowCellMerge.
    ''' </summary>
    Private Property IsMerge As Boolean = False

    ''' <summary>
    ''' Rebuilds the grid from scratch: clears existing columns, summaries, sort info and bands,
    ''' then recreates bands through BandAdd, which must supply the BandFixed and BandScroll that
    ''' CreateCol assigns columns to.
    ''' </summary>
    Public Sub Layout()
        Dim dr = From row In JS_dtGridList Where row.Field(Of String)("GridID").Equals(GridID, StringComparison.CurrentCultureIgnoreCase) Select row
        Dim dt = From row In JS_dtGridColu Where row.Field(Of String)("GridID").Equals(GridID, StringComparison.CurrentCultureIgnoreCase) Select row

        Dim rowList As New DataTable
        Dim rowCol As New DataTable
        rowList = dr.AsDataView.ToTable.Copy
        rowCol = dt.AsDataView.ToTable.Copy
        BandedGrid.Columns.Clear()
        BandedGrid.GroupSummary.Clear()
        BandedGrid.SortInfo.Clear()
        BandedGrid.Bands.Clear()
        BandedGrid.BandAdd()

        BandedGrid.GridID = GridID

        ' With no list row for this GridID the grid is left cleared, with bands but no columns.
        If rowList.Rows.Count <= 0 Then Exit Sub

        For Each row As DataRow In rowCol.Rows
            CreateCol(row)
        Next
        ' Runs after every column exists because the count summary looks columns up by name and
        ' reads the IsMerge flag collected by CreateCol.
        CreatGrid(rowList.Rows(0))

    End Sub

    ''' <summary>
    ''' Applies grid-level options from the list row; the flag fields are assigned straight from the
    ''' row, so they must hold boolean values and not DBNull.
    ''' </summary>
    Private Sub CreatGrid(_Row As DataRow)
        With BandedGrid
            .OptionsCustomization.AllowBandMoving = True
            .OptionsCustomization.AllowColumnMoving = True
            .OptionsNavigation.EnterMoveNextColumn = True  '' Phím Enter di chuyển
            .OptionsNavigation.UseTabKey = True
            .OptionsBehavior.AutoPopulateColumns = False
            .OptionsBehavior.Editable = Not _Row("IsReadOnly")
            .OptionsBehavior.ImmediateUpdateRowPosition = True  '' Cập nhật vị trí dòng ngay lập tức.
            .OptionsBehavior.KeepFocusedRowOnUpdate = True '' Giữ hàng được chọn khi cập nhật dữ liệu.
            .OptionsBehavior.AutoSelectAllInEditor = True
            .OptionsView.AllowCellMerge = IsMerge
            .OptionsView.ColumnAutoWidth = False
            .OptionsView.ShowFooter = _Row("IsShowFooter")
            .OptionsView.ShowGroupPanel = _Row("IsGroupPanel")
            .OptionsView.ShowAutoFilterRow = _Row("IsFilterRow")

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40

            .HorzScrollVisibility = ScrollVisibility.Auto
            .IndicatorWidth = 40
            '====CREATE GRID SUMMARY THIS
            If CBool(_Row("IsCount")) AndAlso .Columns.Count > 0 AndAlso (JS_IsNull(_Row("ColCount"), "").Equals("") OrElse .Columns(_Row("ColCount")) IsNot Nothing) Then

                Dim item As New GridGroupSummaryItem
                With item
                    .SummaryType = SummaryItemType.Count
                    .DisplayFormat = "Count: {0:N0}"
                    ' Blank ColCount puts the count under the first column; for example, with
                    ' columns A and B and no ColCount, both the group footer and the total footer
                    ' count appear under A.
                    If JS_IsNull(_Row("ColCount"), "").Equals("") Then
                        .ShowInGroupColumnFooter = BandedGrid.Columns(0)
                        BandedGrid.Columns(BandedGrid.Columns(0).Name).Summary.Add(SummaryItemType.Count, BandedGrid.Columns(0).FieldName, "Count: {0:N0}")
                    Else
                        .ShowInGroupColumnFooter = BandedGrid.Columns(_Row("ColCount"))
                        BandedGrid.Columns(_Row("ColCount")).Summary.Add(SummaryItemType.Count, BandedGrid.Columns(_Row("ColCount")).FieldName, "Count: {0:N0}")
                    End If

                End With
                .GroupSummary.Add(item)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Creates one column from a configuration row, picks its band, filter, display format and
    ''' in-place editor, and adds its sum summary and grouping. The column is added to the grid
    ''' first so the lookups by ColName further down can find it.
    ''' </summary>
    Private Sub CreateCol(row As DataRow)
        '' Tạo các cột dựa vào DataSource
        Dim Format = JS_FormatStr(JS_IsNull(row("ColFormat"), ""))
        Dim item As New BandedGridColumn
        BandedGrid.Columns.Add(item)
        With item
            .Name = row("ColName")
            .Caption = row("GridCaption")
            .FieldName = row("ColField")
            .Width = row("ColWidth")
            ' ColType is used as an UnboundColumnType value, so 1 is Integer, 2 is Decimal, 3 is
            ' DateTime and 4 is String in the cases below.
            .UnboundType = row("ColType")
            .ToolTip = JS_IsNull(row("ColTips"), "")
            .Visible = row("IsVisible")
            .Fixed = IIf(row("IsFixed"), FixedStyle.Left, FixedStyle.None)
            .OptionsColumn.FixedWidth = row("IsFixedWidth")
            .OptionsColumn.AllowEdit = row("IsAllowEdit")
            .FilterMode = ColumnFilterMode.Value
            ' Only visible columns get an owner band, and each one widens its band by its own
            ' width; for example, fixed columns of 100 and 80 make BandFixed 180 wider. Widths are
            ' added before the module checks below, so a column hidden there still counts toward
            ' its band.
            If .Visible Then
                If CBool(row("IsFixed")) Then
                    .OwnerBand = BandedGrid.BandFixed
                    BandedGrid.BandFixed.Width += .Width
                Else
                    .OwnerBand = BandedGrid.BandScroll
                    BandedGrid.BandScroll.Width += .Width
                End If
            End If

            If CBool(row("IsMerge")) Then
                .OptionsColumn.AllowMerge = DefaultBoolean.True
                IsMerge = True
            Else
                ' In DevExpress's DefaultBoolean, 1 is False, so merging is switched off for this
                ' column.
                .OptionsColumn.AllowMerge = 1
            End If

            Select Case row("ColType")
                Case 1, 2 '' 1 = Integer, 2 = Decimal
                    .OptionsFilter.AutoFilterCondition = AutoFilterCondition.Equals
                    .DisplayFormat.FormatType = FormatType.Numeric
                    If Not Format.Equals("") Then
                        .DisplayFormat.FormatString = Format
                    End If
                Case 3 '' 3 = Datetime
                    .OptionsFilter.AutoFilterCondition = AutoFilterCondition.Equals
                    .DisplayFormat.FormatType = FormatType.DateTime
                    If Format.Equals("") Then
                        .DisplayFormat.FormatString = "{0:dd/MM/yyyy}"
                    Else
                        .DisplayFormat.FormatString = Format
                    End If
                ' String columns filter on what is displayed and match by substring in the
                ' auto-filter row rather than requiring an exact value.
                Case 4
                    .FilterMode = ColumnFilterMode.DisplayText
                    .OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
                Case Else
                    '' String
            End Select

            ' Reads the grid's ReadOnly as it is while columns are built, which is before
            ' CreatGrid applies its own options.
            If Not BandedGrid.OptionsBehavior.ReadOnly Then
                Select Case row("ColEditor")
                    Case 1, 2
                        Dim _NumEdit As New JS_CalcEditX
                        With _NumEdit
                            .EditFormat.FormatString = Format
                            .MinValue = row("NumMin")
                            .MaxValue = row("NumMax")
                        End With
                        .ColumnEdit = _NumEdit
                    ' Date-only editor: the calendar cannot edit time and the mask advances the
                    ' caret through day, month and year.
                    Case 3
                        Dim ds As New RepositoryItemDateEdit
                        With ds
                            .VistaDisplayMode = DefaultBoolean.True
                            .VistaEditTime = DefaultBoolean.True
                            .EditFormat.FormatString = "dd/MM/yyyy"
                            .EditFormat.FormatType = FormatType.DateTime
                            .CalendarDateEditing = False
                            .CalendarTimeEditing = DefaultBoolean.False
                            .DisplayFormat.FormatString = "dd/MM/yyyy"
                            .DisplayFormat.FormatType = FormatType.DateTime
                            .Mask.EditMask = "dd/MM/yyyy"
                            .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                            .AllowMouseWheel = True
                            .ValidateOnEnterKey = True

                        End With
                        .ColumnEdit = ds
                    Case 4
                        Dim _Time As New RepositoryItemTimeEdit
                        With _Time
                            .EditFormat.FormatString = Format
                            .DisplayFormat.FormatString = Format
                            .SpinStyle = SpinStyles.Vertical
                            .TimeEditStyle = TimeEditStyle.TouchUI
                            .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                        End With
                        .ColumnEdit = _Time
                    Case 5
                        Dim _chk As New RepositoryItemCheckEdit
                        With _chk
                            .ValueChecked = 1
                            .ValueUnchecked = 0
                            .AllowGrayed = False
                        End With
                        .ColumnEdit = _chk
                    ' The column name is also recorded in BandedGrid.ColumnCheck; the combo is
                    ' named "cb" plus the column name.
                    Case 6

                        BandedGrid.ColumnCheck.Add(row("ColName"))
                        Dim _comboBox As New JS_ComboX
                        _comboBox.Name = "cb" & row("ColName")
                        .ColumnEdit = _comboBox

                    Case 7 ' Button
                        Dim _ColumnEdit As New RepositoryItemButtonEdit
                        ' A read-only column still needs AllowEdit so its buttons can be pressed;
                        ' the text part is disabled instead, which also decides how
                        ' btnEdit_KeyDown treats Space.
                        If item.OptionsColumn.AllowEdit Then
                            _ColumnEdit.TextEditStyle = TextEditStyles.Standard
                        Else
                            _ColumnEdit.TextEditStyle = TextEditStyles.DisableTextEditor
                            item.OptionsColumn.AllowEdit = True
                        End If
                        ' The compare is case-sensitive because String.Equals ignores Option
                        ' Compare Text. The new button is added next to the one the editor already
                        ' holds, so Buttons(0) and Buttons(1) both exist and get the Plus and
                        ' Search tags.
                        If item.Name.Equals("RefID") Then
                            Dim btnCopy As New EditorButton()
                            With _ColumnEdit
                                .Buttons.Add(btnCopy)
                                .Buttons(0).Tag = "Plus"
                                .Buttons(0).ToolTip = "Thêm mới chứng từ công nợ"
                                .Buttons(0).Kind = CType(4, ButtonPredefines)

                                .Buttons(1).Tag = "Search"
                                .Buttons(1).ToolTip = "Chọn chứng từ công nợ"
                                .Buttons(1).Kind = CType(9, ButtonPredefines)

                            End With
                        End If
                        .ColumnEdit = _ColumnEdit

                        ' Both handlers forward to BandedGrid.ButtonClick, which is where the
                        ' button tags are acted on.
                        AddHandler _ColumnEdit.ButtonClick, AddressOf btnEdit_ButtonClick
                        AddHandler _ColumnEdit.KeyDown, AddressOf btnEdit_KeyDown
                    Case 8 'Progress Bar
                        Dim rp As New RepositoryItemProgressBar
                        With rp
                            .Minimum = 0
                            .Maximum = 100
                            .PercentView = False
                            .ShowTitle = False
                        End With
                        .ColumnEdit = rp
                    ' Date-and-time editor; unlike case 3 it uses the configured format and allows
                    ' editing the time in the calendar.
                    Case 9
                        Dim ds As New RepositoryItemDateEdit
                        With ds
                            .VistaDisplayMode = DefaultBoolean.True
                            .VistaEditTime = DefaultBoolean.True
                            .EditFormat.FormatString = Format
                            .EditFormat.FormatType = FormatType.DateTime
                            .CalendarDateEditing = False
                            .CalendarTimeEditing = DefaultBoolean.True
                            .DisplayFormat.FormatString = Format
                            .DisplayFormat.FormatType = FormatType.DateTime
                            .Mask.EditMask = "dd/MM/yyyy HH:mm tt"
                            .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                            .AllowMouseWheel = True
                            .ValidateOnEnterKey = True

                        End With
                        .ColumnEdit = ds
                End Select
            End If

            '-----ĐIỀU KIỆN XUẤT HIỆN TỪNG MODULE------
            Select Case item.Name
                Case "ColorID", "RColorID", "FColorID", "MColorID"
                    If Not SetupAP.IsColor Then .Visible = False
                Case "SizeID", "RSizeID", "FSizeID", "MSizeID"
                    If Not SetupAP.IsSize Then .Visible = False
                Case "AbcID", "FAbcID", "MAbcID"
                    If Not SetupAP.IsAbc Then .Visible = False
                Case "LotNo", "LotNo1", "LotNo2"
                    If Not SetupAP.IsLotSeri Then .Visible = False
                Case "LocalID", "LocalID1", "LocalID2"
                    If Not SetupAP.IsLocal Then .Visible = False
                Case "UMID2", "UM2Name", "QtyUM2", "UnitUM2", "CostUM2"
                    If Not SetupAP.IsQtyUM2 Then .Visible = False
                Case "UMID3", "UM3Name", "QtyUM3", "UnitUM3", "CostUM3"
                    If Not SetupAP.IsQtyUM3 Then .Visible = False
            End Select
        End With

        ' Adds the sum twice: once per group, shown in the group footer under this column, and
        ' once in the column's total footer, both using the column's format.
        If CBool(row("IsSum")) Then
            Dim item1 As New GridGroupSummaryItem
            With item1
                .FieldName = row("ColField")
                .SummaryType = SummaryItemType.Sum
                .DisplayFormat = Format
                .ShowInGroupColumnFooter = BandedGrid.Columns(row("ColName"))
            End With

            Dim it As New GridColumnSummaryItem
            With it
                .FieldName = row("ColField")
                .SummaryType = SummaryItemType.Sum
                .DisplayFormat = Format
            End With

            BandedGrid.GroupSummary.Add(item1)
            BandedGrid.Columns(row("ColName")).Summary.Add(it)
        End If

        'GROUP THEO CỘT CHỈ ĐỊNH
        If CBool(row("IsGroup")) Then
            ' Makes the column an ascending sort entry passed to AddRange with a group count, so
            ' the grid groups rows by it when the layout loads.
            BandedGrid.SortInfo.AddRange(New GridColumnSortInfo() {
                                        New GridColumnSortInfo(BandedGrid.Columns(row("ColName")), ColumnSortOrder.Ascending)
                                        }, 10)
        End If

    End Sub
    '' THÊM CỘT CHẠY THEO NGÀY
    Public Sub DateColAdd(_Date1 As DateTime, _Date2 As DateTime, Optional _IsEdit As Boolean = False, Optional _Type As UnboundColumnType = UnboundColumnType.Decimal, Optional _FormatStr As String = "Q", Optional _Min As Integer = -1, Optional _Max As Integer = -1, Optional _ReCol As Boolean = True)
        If _ReCol = True Then
            ' Loops backwards so RemoveAt does not shift the indexes still to be visited; group
            ' summaries are matched by field name and removed before their column.
            For i As Integer = BandedGrid.Columns.Count - 1 To 0 Step -1
                If JS_IsNull(BandedGrid.Columns(i).Tag, "").Equals("DateCol") Then
                    For j As Integer = BandedGrid.GroupSummary.Count - 1 To 0 Step -1
                        If String.Equals(BandedGrid.GroupSummary(j).FieldName, BandedGrid.Columns(i).FieldName) Then
                            BandedGrid.GroupSummary.RemoveAt(j)
                        End If
                    Next
                    BandedGrid.Columns.RemoveAt(i)
                End If
            Next
        End If

        ' The check runs after each add, so at least one column is always created, even when
        ' _Date1 is after _Date2. For example, days 1 to 3 add columns 1, 2 and 3; after 3 the
        ' date becomes day 4, the difference to day 3 is -1 and the loop ends.
        Dim _F As Date = _Date1
        While True
            DateColAdd(_F, _IsEdit, _Type, _FormatStr, _Min, _Max)

            _F = DateAdd(DateInterval.Day, 1, _F)
            If DateDiff(DateInterval.Day, _F, _Date2) < 0 Then
                Exit Sub
            End If
        End While
    End Sub

    ''' <summary>
    ''' Builds a single day column identified by JS_Date2Col of the date; the "DateCol" tag is what
    ''' the public overload uses to find it for removal.
    ''' </summary>
    Private Sub DateColAdd(_Date As DateTime, _IsEdit As Boolean, _Type As UnboundColumnType, _FormatStr As String, _Min As Integer, _Max As Integer)
        Dim Format = JS_FormatStr(_FormatStr)
        Dim item As New BandedGridColumn
        With item
            .Name = JS_Date2Col(_Date)
            .FieldName = .Name
            .Caption = _Date.ToString("dd/MM/yyyy")
            .Width = 80
            .UnboundType = _Type
            .ToolTip = _Date.ToShortDateString()
            .Tag = "DateCol"
            .Visible = True
            .Fixed = FixedStyle.None
            .OptionsColumn.AllowEdit = _IsEdit
            .OptionsColumn.AllowMerge = 1
            Select Case _Type
                Case UnboundColumnType.Decimal, UnboundColumnType.Integer
                    .DisplayFormat.FormatType = FormatType.Numeric
                    If Not Format.Equals("") Then
                        .DisplayFormat.FormatString = Format
                    End If

                    ' Only editable numeric day columns get a calculator editor, limited by _Min
                    ' and _Max, which default to -1 when the caller omits them.
                    If _IsEdit Then
                        Dim _NumEdit As New JS_CalcEditX
                        With _NumEdit
                            .EditFormat.FormatString = Format
                            .MinValue = _Min
                            .MaxValue = _Max
                        End With
                        .ColumnEdit = _NumEdit
                    End If
                Case Else
            End Select
        End With
        ' The column must be in the grid before the summaries below look it up by name; adding it
        ' to BandDate as well places it in that band.
        BandedGrid.Columns.Add(item)
        BandDate.Columns.Add(item)
        '==CREATE GRID SUMMARY THIS
        If {1, 2}.Contains(_Type) Then
            '---SUM CHO DÒNG GROUP---
            Dim item1 As New GridGroupSummaryItem
            With item1
                .FieldName = item.Name '' PHẢI CÓ
                .SummaryType = SummaryItemType.Sum
                .DisplayFormat = Format '' KÝ HIỆU $, %
                .ShowInGroupColumnFooter = BandedGrid.Columns(item.Name)
            End With

            '---SUM CHO DÒNG DƯỚI CÙNG---
            Dim it As New GridColumnSummaryItem
            With it
                .FieldName = item.Name 'bắt buộc
                .SummaryType = SummaryItemType.Sum
                .DisplayFormat = Format '' KÝ HIỆU $, %
            End With

            BandedGrid.GroupSummary.Add(item1)
            BandedGrid.Columns(item.Name).Summary.Add(it)
        End If

    End Sub

    Private Sub btnEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
        BandedGrid.ButtonClick(sender, e)
    End Sub

    ''' <summary>
    ''' Lets the keyboard press editor buttons: with one button, any of F2, Space, F3 or F4 presses
    ''' it; with two, F2 presses the first and Space, F3 or F4 press the second.
    ''' </summary>
    Private Sub btnEdit_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.F2, Keys.Space, Keys.F3, Keys.F4
                Dim EditRe As ButtonEdit = TryCast(sender, ButtonEdit)
                If EditRe Is Nothing Then Return
                ' When the text editor accepts typing, Space stays an ordinary character and no
                ' button is pressed.
                If e.KeyCode = Keys.Space AndAlso EditRe.Properties.TextEditStyle = TextEditStyles.Standard Then Exit Sub
                Select Case EditRe.Properties.Buttons.Count
                    Case 1
                        Dim buc As New ButtonPressedEventArgs(EditRe.Properties.Buttons(0))
                        buc = New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(EditRe.Properties.Buttons(0))
                        BandedGrid.ButtonClick(sender, buc)
                    Case 2

                        Dim bus As ButtonPressedEventArgs
                        If e.KeyCode = Keys.F2 Then 'Bàn phím
                            bus = New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(EditRe.Properties.Buttons(0))
                        ElseIf e.KeyCode = Keys.Space Then
                            ' With any text style other than DisableTextEditor, Space leaves
                            ' without raising a click; Standard was already handled above.
                            If sender.Properties.TextEditStyle <> TextEditStyles.DisableTextEditor Then Exit Select
                            bus = New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(EditRe.Properties.Buttons(1))
                        Else

                            bus = New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(EditRe.Properties.Buttons(1))
                        End If

                        BandedGrid.ButtonClick(sender, bus)
                End Select
        End Select
    End Sub

End Class
