Option Compare Text
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils
Imports Welvotro.SVR
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
''' <summary>
''' ToolboxItem(False) keeps the view out of the designer toolbox, and every extra property below is
''' hidden from the designer and not serialized, so these properties are only ever set in code.
''' </summary>
<ToolboxItem(False)> Public Class JS_GridView
    Inherits DevExpress.XtraGrid.Views.Grid.GridView
    'Thuoc tinh Load Grid
    Private IsCustomMultiSelect As Boolean

    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property GridID As String
    ''' <summary>
    ''' Non-null only after IsCustomSelection has been set to True; RaiseDataSourceChanged and
    ''' Me_MouseMove use it only under that flag.
    ''' </summary>
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property CheckSelection As JS_GridViewSelect
    ''' <summary>
    ''' Becomes True while the left button drags over the view and is reset by any click, key press
    ''' or move without the left button.
    ''' </summary>
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property MouseMoving As Boolean
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property IsRowHeader As Boolean
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property IsCopyRight As Boolean
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property IsEnterFocus As Boolean
    ''' <summary>
    ''' An index into Columns rather than into VisibleColumns, so a hidden column still counts when
    ''' picking the column tested in Me_FocusedRowChanged.
    ''' </summary>
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property SetFocusCol As Integer
    ''' <summary>
    ''' Delete threshold compared with a row's iLocked value: a row is deletable only while iLocked
    ''' is not greater than this. For example, with 1 here, iLocked 1 deletes and iLocked 2 is
    ''' refused.
    ''' </summary>
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property DeliLocked As Byte
    ''' <summary>
    ''' Cache of the stored-procedure menu rows filled by MenuLoad. MenuAdd reads the MenuText,
    ''' MenuID and IsGroup columns from it.
    ''' </summary>
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Private Property MenuList As DataTable
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsCustomSelection As Boolean
        Get
            Return IsCustomMultiSelect
        End Get
        Set(value As Boolean)
            Me.IsCustomMultiSelect = value
            ' Setting True replaces any previous selector and forces cell-based multi-select.
            ' Setting False only stores the flag, so the MultiSelect options and the old selector
            ' object stay as they were.
            If (value = True) Then
                Me.CheckSelection = New JS_GridViewSelect(Me)
                Me.OptionsSelection.MultiSelect = True
                Me.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only this constructor applies the defaults. The ownerGrid overload leaves GridID and MenuID
    ''' as Nothing and IsRowHeader as False.
    ''' </summary>
    Public Sub New()
        OptionsNavigation.EnterMoveNextColumn = True
        GridID = "" : MenuID = ""
        ' IsEnterFocus is assigned True here and False again two lines below, so the later False
        ' is the value the view starts with. IsCustomSelection = False goes through the setter and
        ' only stores the flag.
        IsEnterFocus = True : IsMenuLoaded = False : IsCustomSelection = False
        CheckSelection = Nothing : MouseMoving = False : IsRowHeader = True
        IsCopyRight = False : IsEnterFocus = False : SetFocusCol = 0 : DeliLocked = 0
    End Sub
    Public Sub New(ownerGrid As JS_GridControl)
        MyBase.New(ownerGrid)
    End Sub
    ''' <summary>
    ''' Walks every row handle from 0 to RowCount-1 and clears the DataRow's errors. For columns
    ''' edited with JS_ComboX or JS_SearchX, it writes the cell's display text back into the bound
    ''' field when that field is null or differs from the text.
    ''' </summary>
    Public Sub ErrorReset()
        Dim r As DataRow
        For n As Integer = 0 To RowCount - 1
            r = Me.GetDataRow(n)
            ' Handles without a DataRow, such as group rows, return Nothing and are skipped.
            If r Is Nothing Then Continue For
            r.ClearErrors()
            For Each c As DevExpress.XtraGrid.Columns.GridColumn In Me.Columns
                If (TypeOf c.ColumnEdit Is JS_ComboX _
                    OrElse TypeOf c.ColumnEdit Is JS_SearchX) _
                    AndAlso (IsDBNull(r(c.FieldName)) OrElse r(c.FieldName) <> Me.GetRowCellDisplayText(n, c.Name)) Then
                    r(c.FieldName) = Me.GetRowCellDisplayText(n, c.Name)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Paints a checkbox with the given state into any Graphics. It builds a view info and painter
    ''' from the repository item, gives the view info the value and bounds, and calculates the
    ''' layout before drawing.
    ''' </summary>
    Public Sub DrawCheckBox(ByVal g As Graphics, ByVal r As Rectangle, ByVal Checked As Boolean, ByVal CheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit)
        Dim ee As DevExpress.XtraEditors.ViewInfo.CheckEditViewInfo = CType(CheckEdit.CreateViewInfo, DevExpress.XtraEditors.ViewInfo.CheckEditViewInfo)
        Dim pp As DevExpress.XtraEditors.Drawing.CheckEditPainter = CType(CheckEdit.CreatePainter, DevExpress.XtraEditors.Drawing.CheckEditPainter)
        ' create checkbox with Checked's state
        ee.EditValue = Checked
        ee.Bounds = r
        ee.CalcViewInfo(g)
        Dim info As DevExpress.XtraEditors.Drawing.ControlGraphicsInfoArgs = New DevExpress.XtraEditors.Drawing.ControlGraphicsInfoArgs(ee, New DevExpress.Utils.Drawing.GraphicsCache(g), r)
        pp.Draw(info)
        ' Only the temporary GraphicsCache is disposed; the Graphics object stays with the caller.
        info.Cache.Dispose()
    End Sub

    'Thuoc tinh ButtonEidt Click theo row tu term
    Public Event ButtonEditClick As OnButtonEditClick
    ''' <summary>
    ''' Its signature matches ButtonPressedEventHandler, so it can be attached to a button editor's
    ''' click and re-raises the same sender and arguments as ButtonEditClick.
    ''' </summary>
    Public Sub ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        RaiseEvent ButtonEditClick(sender, e)
    End Sub

    'Thuoc tinh Copy Download
    Public Event CopyDowned As OnCopyDowned

    ''' <summary>
    ''' Hides every grid column whose FieldName is missing from the bound table, except the
    ''' ColumnSelection column. DataColumnCollection.Contains ignores letter case, so a case-only
    ''' difference still counts as present. Sources other than DataTable or DataView, including
    ''' BindingSource, leave all columns untouched.
    ''' </summary>
    Private Sub HideNothingCols()
        If Me.DataSource Is Nothing Then Return
        If Me.Columns.Count <= 0 Then Return
        Dim Tb As DataTable = Nothing
        If TypeOf Me.DataSource Is DataTable Then
            Tb = CType(Me.DataSource, DataTable)
        ElseIf TypeOf Me.DataSource Is DataView Then
            ' ToTable builds a copy of the view's rows; only its column names are used here.
            Tb = CType(Me.DataSource, DataView).ToTable
        End If
        If Tb Is Nothing Then Return
        For n As Integer = 0 To Me.Columns.Count - 1
            If Tb.Columns.Contains(Me.Columns(n).FieldName) Then Continue For
            If Me.Columns(n).FieldName.Equals("ColumnSelection") Then Continue For
            Me.Columns(n).Visible = False
        Next
    End Sub
    ''' <summary>
    ''' The base call runs first so the view has taken the new source before filter, sort and group
    ''' state is reset. Any earlier filter, sort or collapsed group is dropped each time the source
    ''' changes.
    ''' </summary>
    Protected Overrides Sub RaiseDataSourceChanged()
        MyBase.RaiseDataSourceChanged()
        Me.ActiveFilter.Clear()
        Me.ClearSorting()
        Me.ExpandAllGroups()
        HideNothingCols()

        ' Best fit runs only for views that cannot be edited.
        If OptionsBehavior.Editable = False OrElse OptionsBehavior.ReadOnly = True Then Me.BestFitColumns()
        If IsCustomSelection Then CheckSelection.ClearSelection()
        'indicator width
        Dim iCount As Integer = Me.RowCount.ToString.Length
        If iCount <= 1 Then
            Me.IndicatorWidth = 30
        ElseIf iCount <= 3 Then
            Me.IndicatorWidth = 35
        ElseIf iCount <= 4 Then
            Me.IndicatorWidth = 45
        ElseIf iCount <= 5 Then
            Me.IndicatorWidth = 50
        ElseIf iCount <= 6 Then
            Me.IndicatorWidth = 55
        ElseIf iCount > 6 Then
            Me.IndicatorWidth = 70
        End If
        'Loc tu dong khi > 10.000 records
        If Me.RowCount < 10000 Then
            Me.OptionsFilter.ColumnFilterPopupMaxRecordsCount = -1
        Else
            Me.OptionsFilter.ColumnFilterPopupMaxRecordsCount = 10000
        End If
    End Sub
    ''' <summary>
    ''' In cell multi-select mode, sums the selected cells of columns whose UnboundType is Decimal
    ''' and pushes the total to the host form's MDI parent. For example, selected values 1.5, null
    ''' and 2 give 3.5, because null counts as 0.
    ''' </summary>
    Protected Overrides Sub RaiseSelectionChanged(e As DevExpress.Data.SelectionChangedEventArgs)
        Dim iSumval As Decimal
        If Me.OptionsSelection.MultiSelect = True AndAlso Me.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect Then
            Dim form As Object = Me.GridControl.FindForm()
            ' Only an XtraForm host is summed; MyBase.RaiseSelectionChanged below always runs.
            If TypeOf form Is DevExpress.XtraEditors.XtraForm Then
                Dim Js_form As Object = form.MdiParent
                If Not Js_form Is Nothing Then
                    iSumval = 0
                    Dim cells As DevExpress.XtraGrid.Views.Base.GridCell() = MyBase.GetSelectedCells()
                    For Each cell As DevExpress.XtraGrid.Views.Base.GridCell In cells
                        If cell.Column.UnboundType = DevExpress.Data.UnboundColumnType.Decimal Then
                            iSumval += CDbl(JS_Funs.JS_IsNull(Me.GetRowCellValue(cell.RowHandle, cell.Column.Name), 0))
                        End If
                    Next
                    ' SetSum is resolved late-bound on an Object, so an MDI parent without a
                    ' SetSum member fails here at run time.
                    Js_form.SetSum = iSumval
                End If
            End If
        End If
        MyBase.RaiseSelectionChanged(e)
    End Sub

    ''' <summary>
    ''' Caps every computed row height at 50 pixels, so tall auto-height content is clipped.
    ''' </summary>
    Private Sub Me_CalcRowHeight(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowHeightEventArgs) Handles Me.CalcRowHeight
        If e.RowHeight > 50 Then e.RowHeight = 50
    End Sub
    ''' <summary>
    ''' A left-button drag closes any open editor. Under custom selection, passing over a row area
    ''' with no column under the pointer, such as the indicator, adds that row through
    ''' CheckSelection.SelectRow.
    ''' </summary>
    Private Sub Me_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MouseMoving = True : HideEditor()
            If Not IsCustomSelection Then Return
            Dim hInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Me.CalcHitInfo(e.Location)
            If Not hInfo.InRow Then Return
            ' Negative handles (group rows and special rows) are not selectable this way.
            If hInfo.RowHandle < 0 Then Return
            If Not hInfo.Column Is Nothing Then Return
            CheckSelection.SelectRow(hInfo.RowHandle, True)
        Else
            MouseMoving = False
        End If
    End Sub
    Private Sub Me_Click(sender As Object, e As EventArgs) Handles Me.Click
        MouseMoving = False
    End Sub
    Private Sub Me_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.ShowingEditor
        If Me.OptionsBehavior.ReadOnly OrElse Me.OptionsBehavior.Editable = False Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' When IsEnterFocus is on and the column at SetFocusCol uses a JS_ComboX or JS_SearchX editor,
    ''' the editor opens on every row change. BeginInvoke delays ShowEditor until the focus change
    ''' has finished.
    ''' </summary>
    Private Sub Me_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles Me.FocusedRowChanged
        If Not IsEnterFocus Then Return
        If Me.OptionsBehavior.ReadOnly OrElse Me.OptionsBehavior.Editable = False Then Return
        If TypeOf Me.Columns(SetFocusCol).RealColumnEdit Is JS_ComboX OrElse TypeOf Me.Columns(SetFocusCol).RealColumnEdit Is JS_SearchX Then
            GridControl.BeginInvoke(New MethodInvoker(AddressOf ShowEditor))
        End If
    End Sub
    ''' <summary>
    ''' Any key press ends a drag. With Ctrl held, D and R are consumed by the copy helpers. Ctrl+R
    ''' returns without marking the key handled when IsCopyRight is off, so the default handling
    ''' still sees it.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        MouseMoving = False
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.D
                    CopyDown() : e.Handled = True
                Case Keys.R
                    If Not IsCopyRight Then Return
                    CopyRight() : e.Handled = True
                Case Keys.C
                    Try
                        If Me.FocusedColumn Is Nothing Then Exit Try
                        If Me.FocusedRowHandle < 0 Then Exit Try
                        If FocusedValue Is Nothing Then Exit Try
                        ' Only a single-cell selection is copied here, as Unicode text of the
                        ' display value. With several cells, Handled stays False and the view's
                        ' own copy runs. Exceptions from the checks or the clipboard are
                        ' swallowed.
                        If MyBase.GetSelectedCells.Count <= 1 Then
                            Clipboard.Clear()
                            Clipboard.SetText(JS_Funs.JS_IsNull(GetFocusedDisplayText, ""), System.Windows.Forms.TextDataFormat.UnicodeText)
                            e.Handled = True
                        End If
                    Catch ex As Exception
                    End Try
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter is routed to SetFocusedCell, which wraps to the next row at the last
                    ' visible column.
                    SetFocusedCell()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Shows 1-based row numbers, right-aligned. Handle 0 shows "1". The numbers follow the current
    ''' visual order, so they change with sorting.
    ''' </summary>
    Private Sub Me_CustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles Me.CustomDrawRowIndicator
        If Not IsRowHeader Then Return
        If e.RowHandle >= 0 Then
            e.Info.DisplayText = (e.RowHandle + 1).ToString
            e.Info.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        End If
    End Sub
    Private Sub Me_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles Me.RowCellStyle
        If e.RowHandle < 0 Then Return
        ' Only unbound Integer or Decimal columns qualify. The enum values become integers for the
        ' Contains test, and bound columns are never tinted.
        If Not New Integer() {DevExpress.Data.UnboundColumnType.Integer, DevExpress.Data.UnboundColumnType.Decimal}.Contains(e.Column.UnboundType) Then Return
        If Not IsNumeric(e.CellValue) Then Return
        ' Negative numbers such as -0.5 turn tomato. Non-numeric values like text or null were
        ' returned above.
        If CType(e.CellValue, Decimal) >= 0 Then Return
        e.Appearance.ForeColor = Color.Tomato
    End Sub
    ''' <summary>
    ''' Tints any negative numeric footer summary, whatever the column type.
    ''' </summary>
    Private Sub Me_CustomDrawFooterCell(sender As Object, e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs) Handles Me.CustomDrawFooterCell
        If Not IsNumeric(e.Info.Value) Then Return
        If CType(e.Info.Value, Decimal) >= 0 Then Return
        e.Appearance.ForeColor = Color.Tomato
    End Sub


    'Thuoc tinh Menu Popup tu Datadictionary
    <ToolboxItem(False)> <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property MenuID As String
    ''' <summary>
    ''' Once True, MenuLoad never queries again, so a later change to MenuID has no effect on the
    ''' cached items.
    ''' </summary>
    Private Property IsMenuLoaded As Boolean
    ''' <summary>
    ''' Raised once per inserted copy, with the new DataRow as sender.
    ''' </summary>
    Public Event RowCopied As OnRowCopied
    Public Event MenuClick As OnMenuClick
    Public Event PopupMenuShowingAdd As OnPopupMenuShowingAdd
    ''' <summary>
    ''' Raised after the stored-procedure items but before the fixed items, which are appended to
    ''' the end of the menu afterwards.
    ''' </summary>
    Public Event PopupMenuShowed As OnPopupMenuShowed

    ''' <summary>
    ''' For the row menu, the order of items is: PopupMenuShowingAdd handlers' items,
    ''' stored-procedure items, PopupMenuShowed handlers' items, then the fixed items. For the
    ''' footer menu of a column summary, the value is copied to the clipboard as the menu opens.
    ''' Other menu types keep the base items.
    ''' </summary>
    Public Sub MenuShowing(e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
            'Clear default item
            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Clear()
            'Them custom menu truoc khi custom menu default
            RaiseEvent PopupMenuShowingAdd(e)
            'xu ly menu
            MenuAdd(e)
            'custom menu default
            RaiseEvent PopupMenuShowed(e)

            '1. Xóa dòng menu
            Dim mnuDel1 As New JS_DXMenuItem()
            ' The delete items are shown only when the view is editable, AllowDeleteRows is
            ' explicitly True and at most one cell and one row are selected. A Default setting
            ' counts as not allowed. mnuDel2 and mnuDel3 reuse this result.
            With mnuDel1
                If Me.OptionsBehavior.ReadOnly Then
                    .Visible = False
                ElseIf Me.OptionsBehavior.Editable = False Then
                    .Visible = False
                ElseIf Me.OptionsBehavior.AllowDeleteRows <> DefaultBoolean.True Then
                    .Visible = False
                ElseIf MyBase.GetSelectedCells.Count > 1 OrElse Me.GetSelectedRows.Count > 1 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                ' Only the exact, case-sensitive code "EG" selects English captions; any other
                ' language id gets the Vietnamese text.
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Delete focused row"
                Else
                    .Caption = "Xóa 1 dòng đang đứng"
                End If
                .Image = My.Resources.Del
                ' RowIndex carries the right-clicked row handle to MenuItemClick, whose sender is
                ' only the menu item. A click outside the data rows gives a negative handle.
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuDel1"
            End With
            AddHandler mnuDel1.Click, New EventHandler(AddressOf MenuItemClick)
            '1.1 Xóa nhiều dòng
            Dim mnuDel2 As New JS_DXMenuItem()
            With mnuDel2
                .Visible = mnuDel1.Visible
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Delete multi selected row"
                Else
                    .Caption = "Xóa nhiều dòng (tùy chọn)"
                End If
                .Image = My.Resources.none_16x16
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuDel2"
            End With
            AddHandler mnuDel2.Click, New EventHandler(AddressOf MenuItemClick)
            '1.2 Xóa tất cả dòng
            Dim mnuDel3 As New JS_DXMenuItem()
            With mnuDel3
                .Visible = mnuDel1.Visible
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Delete all row (without unlock)"
                Else
                    .Caption = "Xóa tất cả dòng (nếu không khóa)"
                End If
                .Image = My.Resources.B0178
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuDel3"
            End With
            AddHandler mnuDel3.Click, New EventHandler(AddressOf MenuItemClick)

            '2. Sao chep dong
            Dim mnuCopy1 As New JS_DXMenuItem()
            ' Same rules as the delete items, but gated by AllowAddRows.
            With mnuCopy1
                If Me.OptionsBehavior.ReadOnly Then
                    .Visible = False
                ElseIf Me.OptionsBehavior.Editable = False Then
                    .Visible = False
                ElseIf Me.OptionsBehavior.AllowAddRows <> DefaultBoolean.True Then
                    .Visible = False
                ElseIf GetSelectedCells.Count > 1 OrElse GetSelectedRows.Count > 1 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .BeginGroup = True
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Duplicate current row"
                Else
                    .Caption = "Sao chép dòng hiện tại -> 1 dòng"
                End If
                .Image = My.Resources.Add
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuCopy1"
            End With
            AddHandler mnuCopy1.Click, New EventHandler(AddressOf MenuItemClick)
            '2.1 Sao chep dong
            Dim mnuCopy2 As New JS_DXMenuItem()
            With mnuCopy2
                .Visible = mnuCopy1.Visible
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Copy current row to n row"
                Else
                    .Caption = "Sao chép dòng hiện tại -> n dòng"
                End If
                .Image = My.Resources.Add
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuCopy2"
            End With
            AddHandler mnuCopy2.Click, New EventHandler(AddressOf MenuItemClick)

            '3. Sao chep Cell up
            Dim mnuCell As New JS_DXMenuItem()
            ' Shown only on an editable column, with more than one cell selected. It is hidden
            ' when the selected-cell count in row handle 0 equals the total count, that is when
            ' every selected cell sits in that first row.
            With mnuCell
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Copy cell to down (Ctrl+D)"
                Else
                    .Caption = "Sao chép Cell trên xuống (Ctrl+D)"
                End If
                .Image = My.Resources.Notes2
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuCell"
                If Me.OptionsBehavior.ReadOnly Then
                    .Visible = False
                ElseIf Me.OptionsBehavior.Editable = False Then
                    .Visible = False
                Else
                    If e.HitInfo.Column Is Nothing Then
                        .Visible = False
                    ElseIf MyBase.GetSelectedCells.Count <= 1 Then
                        .Visible = False
                    ElseIf MyBase.GetSelectedCells(0).Count = MyBase.GetSelectedCells.Count Then
                        .Visible = False
                    Else
                        .Visible = e.HitInfo.Column.OptionsColumn.AllowEdit
                    End If
                End If
            End With
            AddHandler mnuCell.Click, New EventHandler(AddressOf MenuItemClick)

            '4. Xuat ra Excel
            Dim mnuExcel As New JS_DXMenuItem()
            ' Visible unless several cells or rows are selected, or the host is a JS_Form whose
            ' MenuAllow.IsPrt is False. Hosts that are not JS_Form keep it visible, and the PDF
            ' and print items copy the result.
            With mnuExcel
                Dim bVisible As Boolean = True
                .BeginGroup = True
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Export to Excel"
                Else
                    .Caption = "Xuất ra Excel"
                End If
                .Image = My.Resources.Excel
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuExcel"
                If MyBase.GetSelectedCells.Count > 1 OrElse Me.GetSelectedRows.Count > 1 Then bVisible = False
                Dim Js_form As Welvotro.Libs.JS_Form = TryCast(Me.GridControl.FindForm, JS_Form)
                If Not Js_form Is Nothing Then
                    If Not Js_form.MenuAllow.IsPrt Then bVisible = False
                End If
                .Visible = bVisible
            End With
            AddHandler mnuExcel.Click, New EventHandler(AddressOf MenuItemClick)
            Dim mnuPdf As New JS_DXMenuItem()
            With mnuPdf
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Export to Pdf"
                Else
                    .Caption = "Xuất ra Pdf"
                End If
                .Image = My.Resources.ExportToPDF_16x16
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuPdf"
                .Visible = mnuExcel.Visible
            End With
            AddHandler mnuPdf.Click, New EventHandler(AddressOf MenuItemClick)
            Dim mnuPrt As New JS_DXMenuItem()
            With mnuPrt
                .Caption = "Print Preview (Xem in)"
                .Image = My.Resources.Print2
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuPrt"
                .Visible = mnuExcel.Visible
            End With
            AddHandler mnuPrt.Click, New EventHandler(AddressOf MenuItemClick)

            '5. Hide column
            Dim mnuHide As New JS_DXMenuItem()
            With mnuHide
                .BeginGroup = True
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Show/hide columns"
                Else
                    .Caption = "Ẩn/Hiện cột"
                End If
                .Image = My.Resources.Notes2
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuHide"
                If MyBase.GetSelectedCells.Count > 1 OrElse Me.GetSelectedRows.Count > 1 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
            End With
            AddHandler mnuHide.Click, New EventHandler(AddressOf MenuItemClick)

            '6. Edit Grid
            Dim mnuGrid As New JS_DXMenuItem()
            With mnuGrid
                .BeginGroup = False
                If JS_Common.JS_LangID.Equals("EG") Then
                    .Caption = "Edit grid"
                Else
                    .Caption = "Biên tập Grid"
                End If
                .Image = My.Resources.Notes2
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuGrid"
                ' Shown only when JS_Common.JS_IsWelvotro is true.
                .Visible = JS_Common.JS_IsWelvotro
            End With
            AddHandler mnuGrid.Click, New EventHandler(AddressOf MenuItemClick)

            'add menu item
            With CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items
                .Add(mnuDel1) : .Add(mnuDel2) : .Add(mnuDel3)
                .Add(mnuCopy1) : .Add(mnuCopy2)
                .Add(mnuCell)
                .Add(mnuExcel) : .Add(mnuPdf) : .Add(mnuPrt)
                .Add(mnuHide)
                .Add(mnuGrid)
            End With

        ElseIf e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary Then
            ' Only column footer summaries get this menu; other summary items return with the base
            ' menu unchanged.
            If Not TypeOf e.HitInfo.FooterCell.SummaryItem Is DevExpress.XtraGrid.GridColumnSummaryItem Then Return
            Dim sumitem As DevExpress.XtraGrid.GridColumnSummaryItem = CType(e.HitInfo.FooterCell.SummaryItem, DevExpress.XtraGrid.GridColumnSummaryItem)
            If sumitem Is Nothing Then Return
            'copy selected Value
            Dim mnuSum As New JS_DXMenuItem()
            With mnuSum
                .BeginGroup = False
                .Caption = "Copy to clipboard"
                .Image = My.Resources.Notes2
                .RowIndex = e.HitInfo.RowHandle
                .Tag = "mnuSum"
            End With
            AddHandler mnuSum.Click, New EventHandler(AddressOf MenuItemClick)
            ' The summary value is put on the clipboard as soon as the menu opens, before any
            ' click, with null written as 0.
            Clipboard.SetText(JS_Funs.JS_IsNull(sumitem.SummaryValue, CType(0, Object)))
            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(mnuSum)
        End If

    End Sub
    ''' <summary>
    ''' Loads the stored-procedure menu once per view. When MenuID and GridID are both empty, it
    ''' returns without setting IsMenuLoaded, so the check repeats on each menu opening.
    ''' </summary>
    Private Sub MenuLoad()
        If String.IsNullOrEmpty(MenuID) Then MenuID = JS_Funs.JS_IsNull(GridID, "")
        If JS_Funs.JS_IsNull(MenuID, "").Equals("") Then Return
        If IsMenuLoaded Then Return
        Dim Js_com As JS_SqlSvr = JS_Common.JS_SVR
        ' The command object comes from JS_Common.JS_SVR, so its command type, text and parameter
        ' list are overwritten for every caller that uses it.
        With Js_com
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridMenu_Get"
            .SqlParaClear()
            .SqlParaAdd("@GridID", MenuID)
            .SqlParaAdd("@LangID", JS_Common.JS_LangID)
            MenuList = .ReturnDataTable
        End With
        ' Only the local reference is cleared; the object held by JS_Common.JS_SVR is kept.
        Js_com = Nothing
        IsMenuLoaded = True
    End Sub
    ''' <summary>
    ''' Adds one menu item per cached row, each tagged with its MenuID. A MenuID equal to a fixed
    ''' tag such as mnuDel1 would run that built-in action instead of raising MenuClick.
    ''' </summary>
    Private Sub MenuAdd(e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        MenuLoad()
        If MenuList Is Nothing Then Return
        If MenuList.Rows.Count <= 0 Then Return
        Dim Js_menu As JS_DXMenuItem
        For Each r As DataRow In MenuList.Rows
            Js_menu = New JS_DXMenuItem()
            With Js_menu
                .RowIndex = e.HitInfo.RowHandle
                .Caption = CType(r("MenuText"), String)
                .Image = My.Resources.Notes2
                .Tag = r("MenuID")
                ' A DBNull in MenuText or IsGroup cannot be cast and throws here.
                .BeginGroup = CType(r("IsGroup"), Boolean)
            End With
            AddHandler Js_menu.Click, New EventHandler(AddressOf MenuItemClick)
            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(Js_menu)
        Next
    End Sub
    ''' <summary>
    ''' The base call raises the public PopupMenuShowing event first, so outside handlers see the
    ''' default items. Any default item whose caption contains "Chooser" (case-sensitive) is then
    ''' hidden before MenuShowing replaces or extends the menu.
    ''' </summary>
    Protected Overrides Sub RaisePopupMenuShowing(e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        MyBase.RaisePopupMenuShowing(e)
        If e.Menu Is Nothing Then Return
        For Each m As DevExpress.Utils.Menu.DXMenuItem In CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items
            If m.Caption.Contains("Chooser") Then m.Visible = False
        Next
        MenuShowing(e)
    End Sub
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' sender is typed Object, so Tag and RowIndex are read late-bound. Because of Option
        ' Compare Text, the Case labels match the tag regardless of letter case.
        Select Case sender.Tag
            '1.1 Xóa dòng Menu
            Case "mnuDel1"
                If Me.OptionsBehavior.ReadOnly Then Return
                If Me.OptionsBehavior.Editable = False Then Return
                If sender.RowIndex < 0 Then Return
                Dim r As DataRow = Me.GetDataRow(sender.RowIndex)
                If r.Table.Columns.Contains("iLocked") Then
                    ' A null iLocked counts as 0. The row gets an error text instead of being
                    ' deleted, and tables without an iLocked column skip this check.
                    If JS_Funs.JS_IsNull(r("iLocked"), 0) > Me.DeliLocked Then
                        If JS_Common.JS_LangID.Equals("EG") Then
                            r.RowError = "This row was locked: Deny delete"
                        Else
                            r.RowError = "Dòng này bị khóa: Cấm xóa"
                        End If
                        Return
                    End If
                End If
                Me.DeleteRow(sender.RowIndex)
            Case "mnuDel2"
                If Me.OptionsBehavior.ReadOnly Then Return
                If Me.OptionsBehavior.Editable = False Then Return
                ' The dialog receives this view and the control's data source. Its OK result
                ' triggers nothing in this method.
                Dim frm_del As New AP_GridRowDel
                With frm_del
                    .GridView = Me
                    .DataList = Me.GridControl.DataSource
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    End If
                End With
                frm_del.Dispose()
            Case "mnuDel3"
                If Me.OptionsBehavior.ReadOnly Then Return
                If Me.OptionsBehavior.Editable = False Then Return
                If Me.RowCount <= 0 Then Return
                Dim IsLocked As Boolean = False
                ' The filter is cleared first so RowCount covers every row. The clearing stays in
                ' effect even when the delete is then refused.
                Me.ClearColumnsFilter()
                For n As Integer = 0 To Me.RowCount - 1
                    Dim Row As DataRow = Me.GetDataRow(n)
                    If Row.Table.Columns.Contains("iLocked") Then
                        If JS_Funs.JS_IsNull(Row("iLocked"), 0) > Me.DeliLocked Then
                            If JS_Common.JS_LangID.Equals("EG") Then
                                Row.RowError = "This row was locked: Deny delete"
                            Else
                                Row.RowError = "Dòng này bị khóa: Cấm xóa"
                            End If
                            IsLocked = True
                        End If
                    End If
                Next
                ' All or nothing: a single locked row marks every locked row with an error and
                ' stops the delete of all rows.
                If IsLocked Then Return
                ' MultiSelect is turned on only for SelectAll and DeleteSelectedRows, then
                ' restored to the caller's setting.
                Dim bMulti As Boolean = Me.OptionsSelection.MultiSelect
                Me.OptionsSelection.MultiSelect = True
                Me.SelectAll()
                Me.DeleteSelectedRows()
                Me.OptionsSelection.MultiSelect = bMulti
            '2.1 Sao chep dong
            Case "mnuCopy1"
                CopyRow(sender, 1)
            Case "mnuCopy2"
                ' The answer is stored in an Int16. A count of 0 or below copies nothing, because
                ' CopyRow's loop starts at 1.
                Dim row As Int16 = 0
                If JS_Common.JS_LangID.Equals("EG") Then
                    row = JS_Funs.JS_InputBox("Please input number of row for copy", "Copy multi row", 1)
                Else
                    row = JS_Funs.JS_InputBox("Nhập số dòng muốn sao chép", "Sao chép nhiều dòng", 1)
                End If
                CopyRow(sender, row)
            '3.1 Xuat ra Excel
            Case "mnuExcel"
                Dim dlgSave As New SaveFileDialog
                With dlgSave
                    .Filter = "Excel File: *.xlsx|*.xlsx"
                    ' The file name defaults to the view's Name. A cancelled dialog exports
                    ' nothing.
                    .FileName = Me.Name & ".xlsx"
                    If .ShowDialog = DialogResult.OK Then
                        Me.ExportToXlsx(.FileName)
                        JS_Funs.JS_OpenFile(.FileName)
                    End If
                End With
                dlgSave.Dispose()
            Case "mnuPdf"
                Dim dlgSave As New SaveFileDialog
                With dlgSave
                    .Filter = "Pdf File: *.pdf|*.pdf"
                    .FileName = Me.Name & ".pdf"
                    If .ShowDialog = DialogResult.OK Then
                        Me.ExportToPdf(.FileName)
                        JS_Funs.JS_OpenFile(.FileName)
                    End If
                End With
                dlgSave.Dispose()
            Case "mnuPrt"
                Me.GridControl.ShowPrintPreview()
            '4. Hide column
            Case "mnuGrid"
                'Edit grid
                Dim frm As New AP_GridColu
                frm.GridID = Me.GridID
                frm.GridView = Me
                frm.ShowDialog()
                frm.Dispose()
            Case "mnuHide"
                'Hide column
                Dim frm As New AP_GridHide
                frm.GridID = Me.GridID
                frm.ShowDialog()
                If frm.IsSaved Then
                    If JS_Common.JS_LangID.Equals("EG") Then
                        JS_Funs.JS_ShowAlert(Me.GridControl.FindForm, "Please close this form and reopen for active.", "Thông báo . . .")
                    Else
                        JS_Funs.JS_ShowAlert(Me.GridControl.FindForm, "Thiết lập ẩn/hiện cột chỉ có hiệu lực cho phiên làm việc kế tiếp.", "Thông báo . . .")
                    End If
                End If
                frm.Dispose()
            Case "mnuCell"
                CopyDown()
            Case "mnuSum"
                ' Nothing to do here, because the clipboard was already filled when the summary
                ' menu opened.
                Return
            Case Else
                ' The stored-procedure items arrive here. Subscribers get the JS_DXMenuItem as
                ' sender and can read its Tag (the MenuID) and RowIndex.
                RaiseEvent MenuClick(sender, e)
        End Select
    End Sub
    ''' <summary>
    ''' Inserts nRow copies of the clicked row directly below it in the underlying DataTable. The
    ''' table may be bound directly, through a DataView or through a BindingSource wrapping either;
    ''' any other source copies nothing.
    ''' </summary>
    Private Sub CopyRow(sender As Object, ByVal nRow As Integer)
        If Me.OptionsBehavior.ReadOnly Then Return
        If Me.OptionsBehavior.Editable = False Then Return
        If sender.RowIndex < 0 Then Return
        'copy row in datagridview
        Dim Tb As DataTable = Nothing
        If TypeOf Me.DataSource Is DataTable Then
            Tb = CType(Me.DataSource, DataTable)
        ElseIf TypeOf Me.DataSource Is DataView Then
            Dim Dv As DataView = CType(Me.DataSource, DataView)
            Tb = Dv.Table
        ElseIf TypeOf Me.DataSource Is BindingSource Then
            Dim Bs As BindingSource = CType(Me.DataSource, BindingSource)
            If TypeOf Bs.DataSource Is DataTable Then
                Tb = CType(Bs.DataSource, DataTable)
            ElseIf TypeOf Bs.DataSource Is DataView Then
                Dim Dv As DataView = CType(Bs.DataSource, DataView)
                Tb = Dv.Table
            End If
        End If
        If Tb Is Nothing Then Return

        ' The insert position comes from the row's index in the table, not its visual position, so
        ' under sorting the copies follow it in the table order.
        Dim r As DataRow = Me.GetDataRow(sender.RowIndex)
        For m As Integer = 1 To nRow
            Dim row As DataRow = Tb.NewRow
            For n As Integer = 0 To Tb.Columns.Count - 1
                ' The RowID and KeyID columns are blanked and iRowID is set to 0; every other
                ' column is copied by position from the source row.
                If Tb.Columns(n).ColumnName.Equals("RowID") Then
                    row(n) = ""
                ElseIf Tb.Columns(n).ColumnName.Equals("KeyID") Then
                    row(n) = ""
                ElseIf Tb.Columns(n).ColumnName.Equals("iRowID") Then
                    row(n) = 0
                Else
                    row(n) = r(n)
                End If
            Next
            ' A source at table index 4 with nRow 3 gets copies at indexes 5, 6 and 7.
            ' AcceptChanges after each insert commits all pending changes in the table, so the
            ' copies end in the Unchanged state, not Added.
            Tb.Rows.InsertAt(row, Tb.Rows.IndexOf(r) + m)
            Tb.AcceptChanges()
            RaiseEvent RowCopied(row, New EventArgs())
        Next
    End Sub
    ''' <summary>
    ''' Ctrl+D and mnuCell. With one selected row, each selected editable cell takes the value from
    ''' the row handle above. With several rows, the first entry of GetSelectedRows is the source
    ''' for the same columns in every other selected row.
    ''' </summary>
    Private Sub CopyDown()

        If Me.OptionsBehavior.ReadOnly Then Return
        If Me.OptionsBehavior.Editable = False Then Return

        If MyBase.GetSelectedCells.Count <= 0 Then Return
        If MyBase.GetSelectedRows.Count <= 1 Then
            ' Row handle 0 has no row above it, so a single-row copy starts at handle 1.
            If MyBase.GetSelectedRows(0) <= 0 Then Return
            For Each colu As DevExpress.XtraGrid.Columns.GridColumn In MyBase.GetSelectedCells(MyBase.GetSelectedRows(0))
                If colu.ReadOnly Then Continue For
                If colu.OptionsColumn.AllowEdit = False Then Continue For
                ' In single-row mode, every button editor except JS_SearchX is skipped. The
                ' multi-row branch below skips one only when its text editor is disabled.
                If (TypeOf colu.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit) _
                    AndAlso (Not TypeOf colu.ColumnEdit Is JS_SearchX) Then Continue For
                MyBase.SetRowCellValue(MyBase.GetSelectedRows(0), colu, MyBase.GetRowCellValue(MyBase.GetSelectedRows(0) - 1, colu))
            Next
            Return
        End If
        Dim r1 As DataRow = Me.GetDataRow(MyBase.GetSelectedRows(0))
        For n As Integer = 1 To Me.GetSelectedRows.Count - 1
            Dim r2 As DataRow = Me.GetDataRow(MyBase.GetSelectedRows(n))
            For Each colu As DevExpress.XtraGrid.Columns.GridColumn In MyBase.GetSelectedCells(MyBase.GetSelectedRows(n))
                If colu.ReadOnly Then Continue For
                If colu.OptionsColumn.AllowEdit = False Then Continue For
                If (TypeOf colu.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit) AndAlso (Not TypeOf colu.ColumnEdit Is JS_SearchX) _
                AndAlso CType(colu.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).TextEditStyle = TextEditStyles.DisableTextEditor Then Continue For
                ' For example, with rows 3, 4 and 5 selected in Qty, rows 4 and 5 get row 3's Qty.
                ' Only the cells selected in each target row are written, and CopyDowned fires
                ' with the source and target rows.
                MyBase.SetRowCellValue(MyBase.GetSelectedRows(n), colu, MyBase.GetRowCellValue(MyBase.GetSelectedRows(0), colu))
            Next
            RaiseEvent CopyDowned(r1, r2)
        Next
    End Sub
    ''' <summary>
    ''' Within each selected row, copies the first selected cell's value into the other selected
    ''' cells of that row. For example, with columns A, B and C selected in a row, B and C receive
    ''' A. Rows whose first column has no explicit ColumnEdit are skipped.
    ''' </summary>
    Private Sub CopyRight()
        If Me.OptionsBehavior.ReadOnly Then Return
        If Me.OptionsBehavior.Editable = False Then Return
        If MyBase.GetSelectedCells.Count <= 1 Then Return
        For m As Integer = 0 To Me.GetSelectedRows.Count - 1
            Dim r As Integer = Me.GetSelectedRows(m)
            Dim Cells() As DevExpress.XtraGrid.Columns.GridColumn = MyBase.GetSelectedCells(r)
            If Cells.Count <= 1 Then Continue For
            If Cells(0).ColumnEdit Is Nothing Then Continue For
            For n As Integer = 1 To Cells.Count - 1
                If Cells(n).ReadOnly Then Continue For
                If Cells(n).OptionsColumn.AllowEdit = False Then Continue For
                ' The test compares the GridColumn classes, not the editors' types.
                If Not Cells(n).GetType Is Cells(0).GetType Then Continue For
                If Cells(n).ColumnEdit Is Nothing Then Continue For
                ' The empty branch lets JS_SearchX through, while other button editors with a
                ' disabled text editor are skipped.
                If TypeOf Cells(n).ColumnEdit Is JS_SearchX Then
                ElseIf TypeOf Cells(n).ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit AndAlso CType(Cells(n).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).TextEditStyle = TextEditStyles.DisableTextEditor Then
                    Continue For
                End If
                MyBase.SetRowCellValue(r, Cells(n).Name, MyBase.GetRowCellValue(r, Cells(0).Name))
            Next
        Next
    End Sub
    ''' <summary>
    ''' Moves the focused row one place down by removing it and inserting a copy of its values. The
    ''' two guards let only a direct DataTable source through, so the DataView and BindingSource
    ''' branches below are never reached.
    ''' </summary>
    Public Sub MoveDown()
        If Me.OptionsBehavior.ReadOnly Then Return
        If Me.FocusedRowHandle < 0 Then Return
        If Not TypeOf Me.DataSource Is DataTable Then
            If Not TypeOf Me.DataSource Is BindingSource Then
                Return
            End If
        End If
        If Not TypeOf Me.DataSource Is DataTable Then
            Return
        End If
        Dim Tb As DataTable = Nothing
        If TypeOf Me.DataSource Is DataTable Then
            Tb = CType(Me.DataSource, DataTable)
        ElseIf TypeOf Me.DataSource Is DataView Then
            Dim Dv As DataView = CType(Me.DataSource, DataView)
            Tb = Dv.Table
        ElseIf TypeOf Me.DataSource Is BindingSource Then
            Dim Bs As BindingSource = CType(Me.DataSource, BindingSource)
            If TypeOf Bs.DataSource Is DataTable Then
                Tb = CType(Bs.DataSource, DataTable)
            ElseIf TypeOf Bs.DataSource Is DataView Then
                Dim Dv As DataView = CType(Bs.DataSource, DataView)
                Tb = Dv.Table
            End If
        End If
        If Tb Is Nothing Then Return
        ' Committing first puts every row in the Unchanged state. The re-inserted copy is
        ' committed as well, so the move leaves no pending change.
        Tb.AcceptChanges()

        Dim n As Integer = Me.FocusedRowHandle
        Dim r As DataRow
        r = Me.GetDataRow(n)
        Dim vals As Object() = r.ItemArray
        Tb.Rows.Remove(r)
        r = Tb.NewRow
        r.ItemArray = vals
        ' The row handle is used as the table index. For example, handle 2 is removed, the row
        ' from index 3 shifts to 2 and the copy goes in at 3, which swaps them. On the last row
        ' the insert appends, and the row stays last. The copy is a new DataRow, and focus stays
        ' on handle n.
        Tb.Rows.InsertAt(r, n + 1)
        r.AcceptChanges()
    End Sub
    ''' <summary>
    ''' At the last visible column, focus jumps to the first visible column of the next row, or back
    ''' to row 0 from the last row. Otherwise FocusedNext moves right.
    ''' </summary>
    Public Sub SetFocusedCell()
        If Me.FocusedColumn Is Nothing Then Return
        Dim nCol As Integer = Me.FocusedColumn.VisibleIndex
        Dim nNext As Integer = nCol + 1
        If nNext >= Me.VisibleColumns.Count Then
            If Me.FocusedRowHandle + 1 < Me.RowCount Then
                Me.FocusedColumn = Me.VisibleColumns(0)
                Me.FocusedRowHandle += 1
            ElseIf Me.RowCount > 0 Then
                Me.FocusedColumn = Me.VisibleColumns(0)
                Me.FocusedRowHandle = 0
            End If
        Else
            FocusedNext()
        End If
    End Sub

    ''' <summary>
    ''' Steps right through the visible columns, skipping those with AllowFocus False, and stops
    ''' without moving focus when the indexer yields Nothing.
    ''' </summary>
    Private Sub FocusedNext()
        Dim m As Int16 = Me.FocusedColumn.VisibleIndex + 1
        Dim isvi As DevExpress.XtraGrid.Columns.GridColumn = Me.VisibleColumns(m)
        If isvi Is Nothing Then Return
        While isvi.OptionsColumn.AllowFocus = False
            m += 1
            isvi = Me.VisibleColumns(m)
            If isvi Is Nothing Then Return
        End While
        Me.FocusedColumn = isvi
    End Sub

    Public Delegate Sub OnButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
    ''' <summary>
    ''' row1 is the source row and row2 the row that just received its values.
    ''' </summary>
    Public Delegate Sub OnCopyDowned(ByVal row1 As DataRow, ByVal row2 As DataRow)
    Public Delegate Sub OnMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub OnPopupMenuShowed(ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
    Public Delegate Sub OnPopupMenuShowingAdd(ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
    ''' <summary>
    ''' CopyRow raises this with the newly inserted DataRow as sender.
    ''' </summary>
    Public Delegate Sub OnRowCopied(ByVal sender As Object, ByVal e As EventArgs)
End Class
