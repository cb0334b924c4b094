' Stand-in for DevExpress XtraGrid: how a view shows itself in the GridControl's DataGridView and turns the grid's events into the view's.
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid

    ' The DataGridView inside a GridControl: Enter goes to the shown view first.
    Friend Class InnerGrid
        Inherits DataGridView

        Friend Owner As GridControl
        Friend View As Views.Base.ColumnView

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If (keyData And Keys.KeyCode) = Keys.Enter AndAlso (keyData And (Keys.Control Or Keys.Alt)) = Keys.None Then
                Dim v As Views.Base.ColumnView = View
                If v IsNot Nothing Then
                    If IsCurrentCellInEditMode Then EndEdit()
                    v.EnterKey(New KeyEventArgs(keyData))
                    Return True
                End If
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If e.KeyCode = Keys.Enter AndAlso Not e.Control AndAlso Not e.Alt Then
                Dim v As Views.Base.ColumnView = View
                If v IsNot Nothing Then
                    v.EnterKey(e)
                    Return True
                End If
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            Owner.ForwardDoubleClick(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Owner.RaiseProcessGridKey(e)
            If e.Handled Then Return
            ' Enter is raised to the view by EnterKey.
            If e.KeyCode = Keys.Enter Then Return
            Dim v As Views.Base.BaseView = View
            If v IsNot Nothing Then v.OnKeyDown(e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub
    End Class

    Partial Public Class GridControl
        Friend m_shownView As Views.Base.BaseView

        ' A double click on the rows is the grid control's too.
        Friend Sub ForwardDoubleClick(e As EventArgs)
            OnDoubleClick(e)
        End Sub

        ' Focus given to the grid control goes to its rows.
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If Grid.CanFocus Then Grid.Focus()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Dim v As Views.Base.ColumnView = TryCast(m_shownView, Views.Base.ColumnView)
            If v IsNot Nothing Then v.Resync()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Partial Public Class ColumnView

        Private m_syncPosted As Boolean
        Private m_hooked As DataGridView

        Friend Overrides Sub Attach()
            If GridControl Is Nothing Then Return
            GridControl.m_shownView = Me
            m_host = GridControl.Grid
            Hook(m_host)
            If DataSource IsNot Nothing Then DataSourceSet() Else m_layoutDirty = True : EnsureSynced()
        End Sub

        Friend Overrides Sub Detach()
            If GridControl IsNot Nothing AndAlso GridControl.m_shownView Is Me Then
                GridControl.m_shownView = Nothing
                GridControl.Footer.Visible = False
                GridControl.FilterBox.Visible = False
                GridControl.HideDetail()
            End If
            Unhook()
            m_host = Nothing
        End Sub

        ' True when this view is the one in the grid's main area (not a detail).
        Friend ReadOnly Property IsMainShown As Boolean
            Get
                Return IsShown AndAlso GridControl IsNot Nothing AndAlso m_host Is GridControl.Grid
            End Get
        End Property

        ' The view whose focused row this detail view shows the child rows of.
        Friend m_detailOf As ColumnView

        ' Shows the rows of a detail level in the grid's detail area.
        Friend Sub ShowAsDetail(host As InnerGrid, master As ColumnView, rows As DataView)
            m_detailOf = master
            If m_host IsNot host Then
                Unhook()
                m_host = host
                Hook(host)
            End If
            m_ownSource = rows
            DataSourceSet()
        End Sub

        Friend Sub HideAsDetail()
            If m_detailOf Is Nothing Then Return
            Unhook()
            m_host = Nothing
            m_detailOf = Nothing
            m_ownSource = Nothing
        End Sub

        Public Overrides Sub LayoutChanged()
            m_layoutDirty = True
            If m_updateCount > 0 OrElse Not IsShown Then Return
            Dim g As DataGridView = Dgv
            If g.IsHandleCreated Then
                If Not m_syncPosted Then
                    m_syncPosted = True
                    g.BeginInvoke(New MethodInvoker(AddressOf EnsureSynced))
                End If
            End If
        End Sub

        ' Brings the DataGridView up to date with the view's columns and options.
        Friend Sub EnsureSynced()
            m_syncPosted = False
            If Not m_layoutDirty OrElse Not IsShown OrElse m_updateCount > 0 Then Return
            m_layoutDirty = False
            ApplySortFilterCore()
            SyncColumns()
            ApplyOptions()
            PushSelectionToGrid()
            SyncFocusToGrid()
            UpdateFooter()
            If IsMainShown AndAlso GridControl.LevelTree.Nodes.Count > 0 Then GridControl.UpdateDetail()
        End Sub

        Private m_footerPosted As Boolean

        ' Recomputes the footer once the current changes are done.
        Friend Sub ScheduleFooter()
            If Not IsShown OrElse m_footerPosted OrElse Not Dgv.IsHandleCreated Then Return
            m_footerPosted = True
            Dgv.BeginInvoke(New MethodInvoker(Sub()
                                                  m_footerPosted = False
                                                  UpdateFooter()
                                              End Sub))
        End Sub

        ' The footer line: the shown columns' summaries, when the view shows a footer.
        Friend Overridable Sub UpdateFooter()
        End Sub

        ' Everything pushed again to the DataGridView (its rows exist only once it sits on a form).
        Friend Sub Resync()
            m_layoutDirty = True
            If m_cm Is Nothing Then HookCurrency()
            EnsureSynced()
        End Sub

        Friend Sub BindGrid()
            If Not IsShown Then
                If m_retiredDv IsNot Nothing Then m_retiredDv.Dispose() : m_retiredDv = Nothing
                Return
            End If
            Dim g As DataGridView = Dgv
            m_syncing = True
            Try
                If g.IsCurrentCellInEditMode Then g.CancelEdit()
                g.DataSource = Nothing
                If m_list IsNot Nothing Then g.DataSource = m_list
                If TypeOf m_list Is BindingSource Then ClampFirst(CType(m_list, BindingSource).CurrencyManager)
                If m_retiredDv IsNot Nothing Then m_retiredDv.Dispose() : m_retiredDv = Nothing
            Catch ex As Exception
            Finally
                m_syncing = False
            End Try
            m_layoutDirty = True
            HookCurrency()
            EnsureSynced()
        End Sub

        ' Mono's CurrencyManager tells of a new list before it brings a position past the list's end back
        ' into it, and the DataGridView then throws: a handler put ahead of the grid's brings it back first.
        Private Shared Sub ClampFirst(cm As CurrencyManager)
            Dim f = GetType(CurrencyManager).GetField("ListChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If f Is Nothing Then Return
            Dim mine As ListChangedEventHandler = AddressOf ClampPosition
            f.SetValue(cm, [Delegate].Combine(mine, [Delegate].Remove(CType(f.GetValue(cm), [Delegate]), mine)))
        End Sub

        Private Shared Sub ClampPosition(sender As Object, e As ListChangedEventArgs)
            Dim cm As CurrencyManager = CType(sender, CurrencyManager)
            Dim f = GetType(CurrencyManager).GetField("listposition", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If f IsNot Nothing AndAlso cm.Position >= cm.Count Then f.SetValue(cm, cm.Count - 1)
        End Sub

        ' The selector column that check-box row selection adds at the left.
        Friend Overridable ReadOnly Property CheckSelector As Boolean
            Get
                Return False
            End Get
        End Property

        Private Sub SyncColumns()
            Dim g As DataGridView = Dgv
            m_syncing = True
            Try
                If g.IsCurrentCellInEditMode Then g.CancelEdit()
                g.Columns.Clear()
                If CheckSelector Then
                    ' The selector is always 30 pixels wide here;
                    ' GridOptionsSelection.CheckBoxSelectorColumnWidth is not read.
                    g.Columns.Add(New DataGridViewCheckBoxColumn() With {.Name = "__Selector", .HeaderText = "", .Width = 30, .ReadOnly = True, .Frozen = True, .SortMode = DataGridViewColumnSortMode.NotSortable})
                End If
                Dim leading As Boolean = True
                For Each c As GridColumn In m_visibleCols
                    Dim pd As PropertyDescriptor = FieldDescriptor(c.FieldName)
                    Dim dc As DataGridViewColumn
                    If IsCheckColumn(c, pd) Then
                        dc = New DataGridViewCheckBoxColumn() With {.ThreeState = False}
                    Else
                        dc = New DataGridViewTextBoxColumn()
                    End If
                    dc.Tag = c
                    dc.Name = c.Name
                    dc.HeaderText = HeaderTextOf(c)
                    dc.ToolTipText = c.ToolTip
                    dc.Width = Math.Max(c.Width, 5)
                    If pd IsNot Nothing Then dc.DataPropertyName = pd.Name
                    dc.ReadOnly = Not CanEditColumn(c) OrElse (pd IsNot Nothing AndAlso pd.IsReadOnly)
                    dc.SortMode = If(pd IsNot Nothing AndAlso c.OptionsColumn.AllowSort <> DefaultBoolean.False AndAlso AllowSortByUser, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                    Select Case c.AppearanceCell.TextOptions.HAlignment
                        Case HorzAlignment.Far : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case HorzAlignment.Center : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case HorzAlignment.Near : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        Case Else
                            If pd IsNot Nothing AndAlso IsNumeric(pd.PropertyType) Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    g.Columns.Add(dc)
                    If leading AndAlso c.Fixed = FixedStyle.Left Then dc.Frozen = True Else leading = False
                Next
            Catch ex As Exception
            Finally
                m_syncing = False
            End Try
        End Sub

        ' A column's header: its caption (banded views add their bands' captions above it).
        Friend Overridable Function HeaderTextOf(c As GridColumn) As String
            Return c.GetCaption
        End Function

        Protected Overridable ReadOnly Property AllowSortByUser As Boolean
            Get
                Return True
            End Get
        End Property

        Private Shared Function IsNumeric(t As Type) As Boolean
            t = If(Nullable.GetUnderlyingType(t), t)
            Return t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte)
        End Function

        Private Shared Function IsCheckColumn(c As GridColumn, pd As PropertyDescriptor) As Boolean
            If TypeOf c.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit Then Return True
            If c.ColumnEdit IsNot Nothing Then Return False
            Return pd IsNot Nothing AndAlso (pd.PropertyType Is GetType(Boolean) OrElse pd.PropertyType Is GetType(Boolean?))
        End Function

        Friend Overridable Function CanEditColumn(c As GridColumn) As Boolean
            Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly AndAlso c.OptionsColumn.AllowEdit AndAlso Not c.OptionsColumn.ReadOnly
        End Function

        ' The grid-wide settings; GridView adds its own.
        Friend Overridable Sub ApplyOptions()
            Dim g As DataGridView = Dgv
            g.ReadOnly = Not OptionsBehavior.Editable OrElse OptionsBehavior.ReadOnly
            g.MultiSelect = OptionsSelection.MultiSelect
            g.AllowUserToDeleteRows = False
        End Sub

        Friend Function GridColumnOf(c As GridColumn) As DataGridViewColumn
            If Not IsShown Then Return Nothing
            For Each dc As DataGridViewColumn In Dgv.Columns
                If dc.Tag Is c Then Return dc
            Next
            Return Nothing
        End Function

        Friend Sub SyncFocusToGrid()
            If Not IsShown OrElse m_syncing Then Return
            If InplaceEditor IsNot Nothing AndAlso (m_inplaceRow <> m_focused OrElse m_inplaceCol IsNot m_focusedCol) Then CloseEditor()
            If m_layoutDirty Then EnsureSynced()
            Dim g As DataGridView = Dgv
            If m_focused < 0 OrElse m_focused >= g.Rows.Count Then Return
            Dim dc As DataGridViewColumn = GridColumnOf(FocusedColumn)
            If dc Is Nothing Then
                For Each x As DataGridViewColumn In g.Columns
                    If x.Visible AndAlso x.Tag IsNot Nothing Then dc = x : Exit For
                Next
            End If
            If dc Is Nothing Then Return
            ' Moving the focus leaves the ticked rows of a check-box selection as they are.
            If CheckSelector Then ReadSelectionFromGrid()
            m_syncing = True
            Try
                If g.CurrentCell Is Nothing OrElse g.CurrentCell.RowIndex <> m_focused OrElse g.CurrentCell.ColumnIndex <> dc.Index Then g.CurrentCell = g(dc.Index, m_focused)
            Catch ex As Exception
            Finally
                m_syncing = False
            End Try
            If CheckSelector Then PushSelectionToGrid()
        End Sub

        ' Enter: the view's KeyDown first; unless a handler moved the focus or handled it, the next column (or the next row).
        Friend Sub EnterKey(e As KeyEventArgs)
            Dim row As Integer = m_focused, col As GridColumn = m_focusedCol
            OnKeyDown(e)
            If e.Handled OrElse row <> m_focused OrElse col IsNot m_focusedCol Then Return
            If EnterMovesNextColumn() Then
                Dim i As Integer = m_visibleCols.IndexOf(FocusedColumn)
                If i >= 0 AndAlso i + 1 < m_visibleCols.Count Then
                    FocusedColumn = m_visibleCols(i + 1)
                    Return
                ElseIf m_visibleCols.Count > 0 Then
                    FocusedColumn = m_visibleCols(0)
                End If
            End If
            If m_focused + 1 < RowCount Then FocusedRowHandle = m_focused + 1 Else SyncFocusToGrid()
        End Sub

        Friend Overridable Function EnterMovesNextColumn() As Boolean
            Return False
        End Function

#Region " Grid events "

        Private Sub Hook(g As DataGridView)
            If m_hooked Is g Then Return
            Unhook()
            m_hooked = g
            CType(g, InnerGrid).View = Me
            AddHandler g.CurrentCellChanged, AddressOf Grid_CurrentCellChanged
            AddHandler g.CellFormatting, AddressOf Grid_CellFormatting
            AddHandler g.CellPainting, AddressOf Grid_CellPainting
            AddHandler g.CellParsing, AddressOf Grid_CellParsing
            AddHandler g.CellValueChanged, AddressOf Grid_CellValueChanged
            AddHandler g.CellBeginEdit, AddressOf Grid_CellBeginEdit
            AddHandler g.CellMouseDown, AddressOf Grid_CellMouseDown
            AddHandler g.CellMouseClick, AddressOf Grid_CellMouseClick
            AddHandler g.Scroll, AddressOf Grid_Scroll
            AddHandler g.CellMouseDoubleClick, AddressOf Grid_CellMouseDoubleClick
            AddHandler g.CellClick, AddressOf Grid_CellClick
            AddHandler g.CurrentCellDirtyStateChanged, AddressOf Grid_DirtyStateChanged
            AddHandler g.SelectionChanged, AddressOf Grid_SelectionChanged
            AddHandler g.DataError, AddressOf Grid_DataError
            AddHandler g.ColumnWidthChanged, AddressOf Grid_ColumnWidthChanged
            AddHandler g.ColumnDisplayIndexChanged, AddressOf Grid_ColumnDisplayIndexChanged
            AddHandler g.RowPostPaint, AddressOf Grid_RowPostPaint
            AddHandler g.MouseUp, AddressOf Grid_MouseUp
            AddHandler g.MouseMove, AddressOf Grid_MouseMove
            AddHandler g.Click, AddressOf Grid_Click
            AddHandler g.DoubleClick, AddressOf Grid_DoubleClick
            AddHandler g.Enter, AddressOf Grid_Enter
            AddHandler g.Sorted, AddressOf Grid_Sorted
        End Sub

        Private Sub Unhook()
            Dim g As DataGridView = m_hooked
            If g Is Nothing Then Return
            m_hooked = Nothing
            If CType(g, InnerGrid).View Is Me Then CType(g, InnerGrid).View = Nothing
            RemoveHandler g.CurrentCellChanged, AddressOf Grid_CurrentCellChanged
            RemoveHandler g.CellFormatting, AddressOf Grid_CellFormatting
            RemoveHandler g.CellPainting, AddressOf Grid_CellPainting
            RemoveHandler g.CellParsing, AddressOf Grid_CellParsing
            RemoveHandler g.CellValueChanged, AddressOf Grid_CellValueChanged
            RemoveHandler g.CellBeginEdit, AddressOf Grid_CellBeginEdit
            RemoveHandler g.CellMouseDown, AddressOf Grid_CellMouseDown
            RemoveHandler g.CellMouseClick, AddressOf Grid_CellMouseClick
            RemoveHandler g.Scroll, AddressOf Grid_Scroll
            RemoveHandler g.CellMouseDoubleClick, AddressOf Grid_CellMouseDoubleClick
            RemoveHandler g.CellClick, AddressOf Grid_CellClick
            RemoveHandler g.CurrentCellDirtyStateChanged, AddressOf Grid_DirtyStateChanged
            RemoveHandler g.SelectionChanged, AddressOf Grid_SelectionChanged
            RemoveHandler g.DataError, AddressOf Grid_DataError
            RemoveHandler g.ColumnWidthChanged, AddressOf Grid_ColumnWidthChanged
            RemoveHandler g.ColumnDisplayIndexChanged, AddressOf Grid_ColumnDisplayIndexChanged
            RemoveHandler g.RowPostPaint, AddressOf Grid_RowPostPaint
            RemoveHandler g.MouseUp, AddressOf Grid_MouseUp
            RemoveHandler g.MouseMove, AddressOf Grid_MouseMove
            RemoveHandler g.Click, AddressOf Grid_Click
            RemoveHandler g.DoubleClick, AddressOf Grid_DoubleClick
            RemoveHandler g.Enter, AddressOf Grid_Enter
            RemoveHandler g.Sorted, AddressOf Grid_Sorted
        End Sub

        Private Function ColumnAt(columnIndex As Integer) As GridColumn
            If columnIndex < 0 OrElse Not IsShown OrElse columnIndex >= Dgv.Columns.Count Then Return Nothing
            Return TryCast(Dgv.Columns(columnIndex).Tag, GridColumn)
        End Function

        Private Function HandleAt(rowIndex As Integer) As Integer
            If rowIndex < 0 Then Return GridControl.InvalidRowHandle
            If rowIndex >= RowCount Then Return GridControl.NewItemRowHandle
            Return rowIndex
        End Function

        Private Sub Grid_CurrentCellChanged(sender As Object, e As EventArgs)
            If m_syncing Then Return
            Dim cell As DataGridViewCell = Dgv.CurrentCell
            If cell Is Nothing Then Return
            If InplaceEditor IsNot Nothing AndAlso (cell.RowIndex <> m_inplaceRow OrElse ColumnAt(cell.ColumnIndex) IsNot m_inplaceCol) Then CloseEditor()
            Dim h As Integer = HandleAt(cell.RowIndex)
            Dim c As GridColumn = ColumnAt(cell.ColumnIndex)
            If h <> m_focused Then
                Dim prev As Integer = m_focused
                m_focused = h
                RaiseFocusedRowChanged(prev, h)
            End If
            If c IsNot Nothing Then m_focusedCol = c
        End Sub

        Private Sub Grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.RowIndex >= RowCount Then Return
            Dim dc As DataGridViewColumn = Dgv.Columns(e.ColumnIndex)
            If dc.Name = "__Selector" AndAlso dc.Tag Is Nothing Then
                e.Value = m_selRows.Contains(e.RowIndex) : e.FormattingApplied = True
                Return
            End If
            Dim c As GridColumn = TryCast(dc.Tag, GridColumn)
            If c Is Nothing Then Return
            Try
                Dim value As Object = GetRowCellValue(e.RowIndex, c)
                Dim app As New AppearanceObject()
                app.Assign(c.AppearanceCell)
                Dim text As String = If(TypeOf dc Is DataGridViewCheckBoxColumn, Nothing, DisplayText(e.RowIndex, c, value))
                StyleCell(e.RowIndex, c, value, text, app)
                If TypeOf dc Is DataGridViewCheckBoxColumn Then
                    e.Value = IsChecked(c, value)
                Else
                    e.Value = text
                End If
                e.FormattingApplied = True
                If Not app.GetBackColor().IsEmpty Then e.CellStyle.BackColor = app.GetBackColor()
                If Not app.GetForeColor().IsEmpty Then e.CellStyle.ForeColor = app.GetForeColor()
                If app.IsFontSet Then e.CellStyle.Font = app.Font
                If app.FontStyleDelta <> FontStyle.Regular Then
                    Dim f As Font = If(e.CellStyle.Font, Dgv.Font)
                    e.CellStyle.Font = New Font(f, f.Style Or app.FontStyleDelta)
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub Grid_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex = -1 AndAlso e.ColumnIndex >= 0 AndAlso ColumnAt(e.ColumnIndex) IsNot Nothing Then
                Try
                    If PaintHeader(e, ColumnAt(e.ColumnIndex)) Then e.Handled = True
                Catch ex As Exception
                End Try
                Return
            End If
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= RowCount Then Return
            Dim c As GridColumn = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            Try
                If PaintCell(e, e.RowIndex, c) Then e.Handled = True
            Catch ex As Exception
            End Try
        End Sub

        ' Custom drawing of a column header (the grid view raises CustomDrawColumnHeader); True when it has been painted.
        Friend Overridable Function PaintHeader(e As DataGridViewCellPaintingEventArgs, column As GridColumn) As Boolean
            Return False
        End Function

        ' Custom drawing of a cell (the grid view raises CustomDrawCell); True when the cell has been painted.
        Friend Overridable Function PaintCell(e As DataGridViewCellPaintingEventArgs, rowHandle As Integer, column As GridColumn) As Boolean
            Return False
        End Function

        ' The row style and cell style events of the grid view; text and appearance may be changed by handlers.
        Friend Overridable Sub StyleCell(rowHandle As Integer, column As GridColumn, value As Object, ByRef text As String, app As AppearanceObject)
        End Sub

        Friend Shared Function IsChecked(c As GridColumn, value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            Dim chk As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = TryCast(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit)
            If chk IsNot Nothing AndAlso chk.ValueChecked IsNot Nothing AndAlso Not TypeOf chk.ValueChecked Is Boolean Then
                Return String.Equals(Convert.ToString(value, CultureInfo.InvariantCulture), Convert.ToString(chk.ValueChecked, CultureInfo.InvariantCulture))
            End If
            Try
                Return Convert.ToBoolean(value, CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Sub Grid_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs)
            Dim c As GridColumn = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            Dim pd As PropertyDescriptor = FieldDescriptor(c.FieldName)
            If TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                Dim isOn As Boolean = e.Value IsNot Nothing AndAlso Not TypeOf e.Value Is DBNull AndAlso Convert.ToBoolean(e.Value)
                Dim chk As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = TryCast(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit)
                Dim v As Object = isOn
                If chk IsNot Nothing Then v = If(isOn, chk.ValueChecked, chk.ValueUnchecked)
                e.Value = If(pd Is Nothing, v, ConvertTo(v, pd.PropertyType, True))
                e.ParsingApplied = True
                Return
            End If
            Dim t As Type = If(pd Is Nothing, c.ColumnType, pd.PropertyType)
            Dim s As String = Convert.ToString(e.Value)
            t = If(Nullable.GetUnderlyingType(t), t)
            If t Is GetType(String) Then Return
            If s.Trim() = "" Then
                e.Value = If(pd IsNot Nothing AndAlso TypeOf GetRow(e.RowIndex) Is DataRowView, CObj(DBNull.Value), Nothing)
                e.ParsingApplied = True
            ElseIf t Is GetType(DateTime) Then
                Dim d As DateTime
                Dim fmt As String = c.DisplayFormat.FormatString.Replace("{0:", "").Replace("}", "")
                If (fmt <> "" AndAlso DateTime.TryParseExact(s, fmt, CultureInfo.CurrentCulture, DateTimeStyles.None, d)) OrElse DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then
                    e.Value = d : e.ParsingApplied = True
                End If
            ElseIf IsNumeric(t) Then
                Dim d As Decimal
                If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then
                    e.Value = Convert.ChangeType(d, t) : e.ParsingApplied = True
                End If
            End If
        End Sub

        Private Sub Grid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If m_syncing OrElse e.RowIndex < 0 Then Return
            Dim c As GridColumn = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            Dim h As Integer = HandleAt(e.RowIndex)
            If FieldDescriptor(c.FieldName) Is Nothing AndAlso e.RowIndex < RowCount Then
                SetValueCore(e.RowIndex, c.FieldName, c, Dgv(e.ColumnIndex, e.RowIndex).Value, False)
            End If
            RaiseCellValueChanged(New CellValueChangedEventArgs(h, c, GetRowCellValue(h, c)))
        End Sub

        Private Sub Grid_DirtyStateChanged(sender As Object, e As EventArgs)
            ' Check boxes change at once, as the grid's check editors do.
            If m_syncing OrElse Not Dgv.IsCurrentCellDirty Then Return
            If TypeOf Dgv.CurrentCell Is DataGridViewCheckBoxCell Then Dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Private Sub Grid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            If m_syncing Then Return
            Dim c As GridColumn = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            If Not CanEditColumn(c) OrElse Not RaiseShowingEditor() Then
                e.Cancel = True
            ElseIf TryShowInplace(e.RowIndex, c) Then
                e.Cancel = True
            End If
        End Sub

        Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim dc As DataGridViewColumn = Dgv.Columns(e.ColumnIndex)
            If dc.Name = "__Selector" AndAlso dc.Tag Is Nothing Then
                If m_selRows.Contains(e.RowIndex) Then UnselectRow(e.RowIndex) Else SelectRow(e.RowIndex)
                Dgv.InvalidateColumn(e.ColumnIndex)
                Return
            End If
            ' The editor opens on a click (with multi-select: on a click on the focused cell), as in the grid's in-place editing.
            If Not dc.ReadOnly AndAlso Not Dgv.ReadOnly AndAlso Not TypeOf dc Is DataGridViewCheckBoxColumn AndAlso (Not OptionsSelection.MultiSelect OrElse m_clickWasCurrent) Then
                Try
                    Dgv.BeginEdit(False)
                Catch ex As Exception
                End Try
            End If
        End Sub

        Private Sub Grid_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs)
            CloseEditor()
            Dim cur As DataGridViewCell = Dgv.CurrentCell
            m_clickWasCurrent = cur IsNot Nothing AndAlso cur.RowIndex = e.RowIndex AndAlso cur.ColumnIndex = e.ColumnIndex
        End Sub

        Private Sub Grid_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 Then Return
            OnRowCellClick(HandleAt(e.RowIndex), ColumnAt(e.ColumnIndex), e.Button, 1, GridControl.PointToClient(Control.MousePosition))
        End Sub

        Private Sub Grid_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 Then Return
            OnRowCellClick(HandleAt(e.RowIndex), ColumnAt(e.ColumnIndex), e.Button, 2, GridControl.PointToClient(Control.MousePosition))
        End Sub

        ' Clicks on a row's cell: the grid view raises RowCellClick and RowClick.
        Friend Overridable Sub OnRowCellClick(rowHandle As Integer, column As GridColumn, button As MouseButtons, clicks As Integer, location As Point)
        End Sub

        Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs)
            If m_syncing Then Return
            If Not CheckSelector Then
                m_gridSelectionKnown = True
                ReadSelectionFromGrid()
            End If
            RaiseSelectionChanged(New DevExpress.Data.SelectionChangedEventArgs(CollectionChangeAction.Refresh, -1))
        End Sub

        Private Sub Grid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs)
            ' Commit and parsing errors are cancelled without a message here; DevExpress raises
            ' InvalidValueException and by default shows the error to the user.
            e.ThrowException = False
            If (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 OrElse (e.Context And DataGridViewDataErrorContexts.Parsing) <> 0 Then e.Cancel = True
        End Sub

        Private Sub Grid_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
            If m_syncing Then Return
            Dim c As GridColumn = TryCast(e.Column.Tag, GridColumn)
            If c IsNot Nothing Then
                Dim dirty As Boolean = m_layoutDirty
                m_updateCount += 1
                c.Width = e.Column.Width
                m_updateCount -= 1
                m_layoutDirty = dirty
            End If
        End Sub

        Private Sub Grid_ColumnDisplayIndexChanged(sender As Object, e As DataGridViewColumnEventArgs)
            If m_syncing Then Return
            Dim c As GridColumn = TryCast(e.Column.Tag, GridColumn)
            If c Is Nothing Then Return
            m_visibleCols.Clear()
            For Each dc As DataGridViewColumn In Dgv.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(x) x.DisplayIndex)
                Dim gc As GridColumn = TryCast(dc.Tag, GridColumn)
                If gc IsNot Nothing Then m_visibleCols.Add(gc)
            Next
        End Sub

        Private Sub Grid_Sorted(sender As Object, e As EventArgs)
            ' A click on a header sorts by that column alone.
            Dim dc As DataGridViewColumn = Dgv.SortedColumn
            Dim c As GridColumn = If(dc Is Nothing, Nothing, TryCast(dc.Tag, GridColumn))
            If c Is Nothing Then Return
            m_updateCount += 1
            For Each x As GridColumn In Columns
                If x IsNot c AndAlso x.GroupIndex < 0 Then x.SortOrder = DevExpress.Data.ColumnSortOrder.None
            Next
            c.SortIndex = 0
            c.SortOrder = If(Dgv.SortOrder = System.Windows.Forms.SortOrder.Descending, DevExpress.Data.ColumnSortOrder.Descending, DevExpress.Data.ColumnSortOrder.Ascending)
            m_updateCount -= 1
        End Sub

        Private Sub Grid_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            If Not Dgv.RowHeadersVisible OrElse e.RowIndex >= RowCount Then Return
            Dim text As String = RowIndicatorText(e.RowIndex)
            If String.IsNullOrEmpty(text) Then Return
            Dim r As New Rectangle(e.RowBounds.Left, e.RowBounds.Top, Dgv.RowHeadersWidth - 4, e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, text, Dgv.Font, r, Dgv.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
        End Sub

        ' The text the row indicator shows (set by CustomDrawRowIndicator handlers of the grid view).
        Friend Overridable Function RowIndicatorText(rowHandle As Integer) As String
            Return Nothing
        End Function

        ' Mouse positions are handed on in the grid control's coordinates, as CalcHitInfo takes them.
        Private Function ToGrid(e As MouseEventArgs) As MouseEventArgs
            Dim p As Point = GridControl.PointToClient(Dgv.PointToScreen(e.Location))
            Return New DevExpress.Utils.DXMouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta)
        End Function

        Private Sub Grid_MouseUp(sender As Object, e As MouseEventArgs)
            OnMouseUp(ToGrid(e))
            If e.Button = MouseButtons.Right Then ShowContextMenu(e.Location)
        End Sub

        ' Right click: the grid view raises PopupMenuShowing and shows the menu the handlers built.
        Friend Overridable Sub ShowContextMenu(location As Point)
        End Sub

        Private Sub Grid_Scroll(sender As Object, e As ScrollEventArgs)
            CloseEditor()
        End Sub

        Private Sub Grid_MouseMove(sender As Object, e As MouseEventArgs)
            OnMouseMove(ToGrid(e))
        End Sub

        Private Sub Grid_Click(sender As Object, e As EventArgs)
            OnClick(e)
        End Sub

        Private Sub Grid_DoubleClick(sender As Object, e As EventArgs)
            Dim p As Point = GridControl.PointToClient(Control.MousePosition)
            ' The button is always reported as Left, whichever one was pressed, unlike DevExpress,
            ' which passes the real button in its DoubleClick arguments.
            OnDoubleClick(New DevExpress.Utils.DXMouseEventArgs(MouseButtons.Left, 2, p.X, p.Y, 0))
        End Sub

        Private Sub Grid_Enter(sender As Object, e As EventArgs)
            If GridControl IsNot Nothing Then GridControl.FocusedView = Me
            OnGotFocus(e)
        End Sub

#End Region

    End Class

End Namespace
