' Stand-in for DevExpress XtraEditors.Repository: the settings objects (Properties) of the editors.
' An editor's events are raised on its Properties too, so handlers attached to a repository item (grid column editors) run.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Repository
    Public Enum TimeEditStyle
        SpinButtons = 0
        TouchUI = 1
    End Enum
    Public Enum CalendarView
        [Default] = 0
        Classic = 1
        Vista = 2
        TouchUI = 3
        Fluent = 4
    End Enum

    Partial Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Private _readOnly As Boolean, _initLevel As Integer
        <Browsable(False)> Public Property OwnerEdit As BaseEdit
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property AutoHeight As Boolean = True
        Public Property AllowFocused As Boolean = True
        Public Property AllowMouseWheel As Boolean = True
        Public Property AllowHtmlDraw As DefaultBoolean = DefaultBoolean.Default
        Public Property BorderStyle As BorderStyles = BorderStyles.Default
        Public Property ExportMode As Integer
        Public Property AccessibleName As String
        Public Property ContextMenuStrip As ContextMenuStrip
        Public ReadOnly Property IsDesignMode As Boolean
            Get
                Return DesignMode
            End Get
        End Property
        ''' Tells the editor and its owner that a setting or the value changed.
        Protected Sub FireChanged()
            OnPropertiesChanged()
        End Sub
        Public Property ErrorImageOptions As New EditorButtonImageOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnPropertiesChanged()
            End Set
        End Property
        Public Sub New()
            AddHandler Appearance.Changed, Sub() OnPropertiesChanged()
        End Sub

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Modified As EventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler
        Public Event FormatEditValue As ConvertEditValueEventHandler
        Public Event ParseEditValue As ConvertEditValueEventHandler
        Public Event Validating As CancelEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseWheel As MouseEventHandler
        Public Event QueryProcessKey As QueryProcessKeyEventHandler
        Public Event PropertiesChanged As EventHandler

        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub
        Friend Sub RaiseEditValueChanging(sender As Object, e As ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub
        Friend Sub RaiseModified(sender As Object, e As EventArgs)
            RaiseEvent Modified(sender, e)
        End Sub
        Friend Sub RaiseCustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs)
            RaiseEvent CustomDisplayText(sender, e)
        End Sub
        Friend Sub RaiseFormatEditValue(sender As Object, e As ConvertEditValueEventArgs)
            RaiseEvent FormatEditValue(sender, e)
        End Sub
        Friend Sub RaiseParseEditValue(sender As Object, e As ConvertEditValueEventArgs)
            RaiseEvent ParseEditValue(sender, e)
        End Sub
        Friend Sub RaiseValidating(sender As Object, e As CancelEventArgs)
            RaiseEvent Validating(sender, e)
        End Sub
        Friend Sub RaiseKeyDown(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub
        Friend Sub RaiseKeyUp(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyUp(sender, e)
        End Sub
        Friend Sub RaiseKeyPress(sender As Object, e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub
        Friend Sub RaiseClick(sender As Object, e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub
        Friend Sub RaiseDoubleClick(sender As Object, e As EventArgs)
            RaiseEvent DoubleClick(sender, e)
        End Sub
        Friend Sub RaiseEnter(sender As Object, e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub
        Friend Sub RaiseLeave(sender As Object, e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub
        Friend Sub RaiseMouseDown(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseDown(sender, e)
        End Sub
        Friend Sub RaiseMouseUp(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseUp(sender, e)
        End Sub

        Protected Sub OnPropertiesChanged()
            If _initLevel > 0 Then Return
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
            If OwnerEdit IsNot Nothing Then OwnerEdit.OnPropertiesChanged()
        End Sub
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return _initLevel > 0
            End Get
        End Property
        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initLevel += 1
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            If _initLevel > 0 Then _initLevel -= 1
            OnPropertiesChanged()
        End Sub
        Public Sub BeginUpdate()
            _initLevel += 1
        End Sub
        Public Sub EndUpdate()
            If _initLevel > 0 Then _initLevel -= 1
            OnPropertiesChanged()
        End Sub
        Public Sub CancelUpdate()
            If _initLevel > 0 Then _initLevel -= 1
        End Sub

        ''' The editor class this item makes (grid cells create one to edit a value).
        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return "BaseEdit"
            End Get
        End Property
        Protected Overridable Function CreateEditorCore() As BaseEdit
            Return New TextEdit()
        End Function
        ''' An editor that uses this very item as its Properties, so handlers on the item receive its events.
        Public Function CreateEditor() As BaseEdit
            Dim ed = CreateEditorCore()
            ed.SetProperties(Me)
            Return ed
        End Function
        ''' The text shown for a value: format, then the CustomDisplayText handlers.
        Public Overridable Function GetDisplayText(editValue As Object) As String
            Return GetDisplayText(Nothing, editValue)
        End Function
        Public Overridable Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            Dim s = FormatValue(If(format, DisplayFormatCore()), editValue)
            Dim e As New CustomDisplayTextEventArgs(editValue, s)
            RaiseEvent CustomDisplayText(If(CObj(OwnerEdit), Me), e)
            Return e.DisplayText
        End Function
        Protected Overridable Function DisplayFormatCore() As FormatInfo
            Return Nothing
        End Function
        Protected Overridable Function FormatValue(format As FormatInfo, value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If format IsNot Nothing AndAlso Not format.IsEmpty() Then Return format.GetDisplayText(value)
            Return Convert.ToString(value)
        End Function
        Public Overridable Sub Assign(item As RepositoryItem)
            If item Is Nothing Then Return
            ' At this level only ReadOnly, AutoHeight, Tag and Appearance are copied, and Clone
            ' gets only these plus the subclass fields. Name, AllowFocused, BorderStyle and the
            ' other appearances are not copied. DevExpress's Assign copies the item's other
            ' settings as well.
            Me.ReadOnly = item.ReadOnly : AutoHeight = item.AutoHeight : Tag = item.Tag
            Appearance.Assign(item.Appearance)
        End Sub
        Public Overridable Function Clone() As Object
            Dim r = CType(Activator.CreateInstance(Me.GetType()), RepositoryItem)
            r.Assign(Me)
            Return r
        End Function
        ''' <summary>
        ''' Empty in this stub, so no button is added. In DevExpress, the button editors'
        ''' CreateDefaultButton adds the editor's default button.
        ''' </summary>
        Public Sub CreateDefaultButton()
        End Sub
    End Class

    Partial Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)
        Public Sub AddRange(items As RepositoryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Partial Public Class PersistentRepository
        Inherits Component
        Public ReadOnly Property Items As New RepositoryItemCollection
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Partial Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _maxLength As Integer, _casing As CharacterCasing, _pwd As Char, _sysPwd As Boolean
        Public ReadOnly Property Mask As New MaskProperties
        Public ReadOnly Property MaskSettings As New MaskSettings
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public Property NullText As String = ""
        Public Property NullValuePrompt As String = ""
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Public Property ShowNullValuePrompt As ShowNullValuePromptOptions
        Public Property ShowNullValuePromptWhenFocused As Boolean
        Public Property ValidateOnEnterKey As Boolean
        Public Property HideSelection As Boolean = True
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Public Property EditValueChangedDelay As Integer
        Public Property XlsxFormatString As String = ""
        Public Property AdvancedModeOptions As New TextEditAdvancedModeOptions
        Public Property UseAdvancedMode As DefaultBoolean
        Public Property ContextImageOptions As New EditorButtonImageOptions
        Public Property ContextImage As Image
        Public Property ContextImageAlignment As ContextImageAlignment
        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property CharacterCasing As CharacterCasing
            Get
                Return _casing
            End Get
            Set(value As CharacterCasing)
                _casing = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property PasswordChar As Char
            Get
                Return _pwd
            End Get
            Set(value As Char)
                _pwd = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _sysPwd
            End Get
            Set(value As Boolean)
                _sysPwd = value : OnPropertiesChanged()
            End Set
        End Property
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "TextEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New TextEdit()
        End Function
        Protected Overrides Function DisplayFormatCore() As FormatInfo
            If Not DisplayFormat.IsEmpty() Then Return DisplayFormat
            If Mask.UseMaskAsDisplayFormat AndAlso Not String.IsNullOrEmpty(Mask.EditMask) AndAlso Mask.MaskType <> MaskType.RegEx AndAlso Mask.MaskType <> MaskType.Simple AndAlso Mask.MaskType <> MaskType.Regular Then
                Return New FormatInfo With {.FormatType = If(Mask.MaskType = MaskType.Numeric, FormatType.Numeric, FormatType.DateTime), .FormatString = Mask.EditMask}
            End If
            Return Nothing
        End Function
        Protected Overrides Function FormatValue(format As FormatInfo, value As Object) As String
            If (value Is Nothing OrElse IsDBNull(value)) Then Return NullText
            Return MyBase.FormatValue(format, value)
        End Function
        ''' The text shown while the editor has focus.
        Public Overridable Function GetEditText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If Not EditFormat.IsEmpty() Then Return EditFormat.GetDisplayText(value)
            If (Mask.MaskType = MaskType.Numeric OrElse Mask.MaskType = MaskType.DateTime OrElse Mask.MaskType = MaskType.DateTimeAdvancingCaret) AndAlso Not String.IsNullOrEmpty(Mask.EditMask) Then
                Return New FormatInfo With {.FormatType = If(Mask.MaskType = MaskType.Numeric, FormatType.Numeric, FormatType.DateTime), .FormatString = Mask.EditMask}.GetDisplayText(value)
            End If
            Return GetDisplayText(value)
        End Function
        Public ReadOnly Property IsNumericMask As Boolean
            Get
                Return Mask.MaskType = MaskType.Numeric
            End Get
        End Property
        Public ReadOnly Property IsDateMask As Boolean
            Get
                Return Mask.MaskType = MaskType.DateTime OrElse Mask.MaskType = MaskType.DateTimeAdvancingCaret
            End Get
        End Property
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim t = TryCast(item, RepositoryItemTextEdit)
            If t Is Nothing Then Return
            MaxLength = t.MaxLength : CharacterCasing = t.CharacterCasing : NullText = t.NullText
            DisplayFormat.Assign(t.DisplayFormat) : EditFormat.Assign(t.EditFormat)
            Mask.MaskType = t.Mask.MaskType : Mask.EditMask = t.Mask.EditMask : Mask.UseMaskAsDisplayFormat = t.Mask.UseMaskAsDisplayFormat
        End Sub
    End Class

    Partial Public Class TextEditAdvancedModeOptions
        Public Property AllowCaretAnimation As DefaultBoolean
        Public Property AllowSelectionAnimation As DefaultBoolean
        Public Property Label As String
        Public Property SelectionColor As Color
    End Class

    Partial Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Private _wrap As Boolean = True
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property AcceptsReturn As Boolean = True
        Public Property AcceptsTab As Boolean
        Public Property LinesCount As Integer
        Public Property WordWrap As Boolean
            Get
                Return _wrap
            End Get
            Set(value As Boolean)
                _wrap = value : OnPropertiesChanged()
            End Set
        End Property
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "MemoEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New MemoEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _style As TextEditStyles, _defaults As Boolean
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property ButtonsStyle As BorderStyles = BorderStyles.Default
        Public Property ShowClearButton As Boolean
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value : OnPropertiesChanged()
            End Set
        End Property
        Public Sub New()
            Dim b = DefaultButton()
            If b IsNot Nothing Then Buttons.Add(b) : _defaults = True
            AddHandler Buttons.CollectionChanged, Sub() OnPropertiesChanged()
        End Sub
        Protected Overridable Function DefaultButton() As EditorButton
            Return New EditorButton(ButtonPredefines.Ellipsis)
        End Function
        ''' The designer adds the buttons between BeginInit and EndInit: the default one goes first.
        Public Overrides Sub BeginInit()
            If _defaults Then Buttons.Clear() : _defaults = False
            MyBase.BeginInit()
        End Sub
        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
        Friend Sub RaiseButtonPressed(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(sender, e)
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ButtonEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New ButtonEdit()
        End Function
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim b = TryCast(item, RepositoryItemButtonEdit)
            If b Is Nothing Then Return
            TextEditStyle = b.TextEditStyle : Buttons.Assign(b.Buttons) : _defaults = False
        End Sub
    End Class

    Partial Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Property AllowDropDownWhenReadOnly As DefaultBoolean = DefaultBoolean.Default
        Public Property PopupSizeable As Boolean = True
        Public Property ShowPopupShadow As Boolean = True
        Public Property ShowDropDown As ShowDropDown = ShowDropDown.SingleClick
        Public Property CloseOnOuterMouseClick As Boolean = True
        Public Property CloseUpKey As New KeyShortcut(Keys.F4)
        Public Property PopupFormSize As Size
        Public Property PopupFormMinSize As Size
        Public Property PopupResizeMode As ResizeMode
        Public Property PopupBorderStyle As PopupBorderStyles
        Public Property ActionButtonIndex As Integer
        Public Property ImmediatePopup As Boolean
        Public Property AppearanceDropDown As New AppearanceObject
        Public Event QueryPopUp As CancelEventHandler
        Public Event Popup As EventHandler
        Public Event QueryCloseUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As ClosedEventHandler
        Protected Overrides Function DefaultButton() As EditorButton
            Return New EditorButton(ButtonPredefines.Combo)
        End Function
        Friend Sub RaiseQueryPopUp(sender As Object, e As CancelEventArgs)
            RaiseEvent QueryPopUp(sender, e)
        End Sub
        Friend Sub RaisePopup(sender As Object, e As EventArgs)
            RaiseEvent Popup(sender, e)
        End Sub
        Friend Sub RaiseQueryCloseUp(sender As Object, e As CancelEventArgs)
            RaiseEvent QueryCloseUp(sender, e)
        End Sub
        Friend Sub RaiseCloseUp(sender As Object, e As CloseUpEventArgs)
            RaiseEvent CloseUp(sender, e)
        End Sub
        Friend Sub RaiseClosed(sender As Object, e As ClosedEventArgs)
            RaiseEvent Closed(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase
        Private _ds As Object, _display As String = "", _value As String = ""
        Public Property AcceptEditorTextAsNewValue As DefaultBoolean = DefaultBoolean.Default
        Public Property PopupWidth As Integer
        Public Property PopupWidthMode As PopupWidthMode
        Public Property BestFitMode As BestFitMode
        Public Property KeyMember As String = ""
        Public Property TextEditStyleDefault As TextEditStyles
        Public Event ProcessNewValue As ProcessNewValueEventHandler
        Public Event DataSourceChanged As EventHandler
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
                OnPropertiesChanged()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return _display
            End Get
            Set(value As String)
                _display = If(value, "") : OnPropertiesChanged()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return _value
            End Get
            Set(value As String)
                _value = If(value, "") : OnPropertiesChanged()
            End Set
        End Property
        Friend Sub RaiseProcessNewValue(sender As Object, e As ProcessNewValueEventArgs)
            RaiseEvent ProcessNewValue(sender, e)
        End Sub
        ''' The rows of the data source.
        Public Function GetRows() As IList
            Return LookUpHelper.ListOf(_ds)
        End Function
        ''' The rows the drop-down offers.
        Public Overridable Function PopupRows() As IList
            Return GetRows()
        End Function
        ''' The row whose value field equals the key (a DataRowView for tables), or Nothing.
        Public Function GetDataSourceRowByKeyValue(keyValue As Object) As Object
            If keyValue Is Nothing OrElse IsDBNull(keyValue) Then Return Nothing
            For Each r In GetRows()
                If LookUpHelper.ValuesEqual(LookUpHelper.FieldOf(r, ValueMember), keyValue) Then Return r
            Next
            Return Nothing
        End Function
        Public Function GetDataSourceRowByDisplayValue(displayValue As Object) As Object
            For Each r In GetRows()
                If LookUpHelper.ValuesEqual(LookUpHelper.FieldOf(r, DisplayMember), displayValue) Then Return r
            Next
            Return Nothing
        End Function
        Public Function GetDataSourceRowIndexByKeyValue(keyValue As Object) As Integer
            Dim l = GetRows()
            For i = 0 To l.Count - 1
                If LookUpHelper.ValuesEqual(LookUpHelper.FieldOf(l(i), ValueMember), keyValue) Then Return i
            Next
            Return -1
        End Function
        Public Function GetDataSourceRowByIndex(index As Integer) As Object
            Dim l = GetRows()
            Return If(index >= 0 AndAlso index < l.Count, l(index), Nothing)
        End Function
        Public Function GetDataSourceValue(fieldName As String, rowIndex As Integer) As Object
            Return LookUpHelper.FieldOf(GetDataSourceRowByIndex(rowIndex), fieldName)
        End Function
        Public Function GetDataSourceValue(fieldName As String, keyValue As Object, dummy As Boolean) As Object
            Return LookUpHelper.FieldOf(GetDataSourceRowByKeyValue(keyValue), fieldName)
        End Function
        Public Function GetKeyValue(rowIndex As Integer) As Object
            Return LookUpHelper.FieldOf(GetDataSourceRowByIndex(rowIndex), ValueMember)
        End Function
        Public Function GetKeyValueByDisplayText(displayText As String) As Object
            Return GetKeyValueByDisplayValue(displayText)
        End Function
        Public Function GetKeyValueByDisplayValue(displayValue As Object) As Object
            Dim r = GetDataSourceRowByDisplayValue(displayValue)
            Return If(r Is Nothing, Nothing, LookUpHelper.FieldOf(r, ValueMember))
        End Function
        Public Function GetDisplayValueByKeyValue(keyValue As Object) As Object
            Dim r = GetDataSourceRowByKeyValue(keyValue)
            Return If(r Is Nothing, Nothing, LookUpHelper.FieldOf(r, DisplayMember))
        End Function
        Public Function GetDisplayTextByKeyValue(keyValue As Object) As String
            Return GetDisplayText(keyValue)
        End Function
        Protected Overrides Function FormatValue(format As FormatInfo, value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Dim r = GetDataSourceRowByKeyValue(value)
            If r Is Nothing Then
                If _ds Is Nothing OrElse String.IsNullOrEmpty(ValueMember) Then Return MyBase.FormatValue(format, value)
                Return If(AcceptEditorTextAsNewValue = DefaultBoolean.True, Convert.ToString(value), NullText)
            End If
            Return MyBase.FormatValue(format, LookUpHelper.FieldOf(r, If(String.IsNullOrEmpty(DisplayMember), ValueMember, DisplayMember)))
        End Function
        ''' Field names, captions and widths the drop-down list shows.
        Public Overridable Function PopupColumns() As List(Of LookUpColumnInfo)
            Dim l As New List(Of LookUpColumnInfo)
            For Each f In LookUpHelper.FieldNames(_ds)
                l.Add(New LookUpColumnInfo(f))
            Next
            Return l
        End Function
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim b = TryCast(item, RepositoryItemLookUpEditBase)
            If b Is Nothing Then Return
            DataSource = b.DataSource : DisplayMember = b.DisplayMember : ValueMember = b.ValueMember
        End Sub
    End Class

    Partial Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property DropDownRows As Integer = 7
        Public Property DropDownItemHeight As Integer
        Public Property UseDropDownRowsAsMaxCount As Boolean
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property ShowLines As Boolean = True
        Public Property SearchMode As SearchMode = SearchMode.AutoComplete
        Public Property CaseSensitiveSearch As Boolean
        Public Property AutoSearchColumnIndex As Integer
        Public Property SortColumnIndex As Integer
        Public Property HighlightedItemStyle As HighlightStyle
        Public Property HotTrackItems As Boolean = True
        Public Property HeaderClickMode As Integer
        Public Property ThrowExceptionOnInvalidLookUpEditValueType As Boolean
        Public Property AppearanceDropDownHeader As New AppearanceObject
        Public Property PopupFilterMode As Integer
        Public Property AllowNullInputAlways As Boolean
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "LookUpEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New LookUpEdit()
        End Function
        Public Sub PopulateColumns()
            Columns.Clear()
            For Each f In LookUpHelper.FieldNames(DataSource)
                Columns.Add(New LookUpColumnInfo(f))
            Next
        End Sub
        Public Sub ForceInitialize()
        End Sub
        Public Enum ActivationMode
            None = 0
            Immediate = 1
        End Enum
        Public Sub ActivateDataSource(mode As ActivationMode)
        End Sub
        Public Overrides Function PopupColumns() As List(Of LookUpColumnInfo)
            If Columns.Count = 0 Then Return MyBase.PopupColumns()
            Return Columns.Where(Function(c) c.Visible).ToList()
        End Function
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim b = TryCast(item, RepositoryItemLookUpEdit)
            If b Is Nothing Then Return
            Columns.Clear()
            For Each c In b.Columns
                Columns.Add(c)
            Next
        End Sub
    End Class

    ''' Look-ups whose drop-down is a grid view (the grid stand-in's GridView).
    Partial Public Class RepositoryItemGridLookUpEditBase
        Inherits RepositoryItemLookUpEditBase
        Private _view As Object
        Public Property ShowFooter As Boolean = True
        Public Property AutoComplete As Boolean
        Public Property ImmediatePopupForm As Boolean
        Public Property PopupFilterMode As Integer
        Public Property ViewType As Integer
        Public Property PopupView As Object
            Get
                If _view Is Nothing Then _view = CreateViewInstance()
                Return _view
            End Get
            Set(value As Object)
                _view = value
            End Set
        End Property
        Public Function GetRowByKeyValue(keyValue As Object) As Object
            Return GetDataSourceRowByKeyValue(keyValue)
        End Function
        Protected Overridable Function CreateViewInstance() As Object
            Return New XtraGrid.Views.Grid.GridView()
        End Function
        ''' The source rows that pass the view's active filter (a DataView row filter over the table).
        Public Overrides Function PopupRows() As IList
            Dim rows = GetRows()
            Dim filter As String = ""
            Try
                Dim v As Object = PopupView
                If CBool(v.ActiveFilterEnabled) Then filter = CStr(v.ActiveFilterString)
            Catch ex As Exception
                filter = ""
            End Try
            Dim dv = TryCast(rows, DataView)
            If String.IsNullOrEmpty(filter) OrElse dv Is Nothing Then Return rows
            Try
                Dim f As New DataView(dv.Table) With {.Sort = dv.Sort}
                f.RowFilter = If(String.IsNullOrEmpty(dv.RowFilter), filter, "(" & dv.RowFilter & ") And (" & filter & ")")
                Return f
            Catch ex As Exception
                Return rows
            End Try
        End Function
        ''' Visible columns of the view (field name, caption, width), or every field of the source.
        Public Overrides Function PopupColumns() As List(Of LookUpColumnInfo)
            Dim l As New List(Of LookUpColumnInfo)
            Try
                Dim v As Object = PopupView
                Dim cols As Object = v.Columns
                Dim tmp As New List(Of Tuple(Of Integer, LookUpColumnInfo))
                For Each c As Object In cols
                    If CBool(c.Visible) Then
                        Dim info As New LookUpColumnInfo(CStr(c.FieldName), CStr(c.Caption), CInt(c.Width))
                        Try
                            info.FormatType = CType(CInt(c.DisplayFormat.FormatType), FormatType)
                            info.FormatString = CStr(c.DisplayFormat.FormatString)
                        Catch ex As Exception
                        End Try
                        If String.IsNullOrEmpty(info.Caption) Then info.Caption = info.FieldName
                        tmp.Add(Tuple.Create(CInt(c.VisibleIndex), info))
                    End If
                Next
                l.AddRange(tmp.OrderBy(Function(t) If(t.Item1 < 0, Integer.MaxValue, t.Item1)).Select(Function(t) t.Item2))
            Catch ex As Exception
                l.Clear()
            End Try
            If l.Count = 0 Then Return MyBase.PopupColumns()
            Return l
        End Function
    End Class

    Partial Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemGridLookUpEditBase
        Public Property View As XtraGrid.Views.Grid.GridView
            Get
                Return CType(PopupView, XtraGrid.Views.Grid.GridView)
            End Get
            Set(value As XtraGrid.Views.Grid.GridView)
                PopupView = value
            End Set
        End Property
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "GridLookUpEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New GridLookUpEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemGridLookUpEditBase
        Public Property ShowAddNewButton As Boolean
        Public Property ShowClearButton As Boolean = True
        Public Property PopupFindMode As Integer
        Public Property SearchMode As Integer
        Public Property View As XtraGrid.Views.Grid.GridView
            Get
                Return CType(PopupView, XtraGrid.Views.Grid.GridView)
            End Get
            Set(value As XtraGrid.Views.Grid.GridView)
                PopupView = value
            End Set
        End Property
        Public Event AddNewValue As EventHandler
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "SearchLookUpEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New SearchLookUpEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property DropDownRows As Integer = 7
        Public Property Sorted As Boolean
        Public Property CycleOnDblClick As Boolean = True
        Public Property HotTrackItems As Boolean = True
        Public Property UseCtrlScroll As Boolean
        Public Property AutoComplete As Boolean = True
        Public Property CaseSensitiveSearch As Boolean
        Public Property DropDownItemHeight As Integer
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler
        Public Event DrawItem As EventHandler
        Friend Sub RaiseSelectedIndexChanged(sender As Object, e As EventArgs)
            RaiseEvent SelectedIndexChanged(sender, e)
            RaiseEvent SelectedValueChanged(sender, e)
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ComboBoxEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New ComboBoxEdit()
        End Function
        Public Overridable Function ItemValue(item As Object) As Object
            Return item
        End Function
        Public Overridable Function ItemText(item As Object) As String
            Return Convert.ToString(item)
        End Function
        Public Function IndexOfValue(value As Object) As Integer
            For i = 0 To Items.Count - 1
                If LookUpHelper.ValuesEqual(ItemValue(Items(i)), value) Then Return i
            Next
            Return -1
        End Function
        Protected Overrides Function FormatValue(format As FormatInfo, value As Object) As String
            Dim i = IndexOfValue(value)
            If i >= 0 AndAlso Not TypeOf Me Is RepositoryItemMRUEdit Then Return ItemText(Items(i))
            Return MyBase.FormatValue(format, value)
        End Function
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim b = TryCast(item, RepositoryItemComboBox)
            If b Is Nothing Then Return
            Items.Clear()
            For Each i In b.Items
                Items.Add(i)
            Next
        End Sub
    End Class

    Partial Public Class RepositoryItemMRUEdit
        Inherits RepositoryItemComboBox
    End Class

    Partial Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Property GlyphAlignment As HorzAlignment
        Public Overloads Sub AddEnum(enumType As Type)
            For Each v In [Enum].GetValues(enumType)
                Items.Add(New ImageComboBoxItem(v.ToString(), v))
            Next
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ImageComboBoxEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New ImageComboBoxEdit()
        End Function
        Public Overrides Function ItemValue(item As Object) As Object
            Dim i = TryCast(item, ImageComboBoxItem)
            Return If(i Is Nothing, item, i.Value)
        End Function
        Public Overrides Function ItemText(item As Object) As String
            Dim i = TryCast(item, ImageComboBoxItem)
            Return If(i Is Nothing, Convert.ToString(item), i.Description)
        End Function
    End Class

    Partial Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase
        Private _ds As Object
        Public ReadOnly Property Items As New CheckedListBoxItemCollection
        Private _displayMember As String = "", _valueMember As String = ""
        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "") : SyncItems() : OnPropertiesChanged()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "") : SyncItems() : OnPropertiesChanged()
            End Set
        End Property
        Public Property SeparatorChar As Char = ","c
        Public Property SelectAllItemVisible As Boolean = True
        Public Property SelectAllItemCaption As String = "(Select All)"
        Public Property ShowButtons As Boolean = True
        Public Property DropDownRows As Integer = 7
        Public Property IncrementalSearch As Boolean
        Public Property EditValueType As EditValueTypeCollection
        Public Property AllowMultiSelect As Boolean
        Public Property ForceUpdateEditValue As DefaultBoolean
        Public Event ItemCheck As EventHandler
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value : SyncItems() : OnPropertiesChanged()
            End Set
        End Property
        ''' Rebuilds the items from the data source, keeping the checks of values still there.
        Public Sub SyncItems()
            If _ds Is Nothing Then Return
            Dim was As New List(Of Object)
            For Each i In Items
                If i.Checked Then was.Add(i.Value)
            Next
            Items.Clear()
            For Each r In LookUpHelper.ListOf(_ds)
                Dim v = LookUpHelper.FieldOf(r, ValueMember)
                Dim d = Convert.ToString(LookUpHelper.FieldOf(r, If(String.IsNullOrEmpty(DisplayMember), ValueMember, DisplayMember)))
                Dim item As New CheckedListBoxItem(v, d)
                item.Checked = was.Any(Function(x) LookUpHelper.ValuesEqual(x, v))
                Items.Add(item)
            Next
        End Sub
        Public Function GetCheckedItems() As Object
            Dim l As New List(Of String)
            For Each i In Items
                If i.Checked Then l.Add(Convert.ToString(i.Value))
            Next
            Return String.Join(SeparatorChar & " ", l)
        End Function
        Public Function GetCheckedValues() As List(Of Object)
            Return Items.Where(Function(i) i.Checked).Select(Function(i) i.Value).ToList()
        End Function
        Friend Sub RaiseItemCheck(sender As Object, e As EventArgs)
            RaiseEvent ItemCheck(sender, e)
        End Sub
        Protected Overrides Function FormatValue(format As FormatInfo, value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return NullText
            Dim parts = Convert.ToString(value).Split(SeparatorChar).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList()
            Dim texts As New List(Of String)
            For Each p In parts
                Dim it = Items.FirstOrDefault(Function(i) LookUpHelper.ValuesEqual(i.Value, p))
                texts.Add(If(it Is Nothing, p, it.ToString()))
            Next
            Return String.Join(SeparatorChar & " ", texts)
        End Function
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "CheckedComboBoxEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New CheckedComboBoxEdit()
        End Function
    End Class

    Partial Public Class CheckedListBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of CheckedListBoxItem)
        Public Overloads Sub Add(value As Object, isChecked As Boolean)
            Add(New CheckedListBoxItem(value, isChecked))
        End Sub
        Public Overloads Sub Add(value As Object, description As String)
            Add(New CheckedListBoxItem(value, description))
        End Sub
        Public Overloads Sub Add(value As Object, description As String, checkState As CheckState, enabled As Boolean)
            Add(New CheckedListBoxItem(value, description, checkState) With {.Enabled = enabled})
        End Sub
        Public Overloads Sub Add(value As Object)
            Add(New CheckedListBoxItem(value))
        End Sub
        Public Sub AddRange(items As CheckedListBoxItem())
            For Each i In items
                Add(i)
            Next
        End Sub
        ''' <summary>
        ''' BeginUpdate and EndUpdate do nothing in this stub. DevExpress holds back the
        ''' collection's change notifications between the two calls.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
        Default Public Overloads ReadOnly Property Item(itemValue As Object, dummy As Boolean) As CheckedListBoxItem
            Get
                Return Me.FirstOrDefault(Function(i) LookUpHelper.ValuesEqual(i.Value, itemValue))
            End Get
        End Property
    End Class

    Partial Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Public Property MinValue As Date = Date.MinValue
        Public Property MaxValue As Date = Date.MaxValue
        Public Property NullDate As Object
        Public Property ShowToday As Boolean = True
        Public Property ShowClear As Boolean = True
        Public Property ShowOk As DefaultBoolean
        Public Property ShowWeekNumbers As Boolean
        Public Property VistaDisplayMode As DefaultBoolean
        Public Property VistaEditTime As DefaultBoolean
        Public Property VistaCalendarViewStyle As VistaCalendarViewStyle = VistaCalendarViewStyle.Default
        Public Property CalendarView As CalendarView
        Public Property CalendarTimeEditing As DefaultBoolean
        Public Property CalendarDateEditing As Boolean = True
        Public Property HighlightTodayCell As DefaultBoolean
        Public Property FirstDayOfWeek As DayOfWeek
        Public Property DateOnError As Integer
        Public Property HighlightHolidays As Boolean
        Public Property WeekNumberRule As Integer
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public Event DrawItem As EventHandler
        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime : DisplayFormat.FormatString = "d"
            EditFormat.FormatType = FormatType.DateTime : EditFormat.FormatString = "d"
            Mask.MaskType = MaskType.DateTime : Mask.EditMask = "d"
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "DateEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New DateEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
        Public Property TimeEditStyle As TimeEditStyle
        Public Property SpinStyle As SpinStyles
        Public Property ShowMeridian As Boolean
        Public Property TimeFormat As Integer
        Public Property HourFormat As Integer
        Public Property MinValue As Date = Date.MinValue
        Public Property MaxValue As Date = Date.MaxValue
        Public Property TouchUIMinuteIncrement As Integer = 1
        Public Property TouchUISecondIncrement As Integer = 1
        Public Property ShowOk As DefaultBoolean
        Public Property ShowCancel As DefaultBoolean
        Public Property AllowDropDownWhenReadOnly As DefaultBoolean
        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime : DisplayFormat.FormatString = "T"
            EditFormat.FormatType = FormatType.DateTime : EditFormat.FormatString = "T"
            Mask.MaskType = MaskType.DateTime : Mask.EditMask = "T"
        End Sub
        Protected Overrides Function DefaultButton() As EditorButton
            Return New EditorButton(ButtonPredefines.Combo)
        End Function
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "TimeEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New TimeEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property Increment As Decimal = 1D
        Public Property IsFloatValue As Boolean = True
        Public Property SpinStyle As SpinStyles
        Public Property AllowNullInputSpin As Boolean
        Public Event Spin As SpinEventHandler
        Public Sub New()
            Mask.MaskType = MaskType.Numeric
        End Sub
        ''' <summary>
        ''' With no default button, Buttons starts empty here. A DevExpress spin editor shows its
        ''' spin buttons.
        ''' </summary>
        Protected Overrides Function DefaultButton() As EditorButton
            Return Nothing
        End Function
        Friend Sub RaiseSpin(sender As Object, e As SpinEventArgs)
            RaiseEvent Spin(sender, e)
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "SpinEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New SpinEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
        Public Property Precision As Integer = 6
        Public Property ShowCloseButton As Boolean
        Public Property IsFloatValue As Boolean = True
        Public Sub New()
            Mask.MaskType = MaskType.Numeric
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "CalcEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New CalcEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property AllowGrayed As Boolean
        Public Property CheckStyle As CheckStyles
        Public Property GlyphAlignment As HorzAlignment
        Public Property GlyphVAlignment As VertAlignment
        Public Property NullStyle As Integer
        Public Property RadioGroupIndex As Integer = -1
        Public Property FullFocusRect As Boolean
        Public Property AutoWidth As Boolean
        Public Property DisplayValueChecked As String = ""
        Public Property DisplayValueUnchecked As String = ""
        Public Property DisplayValueGrayed As String = ""
        Public Property PictureChecked As Image
        Public Property PictureUnchecked As Image
        Public Property ImageOptions As New EditorButtonImageOptions
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler
        Public Event QueryCheckStateByValue As EventHandler
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : OnPropertiesChanged()
            End Set
        End Property
        Friend Sub RaiseCheckedChanged(sender As Object, e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
            RaiseEvent CheckStateChanged(sender, e)
        End Sub
        ''' Checked, unchecked or grayed for a value.
        Public Function CheckStateOf(value As Object) As CheckState
            If LookUpHelper.ValuesEqual(value, ValueChecked) Then Return CheckState.Checked
            If LookUpHelper.ValuesEqual(value, ValueUnchecked) Then Return CheckState.Unchecked
            If value Is Nothing OrElse IsDBNull(value) Then Return If(AllowGrayed, CheckState.Indeterminate, CheckState.Unchecked)
            If TypeOf value Is Boolean Then Return If(CBool(value), CheckState.Checked, CheckState.Unchecked)
            If IsNumeric(value) AndAlso TypeOf ValueChecked Is Boolean Then Return If(CDec(value) <> 0, CheckState.Checked, CheckState.Unchecked)
            Return If(AllowGrayed, CheckState.Indeterminate, CheckState.Unchecked)
        End Function
        Public Function ValueOf(state As CheckState) As Object
            Select Case state
                Case CheckState.Checked : Return ValueChecked
                Case CheckState.Unchecked : Return ValueUnchecked
                Case Else : Return ValueGrayed
            End Select
        End Function
        Protected Overrides Function FormatValue(format As FormatInfo, value As Object) As String
            Select Case CheckStateOf(value)
                Case CheckState.Checked : Return DisplayValueChecked
                Case CheckState.Unchecked : Return DisplayValueUnchecked
                Case Else : Return DisplayValueGrayed
            End Select
        End Function
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "CheckEdit"
            End Get
        End Property
        Public Function CreateViewInfo() As ViewInfo.CheckEditViewInfo
            Return New ViewInfo.CheckEditViewInfo(Me)
        End Function
        Public Function CreatePainter() As Drawing.CheckEditPainter
            Return New Drawing.CheckEditPainter()
        End Function
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New CheckEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItemCheckEdit
        Public Property OnText As String = "On"
        Public Property OffText As String = "Off"
        Public Property ShowText As Boolean = True
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ToggleSwitch"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New ToggleSwitch()
        End Function
    End Class

    Partial Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
        Public Property ItemsLayout As RadioGroupItemsLayout
        Public Property ItemHorzAlignment As RadioItemHorzAlignment
        Public Property GlyphAlignment As HorzAlignment
        Public Property EnableFocusRect As Boolean
        Public Property AllowAsyncSelection As Boolean
        Public Property ColumnIndent As Integer
        Public Property ItemVertAlignment As Integer
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            AddHandler Items.CollectionChanged, Sub() OnPropertiesChanged()
        End Sub
        Friend Sub RaiseSelectedIndexChanged(sender As Object, e As EventArgs)
            RaiseEvent SelectedIndexChanged(sender, e)
        End Sub
        Protected Overrides Function FormatValue(format As FormatInfo, value As Object) As String
            Dim i = Items.GetItemIndexByValue(value)
            Return If(i >= 0, Items(i).Description, MyBase.FormatValue(format, value))
        End Function
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "RadioGroup"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New RadioGroup()
        End Function
    End Class

    Partial Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Public Property SizeMode As PictureSizeMode
        Public Property ShowMenu As Boolean = True
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility
        Public Property ShowEditMenuItem As DefaultBoolean
        Public Property ShowZoomSubMenu As DefaultBoolean
        Public Property AllowZoom As DefaultBoolean
        Public Property AllowScrollViaMouseDrag As Boolean
        Public Property PictureAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property PictureStoreMode As PictureStoreMode
        Public Property NullText As String = ""
        Public Property ZoomAccelerationFactor As Double = 1
        Public Property ZoomPercent As Double = 100
        Public Property ZoomingOperationMode As Integer
        Public Property CustomHeight As Integer
        Public Property PictureInterpolationMode As Drawing2D.InterpolationMode
        Public Property ShowScrollBars As Boolean
        Public Property OptionsMask As Object
        Public Event ImageChanged As EventHandler
        Friend Sub RaiseImageChanged(sender As Object, e As EventArgs)
            RaiseEvent ImageChanged(sender, e)
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "PictureEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New PictureEdit()
        End Function
        Protected Overrides Function FormatValue(format As FormatInfo, value As Object) As String
            Return ""
        End Function
    End Class

    Partial Public Class RepositoryItemImageEdit
        Inherits RepositoryItemPopupBase
        ''' <summary>
        ''' This class keeps the inherited EditorTypeName "ButtonEdit" and the inherited editor, so
        ''' CreateEditor gives a ButtonEdit. In DevExpress it reports "ImageEdit" and creates an
        ''' ImageEdit.
        ''' </summary>
        Public Property SizeMode As PictureSizeMode
    End Class

    Partial Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property [Step] As Integer = 10
        Public Property ShowTitle As Boolean
        Public Property PercentView As Boolean = True
        Public Property ProgressViewStyle As Integer
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property ProgressKind As Integer
        Public Property DisplayFormat As New FormatInfo
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ProgressBarControl"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New ProgressBarControl()
        End Function
    End Class

    Partial Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItemProgressBar
        ''' <summary>
        ''' EditorTypeName stays "ProgressBarControl" and CreateEditor gives a ProgressBarControl.
        ''' In DevExpress this item reports "MarqueeProgressBarControl".
        ''' </summary>
        Public Property MarqueeAnimationSpeed As Integer = 100
        Public Property Stopped As Boolean
    End Class

    Partial Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit
        ''' <summary>
        ''' This class keeps the inherited EditorTypeName "ButtonEdit" and the inherited editor, so
        ''' CreateEditor gives a ButtonEdit. In DevExpress it reports "HyperLinkEdit" and creates a
        ''' HyperLinkEdit.
        ''' </summary>
        Public Property SingleClick As Boolean
        Public Property Caption As String = ""
        Public Property LinkColor As Color
        Public Event OpenLink As EventHandler
        Protected Overrides Function DefaultButton() As EditorButton
            Return Nothing
        End Function
    End Class

    Partial Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        ''' <summary>
        ''' With no override here, EditorTypeName is the base "BaseEdit" and CreateEditor gives a
        ''' TextEdit. In DevExpress this item reports "TrackBarControl" and creates a
        ''' TrackBarControl.
        ''' </summary>
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 10
        Public Property SmallChange As Integer = 1
        Public Property LargeChange As Integer = 5
        Public Property TickFrequency As Integer = 1
        Public Property ShowValueToolTip As Boolean
    End Class

    Partial Public Class RepositoryItemZoomTrackBar
        Inherits RepositoryItemTrackBar
    End Class

    Partial Public Class RepositoryItemRichTextEdit
        Inherits RepositoryItem
        ''' <summary>
        ''' With no override here, EditorTypeName is the base "BaseEdit" and CreateEditor gives a
        ''' TextEdit. In DevExpress this item reports "RichTextEdit".
        ''' </summary>
        Public Property DocumentFormat As Integer
    End Class

    Partial Public Class RepositoryItemColorEdit
        Inherits RepositoryItemPopupBase
        ''' <summary>
        ''' This class keeps the inherited EditorTypeName "ButtonEdit" and the inherited editor, so
        ''' CreateEditor gives a ButtonEdit. In DevExpress it reports "ColorEdit" and creates a
        ''' ColorEdit.
        ''' </summary>
        Public Property StoreColorAsInteger As Boolean
        Public Property ShowSystemColors As Boolean = True
        Public Property ShowWebColors As Boolean = True
        Public Property ColorAlignment As HorzAlignment
    End Class

    Partial Public Class RepositoryItemColorPickEdit
        Inherits RepositoryItemColorEdit
    End Class

    Partial Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemPopupBase
        Public Property PopupControl As PopupContainerControl
        Public Property CloseOnLostFocus As Boolean = True
        Public Property ShowPopupCloseButton As Boolean = True
        Public Event QueryResultValue As EventHandler
        Public Event QueryDisplayText As EventHandler
        ''' <summary>
        ''' CreateEditor gives a PopupContainerEdit, but EditorTypeName stays the inherited
        ''' "ButtonEdit". In DevExpress it reports "PopupContainerEdit".
        ''' </summary>
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New PopupContainerEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemBreadCrumbEdit
        Inherits RepositoryItemPopupBase
    End Class

    Partial Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
    End Class
End Namespace
