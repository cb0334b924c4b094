' Supplies the banded grid view that screens use, a report subclass with two preset bands, and a
' check-box selection helper that also serves plain grid views. JS_GridBand handles the keyboard:
' Enter moves on through SetFocusedCell and Ctrl+D copies the cell above. It numbers rows in the
' indicator and rebuilds the row menu each time the menu opens, in a fixed order: items added by
' the screen, then database menu items (fetched once into MenuList), then a delete item.
' JS_GridViewSelect keeps ticks in a set of DataRows, so they follow rows, not row handles,
' through sorting and filtering, and it reports changes through RaiseCheckedChanged. Option
' Compare Text makes ErrorReset's text comparison ignore case.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid

''' <summary>
''' The banded twin of JS_GridView: the same grid and menu ids, check-box selection, row numbers,
''' Enter moving to the next cell, Ctrl+D copying the cell above, the grid menu from
''' AP_spGridMenu_Get whose items raise MenuClick, and the row delete that DeliLocked guards.
''' </summary>
<ToolboxItem(False)>
Public Class JS_GridBand
    Inherits BandedGridView
    Private IsCustomMultiSelect As Boolean
    ''' <summary>
    ''' Filled by the first successful AP_spGridMenu_Get call and reused on every later menu open,
    ''' so changing MenuID afterwards does not fetch new items.
    ''' </summary>
    Private MenuList As DataTable
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property GridID As String = ""
    ''' <summary>
    ''' When left empty, MenuShowing fills it from GridID the first time the menu opens.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property MenuID As String = ""
    ''' <summary>
    ''' Stays Nothing until IsCustomSelection is set True; code that uses it checks
    ''' IsCustomSelection first.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property CheckSelection As JS_GridViewSelect
    ''' <summary>
    ''' True only while the mouse moves with the left button held; any key press resets it.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property MouseMoving As Boolean
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property IsEnterFocus As Boolean
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property SetFocusCol As Integer
    ''' <summary>Rows whose iLocked is above this value cannot be deleted.</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property DeliLocked As Byte
    ''' <summary>
    ''' Setting True builds the check column only the first time. Setting False keeps the existing
    ''' column and CheckSelection but stops RaiseDataSourceChanged from clearing the ticks.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsCustomSelection As Boolean
        Get
            Return IsCustomMultiSelect
        End Get
        Set(value As Boolean)
            IsCustomMultiSelect = value
            If value AndAlso CheckSelection Is Nothing Then
                CheckSelection = New JS_GridViewSelect(Me)
                ' Cell-select multi-select is switched on together with the check column.
                OptionsSelection.MultiSelect = True
                OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            End If
        End Set
    End Property

    Public Delegate Sub OnButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
    Public Delegate Sub OnCopyDowned(ByVal row1 As DataRow, ByVal row2 As DataRow)
    Public Delegate Sub OnMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub OnPopupMenuShowed(ByVal e As PopupMenuShowingEventArgs)
    Public Delegate Sub OnPopupMenuShowingAdd(ByVal e As PopupMenuShowingEventArgs)
    Public Delegate Sub OnRowCopied(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' ButtonClick raises ButtonEditClick, Ctrl+D raises CopyDowned, and database menu items raise
    ''' MenuClick. During a menu open, PopupMenuShowingAdd fires before the database items are added
    ''' and PopupMenuShowed fires after them but before the delete item.
    ''' </summary>
    Public Event ButtonEditClick As OnButtonEditClick
    Public Event CopyDowned As OnCopyDowned
    Public Event MenuClick As OnMenuClick
    Public Event PopupMenuShowed As OnPopupMenuShowed
    Public Event PopupMenuShowingAdd As OnPopupMenuShowingAdd
    Public Event RowCopied As OnRowCopied
    ''' <summary>Raised when a row's check-box selection changes.</summary>
    Public Event CheckedChanged As EventHandler
    ''' <summary>
    ''' Friend so that JS_GridViewSelect can report tick changes through the view's event.
    ''' </summary>
    Friend Sub RaiseCheckedChanged()
        RaiseEvent CheckedChanged(Me, EventArgs.Empty)
    End Sub

    Public Sub New()
        OptionsNavigation.EnterMoveNextColumn = True
    End Sub
    Public Sub New(ownerGrid As JS_GridControl)
        MyBase.New(ownerGrid)
        OptionsNavigation.EnterMoveNextColumn = True
    End Sub

    ''' <summary>Clears the rows' errors and writes the text shown in combo and search columns back into their fields, as JS_GridView does.</summary>
    Public Sub ErrorReset()
        ' Walks the visible row handles; group rows return no DataRow and are skipped.
        For n As Integer = 0 To RowCount - 1
            Dim r As DataRow = GetDataRow(n)
            If r Is Nothing Then Continue For
            r.ClearErrors()
            For Each c As DevExpress.XtraGrid.Columns.GridColumn In Columns
                ' For combo and search editor columns, the field takes the cell's displayed text
                ' whenever it is null or differs from that text.
                If (TypeOf c.ColumnEdit Is JS_ComboX OrElse TypeOf c.ColumnEdit Is JS_SearchX) AndAlso (IsDBNull(r(c.FieldName)) OrElse r(c.FieldName) <> GetRowCellDisplayText(n, c.Name)) Then
                    r(c.FieldName) = GetRowCellDisplayText(n, c.Name)
                End If
            Next
        Next
    End Sub
    ''' <summary>The layouts' button editors forward their clicks here.</summary>
    Public Sub ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        RaiseEvent ButtonEditClick(sender, e)
    End Sub
    ''' <summary>Hides every band that has no visible column left, e.g. after date columns are rebuilt.</summary>
    Public Sub HideBand()
        For Each b As GridBand In Bands
            BandHide(b)
        Next
    End Sub
    ''' <summary>
    ''' Recurses into child bands without stopping early, so every child gets its own Visible set. A
    ''' band stays shown if it or any descendant has a visible column.
    ''' </summary>
    Private Function BandHide(b As GridBand) As Boolean
        Dim IsShow As Boolean = False
        For Each c As BandedGridColumn In b.Columns
            If c.Visible Then IsShow = True
        Next
        For Each child As GridBand In b.Children
            If BandHide(child) Then IsShow = True
        Next
        b.Visible = IsShow
        Return IsShow
    End Function
    ''' <summary>Moves to the next focusable visible column, or to the first column of the next row.</summary>
    Public Sub SetFocusedCell()
        If FocusedColumn Is Nothing OrElse VisibleColumns.Count = 0 Then Return
        ' Starts just past the focused column and skips columns whose AllowFocus is off.
        For m As Integer = FocusedColumn.VisibleIndex + 1 To VisibleColumns.Count - 1
            If VisibleColumns(m).OptionsColumn.AllowFocus Then FocusedColumn = VisibleColumns(m) : Return
        Next
        ' No focusable column to the right, so focus wraps to the first column of the next row. On
        ' the last row it wraps to row 0: with 5 rows, handle 4 goes to 0.
        FocusedColumn = VisibleColumns(0)
        FocusedRowHandle = If(FocusedRowHandle + 1 < RowCount, FocusedRowHandle + 1, 0)
    End Sub

    Protected Overrides Sub RaiseDataSourceChanged()
        MyBase.RaiseDataSourceChanged()
        ' Ticks belong to rows of the old source, so they are dropped on every rebind.
        If IsCustomSelection Then CheckSelection.ClearSelection()
        ' The width grows with the digit count of RowCount. For 9999 rows: 10 + 8 × 4 = 42. For 99
        ' rows: 26, raised to the minimum of 30.
        IndicatorWidth = Math.Max(30, 10 + 8 * RowCount.ToString.Length)
    End Sub
    Private Sub Me_CustomDrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs) Handles Me.CustomDrawRowIndicator
        ' Handle 0 shows "1". Negative handles, such as group rows, keep their default text.
        If e.RowHandle >= 0 Then e.Info.DisplayText = (e.RowHandle + 1).ToString
    End Sub
    Private Sub Me_ShowingEditor(sender As Object, e As CancelEventArgs) Handles Me.ShowingEditor
        ' Editors never open on a read-only or non-editable view, whatever the column allows.
        If OptionsBehavior.ReadOnly OrElse Not OptionsBehavior.Editable Then e.Cancel = True
    End Sub
    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        MouseMoving = (e.Button = MouseButtons.Left)
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        MouseMoving = False
        ' Ctrl+D is marked handled after copying. Enter counts only without Ctrl.
        If e.Control AndAlso e.KeyCode = Keys.D Then
            CopyDown() : e.Handled = True
        ElseIf Not e.Control AndAlso e.KeyCode = Keys.Enter Then
            SetFocusedCell()
        End If
    End Sub
    ''' <summary>Copies the focused cell's value from the row above.</summary>
    Private Sub CopyDown()
        If OptionsBehavior.ReadOnly OrElse Not OptionsBehavior.Editable Then Return
        ' Handle 0 and negative handles have no row above them to copy from.
        If FocusedColumn Is Nothing OrElse FocusedRowHandle <= 0 Then Return
        If Not FocusedColumn.OptionsColumn.AllowEdit Then Return
        SetRowCellValue(FocusedRowHandle, FocusedColumn, GetRowCellValue(FocusedRowHandle - 1, FocusedColumn))
        ' Handlers receive the row copied from first, then the row copied into.
        RaiseEvent CopyDowned(GetDataRow(FocusedRowHandle - 1), GetDataRow(FocusedRowHandle))
    End Sub

    Protected Overrides Sub RaisePopupMenuShowing(e As PopupMenuShowingEventArgs)
        ' The base raise runs screen handlers first; MenuShowing then clears the menu, so items
        ' those handlers add are lost. Screens add items through PopupMenuShowingAdd instead.
        MyBase.RaisePopupMenuShowing(e)
        MenuShowing(e)
    End Sub
    ''' <summary>Builds the row menu, as JS_GridView.MenuShowing (the view calls it too; a handler's call is built over).</summary>
    Public Sub MenuShowing(e As PopupMenuShowingEventArgs)
        ' Only row menus are rebuilt; column and footer menus are left as they are.
        If e.Menu Is Nothing OrElse e.MenuType <> GridMenuType.Row Then Return
        e.Menu.Items.Clear()
        RaiseEvent PopupMenuShowingAdd(e)
        If MenuID.Equals("") Then MenuID = JS_IsNull(GridID, "")
        If MenuList Is Nothing AndAlso Not MenuID.Equals("") Then
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spGridMenu_Get"
                .SqlParaClear()
                .SqlParaAdd("@GridID", MenuID)
                .SqlParaAdd("@LangID", JS_Common.JS_LangID)
                MenuList = .ReturnDataTable
            End With
        End If
        If MenuList IsNot Nothing Then
            For Each r As DataRow In MenuList.Rows
                ' Each item keeps the row handle the menu opened on. Its Tag is the MenuID, which
                ' lets MenuClick handlers tell items apart. MenuText, MenuID and IsGroup must be
                ' non-null in every row.
                Dim mnu As New JS_DXMenuItem With {.RowIndex = e.HitInfo.RowHandle, .Caption = CStr(r("MenuText")), .Tag = r("MenuID"), .BeginGroup = CBool(r("IsGroup"))}
                AddHandler mnu.Click, Sub(s, a) RaiseEvent MenuClick(s, a)
                e.Menu.Items.Add(mnu)
            Next
        End If
        RaiseEvent PopupMenuShowed(e)
        ' The delete item appears only on an editable view whose AllowDeleteRows is explicitly
        ' True (Default is not enough), and only when the click hit a data row.
        If OptionsBehavior.ReadOnly OrElse Not OptionsBehavior.Editable OrElse OptionsBehavior.AllowDeleteRows <> DevExpress.Utils.DefaultBoolean.True OrElse e.HitInfo.RowHandle < 0 Then Return
        Dim del As New JS_DXMenuItem With {.RowIndex = e.HitInfo.RowHandle, .Caption = If(JS_Common.JS_LangID.Equals("EG"), "Delete focused row", "Xóa 1 dòng đang đứng"), .Tag = "mnuDel1", .Image = My.Resources.Del}
        ' The lambda reads del.RowIndex, so the delete targets the row the menu opened on, not the
        ' row focused at click time.
        AddHandler del.Click, Sub(s, a) RowDel(del.RowIndex)
        e.Menu.Items.Add(del)
    End Sub
    ''' <summary>Deletes a row, as JS_GridView's mnuDel1 does: a row whose iLocked is above DeliLocked stays, with a row error.</summary>
    Private Sub RowDel(rowHandle As Integer)
        Dim r As DataRow = GetDataRow(rowHandle)
        If r Is Nothing Then Return
        ' A null iLocked counts as 0. With DeliLocked 0, a row with iLocked 1 is refused and
        ' marked with a row error, while iLocked 0 is deleted. Tables without an iLocked column
        ' are never guarded.
        If r.Table.Columns.Contains("iLocked") AndAlso JS_Funs.JS_IsNull(r("iLocked"), 0) > DeliLocked Then
            r.RowError = If(JS_Common.JS_LangID.Equals("EG"), "This row was locked: Deny delete", "Dòng này bị khóa: Cấm xóa")
            Return
        End If
        DeleteRow(rowHandle)
    End Sub
End Class

''' <summary>
''' The banded view of the report grids that JS_BandedLayout lays out: BandAdd makes the fixed
''' band on the left and the scrolling band beside it.
''' </summary>
<ToolboxItem(False)>
Public Class JS_GridBanded
    Inherits JS_GridBand
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property BandFixed As JS_HeaderBand
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property BandScroll As JS_HeaderBand
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property ColumnCheck As New System.Collections.ObjectModel.Collection(Of String)
    Public Sub New()
        BandAdd()
    End Sub
    Public Sub BandAdd()
        ' The left band is fixed, so its columns stay in view while BandScroll scrolls. Calling
        ' BandAdd again adds another pair of bands and repoints both properties to the new pair.
        BandFixed = New JS_HeaderBand With {.Name = "BandFixed", .Caption = "", .Width = 0, .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left}
        BandScroll = New JS_HeaderBand With {.Name = "BandScroll", .Caption = "", .Width = 0}
        Bands.Add(BandFixed)
        Bands.Add(BandScroll)
    End Sub
End Class

<ToolboxItem(False)>
Public Class JS_HeaderBand
    Inherits GridBand
End Class

''' <summary>
''' Check-box selection of a grid's rows: an unbound "ColumnSelection" column at the left whose
''' ticks are the selected rows. SelectedRows lists their DataRows in grid order.
''' </summary>
Public Class JS_GridViewSelect
    Private ReadOnly View As GridView
    ''' <summary>
    ''' Keyed by DataRow instance, so ticks survive sorting and regrouping but not a reload that
    ''' creates new rows.
    ''' </summary>
    Private ReadOnly Selection As New HashSet(Of DataRow)
    Private ReadOnly Column As DevExpress.XtraGrid.Columns.GridColumn
    Public Sub New(_View As GridView)
        View = _View
        Dim Banded As BandedGridView = TryCast(View, BandedGridView)
        ' In a banded view a column shows only inside a band, so the check column goes first in
        ' the first band. A banded view with no bands gets a plain column instead.
        If Banded IsNot Nothing AndAlso Banded.Bands.Count > 0 Then
            Column = New BandedGridColumn With {.FieldName = "ColumnSelection", .Name = "colColumnSelection"}
            Banded.Bands(0).Columns.Insert(0, CType(Column, BandedGridColumn))
        Else
            Column = View.Columns.AddField("ColumnSelection")
        End If
        With Column
            .Caption = " "
            .UnboundType = DevExpress.Data.UnboundColumnType.Boolean
            .ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
            .OptionsColumn.AllowEdit = True
            .Width = 30
            .VisibleIndex = 0
        End With
        ' The column's values come only from Selection through this handler.
        AddHandler View.CustomUnboundColumnData, AddressOf View_CustomUnboundColumnData
    End Sub
    Private Sub View_CustomUnboundColumnData(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs)
        If e.Column IsNot Column Then Return
        Dim r As DataRow = TryCast(e.Row, DataRow)
        If r Is Nothing AndAlso TypeOf e.Row Is DataRowView Then r = CType(e.Row, DataRowView).Row
        If r Is Nothing Then Return
        If e.IsGetData Then
            e.Value = Selection.Contains(r)
        Else
            ' An edit to a null value counts as unticked.
            If CBool(JS_IsNull(e.Value, "False")) Then Selection.Add(r) Else Selection.Remove(r)
            TryCast(View, JS_GridBand)?.RaiseCheckedChanged()
        End If
    End Sub
    Public ReadOnly Property SelectedRows As List(Of DataRow)
        Get
            Dim l As New List(Of DataRow)
            ' Only rows the view currently shows are listed. Ticked rows hidden by a filter stay
            ' in Selection but are left out.
            For i As Integer = 0 To View.RowCount - 1
                Dim r As DataRow = View.GetDataRow(i)
                If r IsNot Nothing AndAlso Selection.Contains(r) Then l.Add(r)
            Next
            Return l
        End Get
    End Property
    Public ReadOnly Property SelectedCount As Integer
        Get
            ' Rebuilds the whole list on every read.
            Return SelectedRows.Count
        End Get
    End Property
    ''' <summary>The row handle of the index-th selected row, or -1.</summary>
    Public Function SelectedIndex(index As Integer) As Integer
        Dim n As Integer = -1
        For i As Integer = 0 To View.RowCount - 1
            ' Counts ticked handles in view order. With rows 0, 2 and 5 ticked, index 1 returns
            ' handle 2.
            If IsRowSelected(i) Then n += 1
            If n = index Then Return i
        Next
        Return -1
    End Function
    Public Function IsRowSelected(rowHandle As Integer) As Boolean
        Dim r As DataRow = View.GetDataRow(rowHandle)
        Return r IsNot Nothing AndAlso Selection.Contains(r)
    End Function
    Public Sub SelectRow(rowHandle As Integer, _Select As Boolean)
        Dim r As DataRow = View.GetDataRow(rowHandle)
        If r Is Nothing Then Return
        If _Select Then Selection.Add(r) Else Selection.Remove(r)
        ' Repaints the row so the check box shows the new state.
        View.RefreshRow(rowHandle)
        TryCast(View, JS_GridBand)?.RaiseCheckedChanged()
    End Sub
    Public Sub ClearSelection()
        Selection.Clear()
        ' A full data refresh so that every visible check box rereads Selection.
        View.RefreshData()
        TryCast(View, JS_GridBand)?.RaiseCheckedChanged()
    End Sub
End Class
