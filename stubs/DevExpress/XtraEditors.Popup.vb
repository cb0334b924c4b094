' Stand-in for DevExpress XtraEditors: editors with a drop-down (look-ups, combos, dates, calculators).
' The drop-down is a small borderless window beside the editor: a search box and a list of rows to pick.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    ''' The drop-down window.
    Partial Public Class PopupWindow
        Inherits Form
        Public Sub New(content As Control)
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            BackColor = SystemColors.ControlDark
            Padding = New Padding(1)
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            KeyPreview = True
            content.Dock = DockStyle.Fill
            Controls.Add(content)
        End Sub
    End Class

    ''' A list of rows with a search box: the drop-down of look-ups and combos. Enter or a double click picks the row.
    Partial Public Class PopupListControl
        Inherits UserControl
        Public ReadOnly SearchBox As New TextBox With {.Dock = DockStyle.Top}
        Public ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AutoGenerateColumns = False,
            .BackgroundColor = SystemColors.Window, .AllowUserToResizeRows = False}
        Private ReadOnly _rows As IList, _columns As List(Of LookUpColumnInfo)
        Public Event Picked(row As Object)
        Public Event Cancelled()
        Public Sub New(rows As IList, columns As List(Of LookUpColumnInfo), showHeader As Boolean, showSearch As Boolean)
            _rows = rows : _columns = columns
            Controls.Add(Grid)
            Controls.Add(SearchBox)
            SearchBox.Visible = showSearch
            Grid.ColumnHeadersVisible = showHeader
            For Each c In columns
                Dim col As New DataGridViewTextBoxColumn With {.HeaderText = If(String.IsNullOrEmpty(c.Caption), c.FieldName, c.Caption), .Name = c.FieldName, .Width = Math.Max(40, c.Width), .SortMode = DataGridViewColumnSortMode.Automatic}
                If c.Alignment = HorzAlignment.Far Then col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Grid.Columns.Add(col)
            Next
            If Grid.Columns.Count > 0 Then Grid.Columns(Grid.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Fill("")
            AddHandler SearchBox.TextChanged, Sub() Fill(SearchBox.Text)
            AddHandler SearchBox.KeyDown, AddressOf Keys_Down
            AddHandler Grid.KeyDown, AddressOf Keys_Down
            AddHandler Grid.CellDoubleClick, Sub(s, e)
                                                 If e.RowIndex >= 0 Then Pick()
                                             End Sub
        End Sub
        ''' Shows the rows whose shown text contains the filter (any column, any case).
        Public Sub Fill(filter As String)
            Grid.Rows.Clear()
            Dim f = If(filter, "").Trim()
            For Each r In _rows
                Dim cells = _columns.Select(Function(c) c.GetDisplayText(LookUpHelper.FieldOf(r, c.FieldName))).ToArray()
                If f <> "" AndAlso Not cells.Any(Function(t) t.IndexOf(f, StringComparison.CurrentCultureIgnoreCase) >= 0) Then Continue For
                Dim i = Grid.Rows.Add(cells.Cast(Of Object).ToArray())
                Grid.Rows(i).Tag = r
            Next
        End Sub
        Public Sub SelectRow(row As Object)
            For Each gr As DataGridViewRow In Grid.Rows
                If Object.Equals(gr.Tag, row) OrElse (TypeOf gr.Tag Is DataRowView AndAlso TypeOf row Is DataRowView AndAlso CType(gr.Tag, DataRowView).Row Is CType(row, DataRowView).Row) Then
                    Grid.CurrentCell = gr.Cells(0)
                    Return
                End If
            Next
        End Sub
        Public ReadOnly Property CurrentRow As Object
            Get
                Return If(Grid.CurrentRow Is Nothing, Nothing, Grid.CurrentRow.Tag)
            End Get
        End Property
        Private Sub Pick()
            If Grid.CurrentRow IsNot Nothing Then RaiseEvent Picked(Grid.CurrentRow.Tag)
        End Sub
        Private Sub Keys_Down(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Enter
                    Pick() : e.Handled = True : e.SuppressKeyPress = True
                Case Keys.Escape
                    RaiseEvent Cancelled() : e.Handled = True
                Case Keys.Down, Keys.Up
                    If sender Is SearchBox AndAlso Grid.Rows.Count > 0 Then
                        Dim i = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index) + If(e.KeyCode = Keys.Down, 1, -1)
                        i = Math.Max(0, Math.Min(Grid.Rows.Count - 1, i))
                        Grid.CurrentCell = Grid.Rows(i).Cells(0)
                        e.Handled = True
                    End If
            End Select
        End Sub
    End Class

    Partial Public Class PopupBaseEdit
        Inherits ButtonEdit
        Implements Utils.Win.IPopupControlEx
        Private _popup As PopupWindow
        Public Event QueryPopUp As CancelEventHandler
        Public Event BeforePopup As EventHandler
        Public Event Popup As EventHandler
        Public Event QueryCloseUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As ClosedEventHandler
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPopupBase()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemPopupBase
            Get
                Return CType(MyBase.Properties, RepositoryItemPopupBase)
            End Get
        End Property
        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return _popup IsNot Nothing
            End Get
        End Property
        Public ReadOnly Property PopupWindow As Form Implements Utils.Win.IPopupControlEx.PopupWindow
            Get
                Return _popup
            End Get
        End Property
        Public ReadOnly Property PopupForm As Form
            Get
                Return _popup
            End Get
        End Property
        ''' Opens the drop-down unless the editor is read-only (and may not drop down) or a QueryPopUp handler cancels.
        Public Overridable Sub ShowPopup()
            ShowPopupCore(Nothing)
        End Sub
        Protected Sub ShowPopupCore(filter As String)
            If _popup IsNot Nothing OrElse Not Enabled Then Return
            If Properties.ReadOnly AndAlso Properties.AllowDropDownWhenReadOnly <> DefaultBoolean.True Then Return
            RaiseEvent BeforePopup(Me, EventArgs.Empty)
            Dim c As New CancelEventArgs
            Properties.RaiseQueryPopUp(Me, c)
            RaiseEvent QueryPopUp(Me, c)
            If c.Cancel Then Return
            Dim content = CreatePopupContent(filter)
            If content Is Nothing Then Return
            _popup = New PopupWindow(content)
            Dim sz = PopupSize()
            If Properties.PopupFormSize.Width > 0 Then sz.Width = Properties.PopupFormSize.Width
            If Properties.PopupFormSize.Height > 0 Then sz.Height = Properties.PopupFormSize.Height
            _popup.Size = New Size(Math.Max(sz.Width, Width), sz.Height)
            Dim pt = PointToScreen(New Point(0, Height))
            Dim wa = Screen.FromControl(Me).WorkingArea
            If pt.Y + _popup.Height > wa.Bottom Then pt.Y = Math.Max(wa.Top, PointToScreen(Point.Empty).Y - _popup.Height)
            If pt.X + _popup.Width > wa.Right Then pt.X = Math.Max(wa.Left, wa.Right - _popup.Width)
            _popup.Location = pt
            Dim p = _popup
            AddHandler p.Deactivate, Sub()
                                         If _popup Is p Then BeginInvoke(New Action(Sub() If _popup Is p Then ClosePopupCore(PopupCloseMode.Cancel, False)))
                                     End Sub
            AddHandler p.KeyDown, Sub(s, e)
                                      If e.KeyCode = Keys.Escape Then ClosePopupCore(PopupCloseMode.Cancel, False) : e.Handled = True
                                  End Sub
            _popup.Show(FindForm())
            OnPopupShown(content, filter)
            Properties.RaisePopup(Me, EventArgs.Empty)
            RaiseEvent Popup(Me, EventArgs.Empty)
        End Sub
        Protected Overridable Function CreatePopupContent(filter As String) As Control
            Return Nothing
        End Function
        Protected Overridable Sub OnPopupShown(content As Control, filter As String)
        End Sub
        ''' Takes back a drop-down control that must outlive the window.
        Protected Overridable Sub ReleasePopupContent(window As Form)
        End Sub
        Protected Overridable Function PopupSize() As Size
            Return New Size(Width, 200)
        End Function
        ''' The value the drop-down holds now.
        Protected Overridable Function GetPopupValue() As Object
            Return EditValue
        End Function
        Public Sub ClosePopup()
            ClosePopupCore(PopupCloseMode.Normal, True)
        End Sub
        Public Sub CancelPopup()
            ClosePopupCore(PopupCloseMode.Cancel, False)
        End Sub
        Public Sub DoClosePopup(mode As PopupCloseMode)
            ClosePopupCore(mode, mode <> PopupCloseMode.Cancel)
        End Sub
        ''' Closes the drop-down: CloseUp may change or refuse the value, then Closed.
        Protected Sub ClosePopupCore(mode As PopupCloseMode, accept As Boolean)
            If _popup Is Nothing Then Return
            Dim q As New CancelEventArgs
            If accept Then
                Properties.RaiseQueryCloseUp(Me, q)
                RaiseEvent QueryCloseUp(Me, q)
                If q.Cancel Then Return
            End If
            Dim value = If(accept, GetPopupValue(), EditValue)
            Dim p = _popup
            _popup = Nothing
            p.Hide()
            ReleasePopupContent(p)
            p.Dispose()
            Dim e As New CloseUpEventArgs(value, accept, mode)
            Properties.RaiseCloseUp(Me, e)
            RaiseEvent CloseUp(Me, e)
            If e.AcceptValue Then EditValue = e.Value
            UpdateDisplay()
            Dim ce As New ClosedEventArgs(mode)
            Properties.RaiseClosed(Me, ce)
            RaiseEvent Closed(Me, ce)
            If MaskBox IsNot Nothing AndAlso MaskBox.CanFocus Then MaskBox.Focus()
        End Sub
        Protected Overrides Sub PressButton(b As EditorButton)
            If b.Kind = ButtonPredefines.Combo OrElse b.Kind = ButtonPredefines.DropDown Then
                If IsPopupOpen Then CancelPopup() Else ShowPopup()
                Return
            End If
            MyBase.PressButton(b)
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then
                ShowPopup() : e.Handled = True
            End If
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _popup IsNot Nothing Then _popup.Dispose() : _popup = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' Look-ups: EditValue is the row's ValueMember, the text its DisplayMember.
    Partial Public Class LookUpEditBase
        Inherits PopupBaseEdit
        Private _list As PopupListControl
        Public Event ProcessNewValue As ProcessNewValueEventHandler
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEditBase()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEditBase
            Get
                Return CType(MyBase.Properties, RepositoryItemLookUpEditBase)
            End Get
        End Property
        ''' The row of the current value (the DataRow for tables, as the callers declare it), or Nothing.
        Public Function GetSelectedDataRow() As Object
            Dim row = Properties.GetDataSourceRowByKeyValue(EditValue)
            Return If(TypeOf row Is DataRowView, CType(row, DataRowView).Row, row)
        End Function
        Public Function GetColumnValue(fieldName As String) As Object
            Return LookUpHelper.FieldOf(GetSelectedDataRow(), fieldName)
        End Function
        Public Function GetColumnValue(column As LookUpColumnInfo) As Object
            Return GetColumnValue(column.FieldName)
        End Function
        Public Property ItemIndex As Integer
            Get
                Return Properties.GetDataSourceRowIndexByKeyValue(EditValue)
            End Get
            Set(value As Integer)
                EditValue = If(value < 0, Nothing, Properties.GetKeyValue(value))
            End Set
        End Property
        Protected Overrides Function PopupSize() As Size
            Dim cols = Properties.PopupColumns()
            Dim w = Math.Max(Width, If(TypeOf Properties Is RepositoryItemLookUpEdit AndAlso CType(Properties, RepositoryItemLookUpEdit).Columns.Count > 0, cols.Sum(Function(c) Math.Max(40, c.Width)) + 20, Width))
            If Properties.PopupWidth > w Then w = Properties.PopupWidth
            Return New Size(w, 260)
        End Function
        Protected Overridable ReadOnly Property ShowHeader As Boolean
            Get
                Return True
            End Get
        End Property
        Protected Overrides Function CreatePopupContent(filter As String) As Control
            _list = New PopupListControl(Properties.PopupRows(), Properties.PopupColumns(), ShowHeader, True)
            AddHandler _list.Picked, Sub(r) ClosePopupCore(PopupCloseMode.Normal, True)
            AddHandler _list.Cancelled, Sub() ClosePopupCore(PopupCloseMode.Cancel, False)
            Return _list
        End Function
        Protected Overrides Sub OnPopupShown(content As Control, filter As String)
            Dim sel = Properties.GetDataSourceRowByKeyValue(EditValue)
            If sel IsNot Nothing Then _list.SelectRow(sel)
            _list.SearchBox.Focus()
            If Not String.IsNullOrEmpty(filter) Then
                _list.SearchBox.Text = filter
                _list.SearchBox.SelectionStart = filter.Length
            End If
        End Sub
        Protected Overrides Function GetPopupValue() As Object
            If _list Is Nothing OrElse _list.CurrentRow Is Nothing Then Return EditValue
            Return LookUpHelper.FieldOf(_list.CurrentRow, Properties.ValueMember)
        End Function
        ''' Typing opens the list filtered by the text; clearing the text clears the value.
        Protected Overrides Sub OnUserTextChanged(text As String)
            If text = "" Then
                If Properties.AllowNullInput <> DefaultBoolean.False Then SetEditValueCore(Nothing, False)
                Return
            End If
            If Not IsPopupOpen AndAlso Properties.DataSource IsNot Nothing Then
                BeginInvoke(New Action(Sub()
                                           ShowPopupCore(text)
                                           UpdateDisplay()
                                       End Sub))
            End If
        End Sub
        ''' Text left in the box: the row with that display text, a new value if allowed, else the old text comes back.
        Protected Overrides Sub CommitText()
            If IsPopupOpen OrElse MaskBox Is Nothing Then Return
            Dim t = MaskBox.Text
            If t = GetDisplayText() Then Return
            If t = "" Then
                If Properties.AllowNullInput <> DefaultBoolean.False Then SetEditValueCore(Nothing, True)
                Return
            End If
            Dim r = Properties.GetDataSourceRowByDisplayValue(t)
            If r IsNot Nothing Then
                SetEditValueCore(LookUpHelper.FieldOf(r, Properties.ValueMember), True)
            ElseIf Properties.AcceptEditorTextAsNewValue = DefaultBoolean.True Then
                Dim e As New ProcessNewValueEventArgs(t)
                Properties.RaiseProcessNewValue(Me, e)
                RaiseEvent ProcessNewValue(Me, e)
                SetEditValueCore(If(e.Handled, e.DisplayValue, t), True)
            Else
                Dim e As New ProcessNewValueEventArgs(t)
                Properties.RaiseProcessNewValue(Me, e)
                RaiseEvent ProcessNewValue(Me, e)
                If e.Handled Then
                    Dim r2 = Properties.GetDataSourceRowByDisplayValue(e.DisplayValue)
                    SetEditValueCore(If(r2 Is Nothing, e.DisplayValue, LookUpHelper.FieldOf(r2, Properties.ValueMember)), True)
                Else
                    UpdateDisplay()
                End If
            End If
        End Sub
        Protected Overrides Sub SetText(value As String)
            If String.IsNullOrEmpty(value) Then
                EditValue = Nothing
                Return
            End If
            Dim r = Properties.GetDataSourceRowByDisplayValue(value)
            If r IsNot Nothing Then EditValue = LookUpHelper.FieldOf(r, Properties.ValueMember) Else UpdateDisplay()
        End Sub
        Public Sub RefreshEditValueDisplay()
            UpdateDisplay()
        End Sub
    End Class

    Partial Public Class LookUpEdit
        Inherits LookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemLookUpEdit)
            End Get
        End Property
        Protected Overrides ReadOnly Property ShowHeader As Boolean
            Get
                Return Properties.ShowHeader
            End Get
        End Property
    End Class

    Partial Public Class GridLookUpEditBase
        Inherits LookUpEditBase
        ''' <summary>
        ''' The drop-down is the same search-box row list that LookUpEditBase builds, only sized
        ''' wider. DevExpress's GridLookUpEdit and SearchLookUpEdit show a full grid view in their
        ''' drop-downs.
        ''' </summary>
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemGridLookUpEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemGridLookUpEditBase
            Get
                Return CType(MyBase.Properties, RepositoryItemGridLookUpEditBase)
            End Get
        End Property
        Protected Overrides Function PopupSize() As Size
            Dim w = Properties.PopupColumns().Sum(Function(c) Math.Max(60, c.Width)) + 20
            Return New Size(Math.Min(Math.Max(Width, w), 900), 320)
        End Function
    End Class

    Partial Public Class GridLookUpEdit
        Inherits GridLookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemGridLookUpEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemGridLookUpEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemGridLookUpEdit)
            End Get
        End Property
    End Class

    Partial Public Class SearchLookUpEdit
        Inherits GridLookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemSearchLookUpEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemSearchLookUpEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemSearchLookUpEdit)
            End Get
        End Property
    End Class

    ''' A combo: the value is an item (or the text typed); the list shows the items.
    Partial Public Class ComboBoxEdit
        Inherits PopupBaseEdit
        Private _list As PopupListControl
        Private _lastIndex As Integer = -1
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemComboBox()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return CType(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property
        Public Property SelectedIndex As Integer
            Get
                Return Properties.IndexOfValue(EditValue)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.ItemValue(Properties.Items(value)), Nothing)
            End Set
        End Property
        Public Property SelectedItem As Object
            Get
                Dim i = SelectedIndex
                Return If(i >= 0, Properties.Items(i), EditValue)
            End Get
            Set(value As Object)
                EditValue = Properties.ItemValue(value)
            End Set
        End Property
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> _lastIndex OrElse i < 0 Then
                _lastIndex = i
                Properties.RaiseSelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
            End If
        End Sub
        Protected Overrides Function CreatePopupContent(filter As String) As Control
            Dim rows As New ArrayList
            For Each it In Properties.Items
                rows.Add(New ComboRow With {.Item = it, .Text = Properties.ItemText(it)})
            Next
            _list = New PopupListControl(rows, New List(Of LookUpColumnInfo) From {New LookUpColumnInfo("Text")}, False, False)
            AddHandler _list.Picked, Sub(r) ClosePopupCore(PopupCloseMode.Normal, True)
            AddHandler _list.Cancelled, Sub() ClosePopupCore(PopupCloseMode.Cancel, False)
            Return _list
        End Function
        Protected Overrides Sub OnPopupShown(content As Control, filter As String)
            Dim i = SelectedIndex
            If i >= 0 AndAlso i < _list.Grid.Rows.Count Then _list.Grid.CurrentCell = _list.Grid.Rows(i).Cells(0)
            _list.Grid.Focus()
        End Sub
        Protected Overrides Function PopupSize() As Size
            Return New Size(Width, Math.Min(Properties.DropDownRows, Math.Max(1, Properties.Items.Count)) * 22 + 8)
        End Function
        Protected Overrides Function GetPopupValue() As Object
            If _list Is Nothing OrElse _list.CurrentRow Is Nothing Then Return EditValue
            Return Properties.ItemValue(CType(_list.CurrentRow, ComboRow).Item)
        End Function
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Properties.ReadOnly OrElse Properties.Items.Count = 0 Then Return
            If (e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up) AndAlso Not e.Alt Then
                Dim i = Math.Max(-1, SelectedIndex) + If(e.KeyCode = Keys.Down, 1, -1)
                If i >= 0 AndAlso i < Properties.Items.Count Then SelectedIndex = i
                e.Handled = True
            End If
        End Sub
        Public Class ComboRow
            Public Property Item As Object
            Public Property Text As String
        End Class
    End Class

    Partial Public Class MRUEdit
        Inherits ComboBoxEdit
        ''' <summary>
        ''' Nothing is added to the item list here when new text is entered. DevExpress's MRUEdit
        ''' adds newly entered values to its list of recent items.
        ''' </summary>
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMRUEdit()
        End Function
    End Class

    Partial Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemImageComboBox()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return CType(MyBase.Properties, RepositoryItemImageComboBox)
            End Get
        End Property
        Protected Overrides Function TextEditable() As Boolean
            Return False
        End Function
    End Class

    ''' Checked items; EditValue is the checked values joined by the separator (", ").
    Partial Public Class CheckedComboBoxEdit
        Inherits PopupBaseEdit
        Private _box As CheckedListBox
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCheckedComboBoxEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property
        Protected Overrides Function TextEditable() As Boolean
            Return False
        End Function
        Public Overrides Property EditValue As Object
            Get
                Return MyBase.EditValue
            End Get
            Set(value As Object)
                MyBase.EditValue = value
                CheckFromValue()
            End Set
        End Property
        Public Sub SetEditValue(value As Object)
            EditValue = value
        End Sub
        ''' Checks the items whose values are in EditValue.
        Private Sub CheckFromValue()
            Dim v = MyBase.EditValue
            Dim parts = If(v Is Nothing OrElse IsDBNull(v), New List(Of String), Convert.ToString(v).Split(Properties.SeparatorChar).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList())
            For Each it In Properties.Items
                Dim itv = it.Value
                it.Checked = parts.Any(Function(p) LookUpHelper.ValuesEqual(itv, p))
            Next
        End Sub
        ''' Makes EditValue from the checked items.
        Public Sub RefreshEditValue()
            Dim vals = Properties.Items.Where(Function(i) i.Checked).Select(Function(i) Convert.ToString(i.Value)).ToList()
            MyBase.EditValue = If(vals.Count = 0, CObj(""), String.Join(Properties.SeparatorChar & " ", vals))
        End Sub
        Public Sub CheckAll()
            For Each it In Properties.Items
                it.Checked = True
            Next
            RefreshEditValue()
        End Sub
        Public Sub UnCheckAll()
            For Each it In Properties.Items
                it.Checked = False
            Next
            RefreshEditValue()
        End Sub
        Protected Overrides Function CreatePopupContent(filter As String) As Control
            If Properties.DataSource IsNot Nothing Then Properties.SyncItems()
            CheckFromValue()
            Dim pnl As New Panel
            _box = New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True, .IntegralHeight = False}
            For Each it In Properties.Items
                _box.Items.Add(it.ToString(), it.Checked)
            Next
            Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom}
            AddHandler ok.Click, Sub() ClosePopupCore(PopupCloseMode.Normal, True)
            pnl.Controls.Add(_box)
            pnl.Controls.Add(ok)
            Return pnl
        End Function
        Protected Overrides Function PopupSize() As Size
            Return New Size(Math.Max(Width, 200), Math.Min(Properties.Items.Count, 12) * 18 + 40)
        End Function
        Protected Overrides Function GetPopupValue() As Object
            If _box Is Nothing Then Return EditValue
            Dim vals As New List(Of String)
            For i = 0 To Properties.Items.Count - 1
                If i < _box.Items.Count AndAlso _box.GetItemChecked(i) Then vals.Add(Convert.ToString(Properties.Items(i).Value))
            Next
            Return String.Join(Properties.SeparatorChar & " ", vals)
        End Function
        Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
        End Sub
    End Class

    Partial Public Class DateEdit
        Inherits PopupBaseEdit
        Private _cal As MonthCalendar
        Private _dateTimeChanged As EventHandler
        ''' A "DateTime" binding hooks this event as it is added: its NULL shows empty and empty goes back as NULL
        ''' (Mono's binding can't turn DBNull into a Date).
        Public Custom Event DateTimeChanged As EventHandler
            AddHandler(value As EventHandler)
                Dim b = TryCast(value.Target, Binding)
                If b IsNot Nothing Then
                    b.NullValue = Date.MinValue
                    AddHandler b.Parse, Sub(s, e) If Date.MinValue.Equals(e.Value) Then e.Value = DBNull.Value
                End If
                _dateTimeChanged = CType([Delegate].Combine(_dateTimeChanged, value), EventHandler)
            End AddHandler
            RemoveHandler(value As EventHandler)
                _dateTimeChanged = CType([Delegate].Remove(_dateTimeChanged, value), EventHandler)
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                If _dateTimeChanged IsNot Nothing Then _dateTimeChanged(sender, e)
            End RaiseEvent
        End Event
        Public Property UpdateSelectionWhenNavigating As Boolean
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemDateEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property
        ''' The date, or Date.MinValue when empty.
        Public Property DateTime As Date
            Get
                Dim v = EditValue
                If TypeOf v Is Date Then Return CDate(v)
                Dim d As Date
                If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Date.TryParse(Convert.ToString(v), d) Then Return d
                Return Date.MinValue
            End Get
            Set(value As Date)
                EditValue = If(value = Date.MinValue, Nothing, CObj(value))
            End Set
        End Property
        Public Property DateOnly As Date
            Get
                Return DateTime.Date
            End Get
            Set(value As Date)
                DateTime = value
            End Set
        End Property
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent DateTimeChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Function ParseText(text As String) As Object
            If text.Trim() = "" Then Return Nothing
            Dim fmts As New List(Of String)
            For Each f In {Properties.Mask.EditMask, Properties.EditFormat.FormatString, Properties.DisplayFormat.FormatString}
                If Not String.IsNullOrEmpty(f) AndAlso f.Length > 1 Then fmts.Add(f)
            Next
            Dim d As Date
            If fmts.Count > 0 AndAlso Date.TryParseExact(text.Trim(), fmts.ToArray(), Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            If Date.TryParse(text, d) Then Return d
            Return NoValue
        End Function
        Protected Overrides Sub OnUserTextChanged(text As String)
        End Sub
        Protected Overrides Function CreatePopupContent(filter As String) As Control
            _cal = New MonthCalendar With {.MaxSelectionCount = 1}
            Dim d = DateTime
            If d <> Date.MinValue Then _cal.SetDate(d)
            AddHandler _cal.DateSelected, Sub() ClosePopupCore(PopupCloseMode.Normal, True)
            AddHandler _cal.KeyDown, Sub(s, e)
                                         If e.KeyCode = Keys.Enter Then ClosePopupCore(PopupCloseMode.Normal, True)
                                     End Sub
            Return _cal
        End Function
        Protected Overrides Function PopupSize() As Size
            Return New Size(_cal.Width + 8, _cal.Height + 8)
        End Function
        Protected Overrides Function GetPopupValue() As Object
            If _cal Is Nothing Then Return EditValue
            Dim old = DateTime
            Dim d = _cal.SelectionStart.Date
            If old <> Date.MinValue Then d = d.Add(old.TimeOfDay)
            Return d
        End Function
    End Class

    Partial Public Class CalcEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCalcEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemCalcEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemCalcEdit)
            End Get
        End Property
        Public Property Value As Decimal
            Get
                Dim v = EditValue
                If v Is Nothing OrElse IsDBNull(v) Then Return 0D
                Dim d As Decimal
                Return If(Decimal.TryParse(Convert.ToString(v), d), d, 0D)
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property
        ''' <summary>
        ''' Empty in this stub, so the calculator never opens from the button, from F4 or from
        ''' Alt+Down. DevExpress's CalcEdit drops down a calculator.
        ''' </summary>
        Public Overrides Sub ShowPopup()
        End Sub
        Public Sub New()
            AddHandler DataBindings.CollectionChanged, AddressOf Bindings_CollectionChanged
        End Sub
        ''' A binding on Text reads back the number its formatted text shows ("1,500,000.00"), group separators and all,
        ''' as the framework's parse of a number takes it (Mono's converter refuses the separators). One on Value shows a NULL
        ''' field as empty, 0, as Value reads a null EditValue (Mono's binding can't turn DBNull into a Decimal).
        Private Sub Bindings_CollectionChanged(sender As Object, e As CollectionChangeEventArgs)
            Dim b = TryCast(e.Element, Binding)
            If e.Action = CollectionChangeAction.Add AndAlso b IsNot Nothing AndAlso b.PropertyName = "Text" Then AddHandler b.Parse, AddressOf Text_Parse
            If e.Action = CollectionChangeAction.Add AndAlso b IsNot Nothing AndAlso b.PropertyName = "Value" Then b.NullValue = 0D
        End Sub
        Private Sub Text_Parse(sender As Object, e As ConvertEventArgs)
            Dim kind = Type.GetTypeCode(e.DesiredType), d As Decimal
            If kind >= TypeCode.SByte AndAlso kind <= TypeCode.Decimal AndAlso Decimal.TryParse(Convert.ToString(e.Value), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then
                e.Value = Convert.ChangeType(d, e.DesiredType)
            End If
        End Sub
        Public Event ValueChanged As EventHandler
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class SpinEdit
        Inherits ButtonEdit
        Public Event Spin As SpinEventHandler
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemSpinEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property
        Public Property Value As Decimal
            Get
                Dim v = EditValue
                If v Is Nothing OrElse IsDBNull(v) Then Return 0D
                Dim d As Decimal
                Return If(Decimal.TryParse(Convert.ToString(v), d), d, 0D)
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Properties.ReadOnly OrElse (e.KeyCode <> Keys.Up AndAlso e.KeyCode <> Keys.Down) Then Return
            Dim a As New SpinEventArgs(e.KeyCode = Keys.Up)
            Properties.RaiseSpin(Me, a)
            RaiseEvent Spin(Me, a)
            If Not a.Handled Then
                Dim v = Value + If(a.IsSpinUp, Properties.Increment, -Properties.Increment)
                If Properties.MaxValue > Properties.MinValue Then v = Math.Max(Properties.MinValue, Math.Min(Properties.MaxValue, v))
                Value = v
            End If
            e.Handled = True
        End Sub
    End Class

    Partial Public Class TimeEdit
        Inherits ButtonEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTimeEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property
        Public Property Time As Date
            Get
                Dim v = EditValue
                If TypeOf v Is Date Then Return CDate(v)
                If TypeOf v Is TimeSpan Then Return Date.MinValue.Add(CType(v, TimeSpan))
                Dim d As Date
                If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Date.TryParse(Convert.ToString(v), d) Then Return d
                Return Date.MinValue
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property
        Protected Overrides Function ParseText(text As String) As Object
            If text.Trim() = "" Then Return Nothing
            Dim d As Date
            Dim fmts = {Properties.Mask.EditMask, Properties.EditFormat.FormatString, Properties.DisplayFormat.FormatString}.Where(Function(f) Not String.IsNullOrEmpty(f) AndAlso f.Length > 1).ToArray()
            If fmts.Length > 0 AndAlso Date.TryParseExact(text.Trim(), fmts, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.NoCurrentDateDefault, d) Then Return d
            If Date.TryParse(text, d) Then Return d
            Return NoValue
        End Function
        Protected Overrides Sub OnUserTextChanged(text As String)
        End Sub
        Protected Overrides Sub PressButton(b As EditorButton)
            If b.Kind = ButtonPredefines.Combo Then Return
            MyBase.PressButton(b)
        End Sub
    End Class

    Partial Public Class PopupContainerEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPopupContainerEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemPopupContainerEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemPopupContainerEdit)
            End Get
        End Property
        Protected Overrides Function CreatePopupContent(filter As String) As Control
            Dim c = Properties.PopupControl
            If c Is Nothing Then Return Nothing
            c.Visible = True
            Return c
        End Function
        Protected Overrides Sub ReleasePopupContent(window As Form)
            If Properties.PopupControl IsNot Nothing Then window.Controls.Remove(Properties.PopupControl)
        End Sub
        Protected Overrides Function PopupSize() As Size
            Dim c = Properties.PopupControl
            Return If(c Is Nothing, MyBase.PopupSize(), c.Size)
        End Function
    End Class

    Partial Public Class PopupContainerControl
        Inherits PanelControl
        Public Property OwnerEdit As PopupContainerEdit
    End Class
End Namespace
