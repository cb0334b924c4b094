' Stand-in for DevExpress XtraEditors: the base of every editor and the text / button editors.
' An editor is a Control that hosts a plain Windows Forms control (a TextBox here), holds EditValue,
' shows its display text and raises the value and key events on itself and on its Properties.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Partial Public Class BaseEdit
        Inherits Control
        Implements ISupportInitialize
        Private _props As RepositoryItem
        Private _value As Object
        Private _oldValue As Object
        Private _inner As Control
        Protected Updating As Integer
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Modified As EventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler
        Public Event FormatEditValue As ConvertEditValueEventHandler
        Public Event ParseEditValue As ConvertEditValueEventHandler
        Public Event InvalidValue As InvalidValueExceptionEventHandler
        Public Event PropertiesChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
            TabStop = True
            Size = New Size(100, 20)
            AddHandler DataBindings.CollectionChanged, Sub() HookBoundLists()
        End Sub

        <Browsable(False)> Public Property EnterMoveNextControl As Boolean
        Public Property ToolTip As String = ""
        Public Property ToolTipTitle As String = ""
        Public Property ToolTipIconType As ToolTipIconType
        Public Property ToolTipAnchor As ToolTipAnchor
        Public Property SuperTip As SuperToolTip
        Public Property AutoSizeInLayoutControl As Boolean
        Private _tipController As ToolTipController
        ''' The controller asks its GetActiveObjectInfo handlers for the tip under the mouse.
        Public Property ToolTipController As ToolTipController
            Get
                Return _tipController
            End Get
            Set(value As ToolTipController)
                _tipController = value
                HookHover(Me)
            End Set
        End Property
        Private Sub HookHover(c As Control)
            RemoveHandler c.MouseHover, AddressOf Child_MouseHover
            AddHandler c.MouseHover, AddressOf Child_MouseHover
            RemoveHandler c.ControlAdded, AddressOf Child_Added
            AddHandler c.ControlAdded, AddressOf Child_Added
            For Each ch As Control In c.Controls
                HookHover(ch)
            Next
        End Sub
        Private Sub Child_Added(sender As Object, e As ControlEventArgs)
            If _tipController IsNot Nothing Then HookHover(e.Control)
        End Sub
        Private Sub Child_MouseHover(sender As Object, e As EventArgs)
            If _tipController IsNot Nothing Then _tipController.ShowFor(Me, PointToClient(Control.MousePosition))
        End Sub
        ''' <summary>
        ''' ErrorText is only stored in this stub and no error icon appears beside the editor,
        ''' whereas DevExpress shows one when ErrorText is set.
        ''' </summary>
        Public Property ErrorText As String = ""
        Public Property ErrorIcon As Image
        Public Property ErrorIconAlignment As ErrorIconAlignment
        Public Property InplaceType As Integer
        Public Property IsModified As Boolean
        Public Property CausesValidationOnEnter As Boolean
        Public Property BorderStyle As BorderStyles = BorderStyles.Default
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public ReadOnly Property MenuManager As Object
        Public ReadOnly Property IsEditorActive As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property
        Public ReadOnly Property IsDesignMode As Boolean
            Get
                Return DesignMode
            End Get
        End Property
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return Properties.IsLoading
            End Get
        End Property
        Public ReadOnly Property EditorTypeName As String
            Get
                Return Properties.EditorTypeName
            End Get
        End Property

        ''' The settings object; each editor class makes its own kind.
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItem
            Get
                If _props Is Nothing Then SetProperties(CreateRepositoryItem())
                Return _props
            End Get
        End Property
        Protected Overridable Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItem()
        End Function
        Friend Sub SetProperties(item As RepositoryItem)
            _props = item
            item.OwnerEdit = Me
            OnPropertiesChanged()
        End Sub
        ''' Called by the Properties when a setting changes.
        Friend Overridable Sub OnPropertiesChanged()
            If _props Is Nothing Then Return
            If _inner IsNot Nothing Then
                _props.Appearance.ApplyTo(_inner)
                If _props.Appearance.BackColor.IsEmpty AndAlso TypeOf _inner Is TextBoxBase Then _inner.BackColor = If(_props.ReadOnly, SystemColors.Control, SystemColors.Window)
            End If
            ApplyProperties()
            UpdateDisplay()
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub
        ''' Pushes the settings into the hosted control.
        Protected Overridable Sub ApplyProperties()
        End Sub

        ''' The hosted Windows Forms control: its keys, mouse and focus events are raised as this editor's.
        Protected Property InnerControl As Control
            Get
                Return _inner
            End Get
            Set(value As Control)
                _inner = value
                If value Is Nothing Then Return
                AddHandler value.KeyDown, Sub(s, e) OnKeyDown(e)
                AddHandler value.KeyUp, Sub(s, e) OnKeyUp(e)
                AddHandler value.KeyPress, Sub(s, e) OnKeyPress(e)
                AddHandler value.MouseDown, Sub(s, e) OnMouseDown(e)
                AddHandler value.MouseUp, Sub(s, e) OnMouseUp(e)
                AddHandler value.MouseMove, Sub(s, e) OnMouseMove(e)
                AddHandler value.MouseWheel, Sub(s, e) OnMouseWheel(e)
                AddHandler value.MouseEnter, Sub(s, e) OnMouseEnter(e)
                AddHandler value.MouseLeave, Sub(s, e) OnMouseLeave(e)
                AddHandler value.Click, Sub(s, e) OnClick(e)
                AddHandler value.DoubleClick, Sub(s, e) OnDoubleClick(e)
                AddHandler value.MouseClick, Sub(s, e) OnMouseClick(e)
                AddHandler value.GotFocus, Sub(s, e) OnGotFocus(e)
                AddHandler value.LostFocus, Sub(s, e) OnLostFocus(e)
                If ContextMenuStrip IsNot Nothing Then value.ContextMenuStrip = ContextMenuStrip
            End Set
        End Property
        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            If _inner IsNot Nothing AndAlso ContextMenuStrip IsNot Nothing Then _inner.ContextMenuStrip = ContextMenuStrip
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If _inner IsNot Nothing AndAlso Not _inner.Focused AndAlso _inner.CanFocus Then _inner.Focus()
        End Sub
        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If _inner IsNot Nothing AndAlso Not Properties.Appearance.IsFontSet Then _inner.Font = Font
        End Sub
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If _inner IsNot Nothing Then _inner.Enabled = Enabled
        End Sub
        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            Properties.RaiseEnter(Me, e)
            If Not Properties.AppearanceFocused.BackColor.IsEmpty AndAlso _inner IsNot Nothing Then _inner.BackColor = Properties.AppearanceFocused.BackColor
        End Sub
        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            Properties.RaiseLeave(Me, e)
            If Not Properties.AppearanceFocused.BackColor.IsEmpty AndAlso _inner IsNot Nothing Then OnPropertiesChanged()
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Properties.RaiseKeyDown(Me, e)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso EnterMoveNextControl AndAlso e.KeyCode = Keys.Enter AndAlso Not e.Control AndAlso Not e.Alt AndAlso AllowEnterMove() Then
                DoValidate()
                Dim f = FindForm()
                If f IsNot Nothing Then f.SelectNextControl(Me, Not e.Shift, True, True, True)
                e.Handled = True : e.SuppressKeyPress = True
            End If
        End Sub
        Protected Overridable Function AllowEnterMove() As Boolean
            Return True
        End Function
        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            Properties.RaiseKeyUp(Me, e)
            MyBase.OnKeyUp(e)
        End Sub
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Properties.RaiseKeyPress(Me, e)
            MyBase.OnKeyPress(e)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            Properties.RaiseClick(Me, e)
            MyBase.OnClick(e)
        End Sub
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            Properties.RaiseDoubleClick(Me, e)
            MyBase.OnDoubleClick(e)
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Properties.RaiseMouseDown(Me, e)
            MyBase.OnMouseDown(e)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            Properties.RaiseMouseUp(Me, e)
            MyBase.OnMouseUp(e)
        End Sub
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            CommitText()
            Properties.RaiseValidating(Me, e)
            MyBase.OnValidating(e)
        End Sub

        ''' Under Mono a CurrencyManager stops showing a change that code makes to its current row once an edit of that row has
        ''' ended (after a save or a move), though its list still raises ItemChanged. The editor then shows each bound field of
        ''' the current row that changed since it last looked, as the CurrencyManager does on .NET: a field that did not change
        ''' keeps what the user chose and has not yet written. Once the row is accepted or rolled back (a save's reload, Undo),
        ''' every box shows the row.
        Private ReadOnly _boundLists As New Dictionary(Of IBindingList, BindingManagerBase)
        Private ReadOnly _boundTables As New Dictionary(Of BindingManagerBase, DataTable)
        Private ReadOnly _rowValues As New Dictionary(Of Binding, Object)
        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            HookBoundLists()
        End Sub
        Private Function ManagerOf(b As Binding) As BindingManagerBase
            If BindingContext Is Nothing OrElse b.DataSource Is Nothing Then Return Nothing
            Return BindingContext(b.DataSource, b.BindingMemberInfo.BindingPath)
        End Function
        Private Sub UnhookBoundLists()
            For Each p In _boundLists
                RemoveHandler p.Key.ListChanged, AddressOf BoundList_ListChanged
                RemoveHandler p.Value.CurrentChanged, AddressOf BoundList_Moved
            Next
            For Each t In _boundTables.Values
                RemoveHandler t.RowChanged, AddressOf BoundTable_RowChanged
            Next
            _boundLists.Clear()
            _boundTables.Clear()
            _rowValues.Clear()
        End Sub
        Private Sub HookBoundLists()
            UnhookBoundLists()
            If IsDisposed Then Return
            For Each b As Binding In DataBindings
                Dim m = TryCast(ManagerOf(b), CurrencyManager)
                Dim l = If(m Is Nothing, Nothing, TryCast(m.List, IBindingList))
                If l Is Nothing OrElse _boundLists.ContainsKey(l) Then Continue For
                _boundLists.Add(l, m)
                AddHandler l.ListChanged, AddressOf BoundList_ListChanged
                AddHandler m.CurrentChanged, AddressOf BoundList_Moved
                RememberRow(m)
            Next
        End Sub
        Private Shared Function CurrentRow(m As BindingManagerBase) As DataRowView
            If m.Position < 0 OrElse m.Position >= m.Count Then Return Nothing
            Return TryCast(m.Current, DataRowView)
        End Function
        Private Function RowValue(b As Binding, m As BindingManagerBase) As Object
            If m.Position < 0 OrElse m.Position >= m.Count Then Return Nothing
            Dim field = m.GetItemProperties().Find(b.BindingMemberInfo.BindingField, True)
            Return If(field Is Nothing, Nothing, field.GetValue(m.Current))
        End Function
        Private Sub RememberRow(m As BindingManagerBase)
            Dim row = CurrentRow(m), table As DataTable = Nothing
            _boundTables.TryGetValue(m, table)
            If row IsNot Nothing AndAlso row.Row.Table IsNot table Then
                If table IsNot Nothing Then RemoveHandler table.RowChanged, AddressOf BoundTable_RowChanged
                AddHandler row.Row.Table.RowChanged, AddressOf BoundTable_RowChanged
                _boundTables(m) = row.Row.Table
            End If
            For Each b As Binding In DataBindings
                If ManagerOf(b) Is m Then _rowValues(b) = RowValue(b, m)
            Next
        End Sub
        Private Sub BoundList_Moved(sender As Object, e As EventArgs)
            If Not IsDisposed Then RememberRow(CType(sender, BindingManagerBase))
        End Sub
        Private Sub BoundList_ListChanged(sender As Object, e As ListChangedEventArgs)
            Dim m As BindingManagerBase = Nothing
            If IsDisposed OrElse Not _boundLists.TryGetValue(CType(sender, IBindingList), m) Then Return
            If e.ListChangedType <> ListChangedType.ItemChanged Then
                RememberRow(m)
            ElseIf e.NewIndex = m.Position Then
                ReadRow(m, False)
            End If
        End Sub
        Private Sub BoundTable_RowChanged(sender As Object, e As DataRowChangeEventArgs)
            If IsDisposed OrElse (e.Action <> DataRowAction.Commit AndAlso e.Action <> DataRowAction.Rollback) Then Return
            For Each p In _boundTables.ToArray()
                Dim row = CurrentRow(p.Key)
                If p.Value Is sender AndAlso row IsNot Nothing AndAlso row.Row Is e.Row Then ReadRow(p.Key, True)
            Next
        End Sub
        ''' Shows the current row's fields that changed since the editor last looked, or (all) every field the box does not show.
        Private Sub ReadRow(m As BindingManagerBase, all As Boolean)
            For Each b As Binding In DataBindings.Cast(Of Binding).ToArray()
                If ManagerOf(b) IsNot m Then Continue For
                Dim value = RowValue(b, m), was As Object = Nothing
                Dim changed = all OrElse (_rowValues.TryGetValue(b, was) AndAlso Not SameValue(was, value))
                _rowValues(b) = value
                Dim shown = TypeDescriptor.GetProperties(Me).Find(b.PropertyName, True)
                If changed AndAlso shown IsNot Nothing AndAlso Not SameValue(shown.GetValue(Me), value) Then b.ReadValue()
            Next
        End Sub
        Private Shared Function SameValue(a As Object, b As Object) As Boolean
            If Object.Equals(a, b) Then Return True
            Dim s = Function(v As Object) If(v Is DBNull.Value, "", Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
            Return s(a) = s(b)
        End Function
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then UnhookBoundLists()
            MyBase.Dispose(disposing)
        End Sub

        ''' The value. Setting it raises EditValueChanging (which may cancel) and EditValueChanged.
        <Bindable(True)> Public Overridable Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                SetEditValueCore(value, True)
            End Set
        End Property
        Public ReadOnly Property OldEditValue As Object
            Get
                Return _oldValue
            End Get
        End Property
        ''' Sets the value; refresh = False keeps the text the user is typing.
        Protected Function SetEditValueCore(value As Object, refresh As Boolean) As Boolean
            If Object.Equals(_value, value) Then
                If refresh Then UpdateDisplay()
                Return True
            End If
            Dim a As New ChangingEventArgs(_value, value)
            OnEditValueChanging(a)
            If a.Cancel Then
                UpdateDisplay()
                Return False
            End If
            _oldValue = _value
            _value = a.NewValue
            If refresh OrElse Not Object.Equals(value, a.NewValue) Then UpdateDisplay()
            OnEditValueChanged()
            Return True
        End Function
        Protected Overridable Sub OnEditValueChanging(e As ChangingEventArgs)
            If Properties.IsLoading Then Return
            Properties.RaiseEditValueChanging(Me, e)
            RaiseEvent EditValueChanging(Me, e)
        End Sub
        Protected Overridable Sub OnEditValueChanged()
            IsModified = True
            OnTextChanged(EventArgs.Empty)
            Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
        Protected Sub RaiseModified()
            Properties.RaiseModified(Me, EventArgs.Empty)
            RaiseEvent Modified(Me, EventArgs.Empty)
        End Sub

        ''' The text shown for the current value.
        Public Overridable Function GetDisplayText() As String
            Dim s = Properties.GetDisplayText(_value)
            Dim e As New CustomDisplayTextEventArgs(_value, s)
            RaiseEvent CustomDisplayText(Me, e)
            Return e.DisplayText
        End Function
        Public Function GetDisplayText(value As Object) As String
            Return Properties.GetDisplayText(value)
        End Function
        Private _shownText As String = ""
        ''' TextChanged is raised once each time the shown text changes.
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Dim s = If(ShownText(), "")
            If s = _shownText Then Return
            _shownText = s
            MyBase.OnTextChanged(e)
        End Sub
        Protected Overridable Function ShownText() As String
            Return MyBase.Text
        End Function
        ''' Shows the value in the hosted control.
        Public Overridable Sub UpdateDisplay()
            MyBase.Text = GetDisplayText()
        End Sub
        ''' Takes the text the user typed as the value (text editors).
        Protected Overridable Sub CommitText()
        End Sub

        <Bindable(True)> Public Overrides Property Text As String
            Get
                Return GetDisplayText()
            End Get
            Set(value As String)
                SetText(value)
            End Set
        End Property
        Protected Overridable Sub SetText(value As String)
            EditValue = value
        End Sub
        Public ReadOnly Property DisplayText As String
            Get
                Return GetDisplayText()
            End Get
        End Property
        Public Overridable Sub SelectAll()
        End Sub
        Public Overridable Sub DeselectAll()
        End Sub
        Public Overridable Sub Reset()
            EditValue = Nothing
        End Sub
        ''' <summary>
        ''' DoValidate only commits the typed text and returns True in every case here, without
        ''' raising Validating. In DevExpress it validates the editor and returns False when
        ''' validation fails.
        ''' </summary>
        Public Function DoValidate() As Boolean
            CommitText()
            Return True
        End Function
        ''' <summary>
        ''' The mode argument is ignored in this stub.
        ''' </summary>
        Public Function DoValidate(mode As Integer) As Boolean
            Return DoValidate()
        End Function
        Public Sub CancelUpdate()
        End Sub
        ''' <summary>
        ''' SendKey and SendMouse have empty bodies here, whereas DevExpress passes the key or mouse
        ''' event on to the editor.
        ''' </summary>
        Public Overridable Sub SendKey(e As KeyEventArgs)
        End Sub
        Public Overridable Sub SendMouse(e As MouseEventArgs)
        End Sub
        ''' <summary>
        ''' ShowToolTip and HideToolTip do nothing in this stub; DevExpress shows and hides the
        ''' editor's tooltip.
        ''' </summary>
        Public Sub ShowToolTip()
        End Sub
        Public Sub HideToolTip()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Properties.BeginInit()
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Properties.EndInit()
        End Sub
        Public Sub RefreshEditValue()
            UpdateDisplay()
        End Sub
        Public Sub ResetBackColorEx()
        End Sub
        Protected Friend Sub RaiseInvalidValue(e As InvalidValueExceptionEventArgs)
            RaiseEvent InvalidValue(Me, e)
        End Sub
        Protected Function RaiseParseEditValue(e As ConvertEditValueEventArgs) As Boolean
            Properties.RaiseParseEditValue(Me, e)
            RaiseEvent ParseEditValue(Me, e)
            Return e.Handled
        End Function
    End Class

    ''' A text editor: a TextBox that shows the display text and turns what is typed into EditValue.
    Partial Public Class TextEdit
        Inherits BaseEdit
        Protected ReadOnly MaskBox As TextBox
        Private _typing As Boolean
        Public Sub New()
            MaskBox = New TextBox With {.Dock = DockStyle.Fill, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
            Controls.Add(MaskBox)
            InnerControl = MaskBox
            AddHandler MaskBox.TextChanged, AddressOf MaskBox_TextChanged
            AddHandler MaskBox.KeyPress, AddressOf MaskBox_KeyPress
            AddHandler MaskBox.Enter, Sub() ShowEditText()
            AddHandler MaskBox.Leave, Sub()
                                          CommitText()
                                          UpdateDisplay()
                                      End Sub
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTextEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property
        Protected Overrides Sub ApplyProperties()
            If MaskBox Is Nothing Then Return
            Dim p = Properties
            ' A MaxLength of 0 gives the TextBox's 32767-character limit here, whereas DevExpress
            ' treats 0 as no limit.
            MaskBox.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
            MaskBox.CharacterCasing = p.CharacterCasing
            MaskBox.UseSystemPasswordChar = p.UseSystemPasswordChar
            MaskBox.PasswordChar = p.PasswordChar
            MaskBox.ReadOnly = p.ReadOnly OrElse Not TextEditable()
            Select Case p.Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : MaskBox.TextAlign = HorizontalAlignment.Center
                Case HorzAlignment.Far : MaskBox.TextAlign = HorizontalAlignment.Right
                Case HorzAlignment.Near : MaskBox.TextAlign = HorizontalAlignment.Left
                Case Else : MaskBox.TextAlign = If(p.IsNumericMask, HorizontalAlignment.Right, HorizontalAlignment.Left)
            End Select
        End Sub
        ''' False where the style or the editor does not let the user type.
        Protected Overridable Function TextEditable() As Boolean
            Return True
        End Function
        Public Property [ReadOnly] As Boolean
            Get
                Return Properties.ReadOnly
            End Get
            Set(value As Boolean)
                Properties.ReadOnly = value
            End Set
        End Property
        Public Overrides Sub UpdateDisplay()
            If MaskBox Is Nothing Then Return
            Dim s = If(MaskBox.Focused AndAlso TextEditable(), Properties.GetEditText(EditValue), GetDisplayText())
            SetBoxText(s)
            MyBase.OnTextChanged(EventArgs.Empty)
        End Sub
        Protected Overrides Function ShownText() As String
            Return If(MaskBox Is Nothing, "", MaskBox.Text)
        End Function
        Protected Sub SetBoxText(s As String)
            If MaskBox.Text = s Then Return
            Updating += 1
            Try
                MaskBox.Text = s
            Finally
                Updating -= 1
            End Try
        End Sub
        Private Sub ShowEditText()
            If TextEditable() AndAlso Not Properties.ReadOnly Then SetBoxText(Properties.GetEditText(EditValue))
        End Sub
        ''' The text typed so far (not yet a value for look-ups).
        Protected ReadOnly Property BoxText As String
            Get
                Return MaskBox.Text
            End Get
        End Property
        Private Sub MaskBox_TextChanged(sender As Object, e As EventArgs)
            If Updating > 0 Then Return
            _typing = True
            OnUserTextChanged(MaskBox.Text)
            OnTextChanged(EventArgs.Empty)
            RaiseModified()
        End Sub
        ''' The user typed: plain and numeric editors take the text as the value at once.
        Protected Overridable Sub OnUserTextChanged(text As String)
            Dim v = ParseText(text)
            If v IsNot NoValue Then SetEditValueCore(v, False)
        End Sub
        Protected Shared ReadOnly NoValue As New Object
        ''' Text to value: ParseEditValue handlers first, then the mask type decides.
        Protected Overridable Function ParseText(text As String) As Object
            Dim a As New ConvertEditValueEventArgs(text)
            If RaiseParseEditValue(a) Then Return a.Value
            Dim p = Properties
            If p.IsNumericMask Then
                If text.Trim() = "" Then Return If(p.AllowNullInput = DefaultBoolean.False, CObj(0D), Nothing)
                Dim d As Decimal
                If Decimal.TryParse(text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then Return d
                Return NoValue
            End If
            If p.IsDateMask Then
                If text.Trim() = "" Then Return Nothing
                Dim dt As Date
                If Date.TryParse(text, dt) Then Return dt
                Return NoValue
            End If
            Return text
        End Function
        Protected Overrides Sub CommitText()
            If Not _typing Then Return
            _typing = False
            If TextEditable() Then
                Dim v = ParseText(MaskBox.Text)
                If v IsNot NoValue Then SetEditValueCore(v, False)
            End If
        End Sub
        Private Sub MaskBox_KeyPress(sender As Object, e As KeyPressEventArgs)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            ' A numeric mask here only filters typed keys (digits, minus and the current culture's
            ' separators). Pasted text or text set in code is not checked, and no EditMask pattern
            ' is enforced as DevExpress masks do.
            If Properties.IsNumericMask AndAlso TextEditable() Then
                Dim nf = Globalization.CultureInfo.CurrentCulture.NumberFormat
                Dim ok = Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c OrElse nf.NumberDecimalSeparator.Contains(e.KeyChar) OrElse nf.NumberGroupSeparator.Contains(e.KeyChar)
                If Not ok Then e.Handled = True
            End If
        End Sub
        Protected Overrides Sub SetText(value As String)
            If TextEditable() Then
                Dim v = ParseText(If(value, ""))
                EditValue = If(v Is NoValue, value, v)
            Else
                EditValue = value
            End If
        End Sub
        Public Overrides Sub SelectAll()
            MaskBox.SelectAll()
        End Sub
        Public Overrides Sub DeselectAll()
            MaskBox.SelectionLength = 0
        End Sub
        Public Property SelectionStart As Integer
            Get
                Return MaskBox.SelectionStart
            End Get
            Set(value As Integer)
                MaskBox.SelectionStart = value
            End Set
        End Property
        Public Property SelectionLength As Integer
            Get
                Return MaskBox.SelectionLength
            End Get
            Set(value As Integer)
                MaskBox.SelectionLength = value
            End Set
        End Property
        Public Property SelectedText As String
            Get
                Return MaskBox.SelectedText
            End Get
            Set(value As String)
                MaskBox.SelectedText = value
            End Set
        End Property
        Public Sub [Select](start As Integer, length As Integer)
            MaskBox.Select(start, length)
        End Sub
        Public Sub ScrollToCaret()
            MaskBox.ScrollToCaret()
        End Sub
        Public Sub Copy()
            MaskBox.Copy()
        End Sub
        Public Sub Paste()
            MaskBox.Paste()
        End Sub
        Public Sub Cut()
            MaskBox.Cut()
        End Sub
        Public Sub Undo()
            MaskBox.Undo()
        End Sub
        Public Sub AppendText(text As String)
            Me.Text = Me.Text & text
        End Sub
        Public ReadOnly Property CanUndo As Boolean
            Get
                Return MaskBox.CanUndo
            End Get
        End Property
    End Class

    ''' A text editor with buttons beside the text; a click raises ButtonClick.
    Partial Public Class ButtonEdit
        Inherits TextEdit
        Private ReadOnly _buttonPanel As FlowLayoutPanel
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Public Sub New()
            _buttonPanel = New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False, .Margin = Padding.Empty, .Padding = Padding.Empty}
            Controls.Add(_buttonPanel)
            _buttonPanel.SendToBack()
            BuildButtons()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemButtonEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property
        Protected Overrides Function TextEditable() As Boolean
            Return Properties.TextEditStyle = TextEditStyles.Standard
        End Function
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If MaskBox IsNot Nothing Then MaskBox.Visible = Properties.TextEditStyle <> TextEditStyles.HideTextEditor
            BuildButtons()
        End Sub
        Private Sub BuildButtons()
            If _buttonPanel Is Nothing Then Return
            _buttonPanel.SuspendLayout()
            DisposeControls(_buttonPanel)
            For Each b In Properties.Buttons
                If Not b.Visible Then Continue For
                Dim btn As New Button With {.Text = ButtonText(b), .Tag = b, .Enabled = b.Enabled, .Margin = Padding.Empty, .Padding = Padding.Empty, .TabStop = False, .FlatStyle = FlatStyle.Flat, .Font = New Font(Control.DefaultFont.FontFamily, 7.0F),
                    .Width = If(b.Width > 0, b.Width, If(String.IsNullOrEmpty(b.Caption), 20, TextRenderer.MeasureText(b.Caption, Font).Width + 10)), .Height = 20}
                If b.Image IsNot Nothing Then btn.Image = b.Image : btn.Text = ""
                Dim eb = b
                AddHandler btn.Click, Sub() PressButton(eb)
                _buttonPanel.Controls.Add(btn)
            Next
            _buttonPanel.Visible = _buttonPanel.Controls.Count > 0
            _buttonPanel.ResumeLayout()
        End Sub
        ''' <summary>
        ''' Predefined button kinds show a short text character in this stub, where DevExpress
        ''' paints a glyph.
        ''' </summary>
        Private Shared Function ButtonText(b As EditorButton) As String
            If Not String.IsNullOrEmpty(b.Caption) Then Return b.Caption
            Select Case b.Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "v"
                Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "^"
                Case ButtonPredefines.Ellipsis : Return "..."
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "x"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.OK : Return "OK"
                Case ButtonPredefines.Search, ButtonPredefines.Zoom : Return "?"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "<"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return ">"
                Case Else : Return ""
            End Select
        End Function
        ''' A button was pressed: ButtonPressed and ButtonClick, on the editor and on its Properties.
        Public Sub PerformClick(button As EditorButton)
            PressButton(button)
        End Sub
        ''' <summary>
        ''' ButtonPressed and ButtonClick are raised together on the click here. In DevExpress,
        ''' ButtonPressed occurs when the button is pushed down and ButtonClick after it is
        ''' released.
        ''' </summary>
        Protected Overridable Sub PressButton(b As EditorButton)
            If Not Enabled OrElse Not b.Enabled Then Return
            b.RaiseClick()
            Dim e As New ButtonPressedEventArgs(b)
            Properties.RaiseButtonPressed(Me, e)
            RaiseEvent ButtonPressed(Me, e)
            Properties.RaiseButtonClick(Me, e)
            RaiseEvent ButtonClick(Me, e)
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            For Each b In Properties.Buttons
                If b.Shortcut IsNot Nothing AndAlso b.Shortcut.IsExist AndAlso b.Shortcut.Key = e.KeyData Then
                    PressButton(b) : e.Handled = True : Return
                End If
            Next
        End Sub
    End Class

    Partial Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            MaskBox.Multiline = True
            MaskBox.AcceptsReturn = True
            MaskBox.ScrollBars = ScrollBars.Vertical
            Size = New Size(100, 96)
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMemoEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If MaskBox Is Nothing Then Return
            MaskBox.Multiline = True
            MaskBox.WordWrap = Properties.WordWrap
            MaskBox.ScrollBars = Properties.ScrollBars
            MaskBox.AcceptsTab = Properties.AcceptsTab
            MaskBox.AcceptsReturn = Properties.AcceptsReturn
        End Sub
        Protected Overrides Function AllowEnterMove() As Boolean
            Return Not Properties.AcceptsReturn
        End Function
        Public Property Lines As String()
            Get
                Return MaskBox.Lines
            End Get
            Set(value As String())
                Text = String.Join(Environment.NewLine, value)
            End Set
        End Property
    End Class

    Partial Public Class HyperLinkEdit
        Inherits ButtonEdit
        ''' <summary>
        ''' OpenLink is never raised in this stub and a click opens no link, whereas DevExpress
        ''' HyperLinkEdit raises OpenLink and then starts the link.
        ''' </summary>
        Public Event OpenLink As EventHandler
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemHyperLinkEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemHyperLinkEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemHyperLinkEdit)
            End Get
        End Property
    End Class
End Namespace
