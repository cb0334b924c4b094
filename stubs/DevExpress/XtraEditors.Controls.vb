' Stand-in for DevExpress XtraEditors.Controls: editor buttons, look-up columns, radio items, event args and enums.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Glyph = 0
        Close = 1
        Right = 2
        Left = 3
        Up = 4
        Down = 5
        Ellipsis = 6
        Combo = 7
        DropDown = 8
        Plus = 9
        Minus = 10
        Redo = 11
        Undo = 12
        Delete = 13
        OK = 14
        SpinUp = 15
        SpinDown = 16
        SpinLeft = 17
        SpinRight = 18
        Separator = 19
        Clear = 20
        Search = 21
        Zoom = 22
        Help = 23
        Gear = 24
        OpenText = 25
        [Default] = 26
        Auto = 27
    End Enum
    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum
    Public Enum BorderStyles
        NoBorder = 0
        Simple = 1
        Flat = 2
        HotFlat = 3
        UltraFlat = 4
        Style3D = 5
        Office2003 = 6
        [Default] = 7
    End Enum
    Public Enum PictureSizeMode
        Clip = 0
        Stretch = 1
        Zoom = 2
        StretchHorizontal = 3
        StretchVertical = 4
        Squeeze = 5
    End Enum
    Public Enum CheckStyles
        Standard = 0
        Radio = 1
        Style1 = 2
        UserDefined = 3
        Style2 = 4
    End Enum
    Public Enum SpinStyles
        Vertical = 0
        Horizontal = 1
    End Enum
    Public Enum CameraMenuItemVisibility
        Auto = 0
        Always = 1
        Never = 2
    End Enum
    Public Enum ExceptionMode
        DisplayError = 0
        ThrowException = 1
        NoAction = 2
        Ignore = 3
    End Enum
    Public Enum SearchMode
        OnlyInPopup = 0
        AutoComplete = 1
        AutoFilter = 2
        AutoSearch = 3
    End Enum
    Public Enum BestFitMode
        None = 0
        BestFit = 1
        BestFitResizePopup = 2
    End Enum
    Public Enum HighlightStyle
        [Default] = 0
        Standard = 1
        Skinned = 2
    End Enum

    Partial Public Class EditorButtonImageOptions
        Public Property Image As Image
        Public Property SvgImage As Object
        Public Property SvgImageSize As Size
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Property Location As ImageLocation
        Public Property ImageToTextAlignment As ImageAlignToText
    End Class

    Partial Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property ToolTipAnchor As ToolTipAnchor
        Public Property SuperTip As SuperToolTip
        Public Property Shortcut As KeyShortcut = KeyShortcut.Empty
        Public Property Image As Image
        Public Property ImageLocation As ImageLocation
        Public Property ImageAlignment As HorzAlignment
        Public Property EnableImageTransparency As Boolean
        Public Property IsDefaultButton As Boolean
        Public Property Appearance As New SerializableAppearanceObject
        Public Property AppearanceHovered As New SerializableAppearanceObject
        Public Property AppearancePressed As New SerializableAppearanceObject
        Public Property AppearanceDisabled As New SerializableAppearanceObject
        Public ReadOnly Property ImageOptions As New EditorButtonImageOptions
        Public Property Collection As EditorButtonCollection
        Public Event Click As EventHandler
        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        Public Sub New()
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String)
            Me.Kind = kind : Me.Caption = caption
        End Sub
        ''' <summary>
        ''' This overload ignores the toolTipAnchor argument, so ToolTipAnchor keeps its default
        ''' value; the DevExpress constructor stores the anchor it is given.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind : Me.Caption = caption : Me.Width = width : Me.Enabled = enabled : Me.Visible = visible : Me.IsLeft = isLeft
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageLocation As ImageLocation, image As Image)
            Me.Kind = kind : Me.Caption = caption : Me.Width = width : Me.Enabled = enabled : Me.Visible = visible : Me.IsLeft = isLeft : Me.ImageLocation = imageLocation : Me.Image = image
            ImageOptions.Image = image : ImageOptions.Location = imageLocation
        End Sub
        ' The designer's long form: kind, caption, width, enabled, visible, isLeft, image options, shortcut, four appearances, tooltip, tag, supertip, tooltip anchor.
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut, appearance As SerializableAppearanceObject, appearanceHovered As SerializableAppearanceObject, appearancePressed As SerializableAppearanceObject, appearanceDisabled As SerializableAppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip, toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind : Me.Caption = caption : Me.Width = width : Me.Enabled = enabled : Me.Visible = visible : Me.IsLeft = isLeft
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions : Me.Image = imageOptions.Image
            If shortcut IsNot Nothing Then Me.Shortcut = shortcut
            If appearance IsNot Nothing Then Me.Appearance = appearance
            If appearanceHovered IsNot Nothing Then Me.AppearanceHovered = appearanceHovered
            If appearancePressed IsNot Nothing Then Me.AppearancePressed = appearancePressed
            If appearanceDisabled IsNot Nothing Then Me.AppearanceDisabled = appearanceDisabled
            Me.ToolTip = toolTip : Me.Tag = tag : Me.SuperTip = superTip : Me.ToolTipAnchor = toolTipAnchor
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageLocation As ImageLocation, image As Image, shortcut As KeyShortcut, appearance As SerializableAppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip, enableImageTransparency As Boolean)
            Me.New(kind, caption, width, enabled, visible, isLeft, imageLocation, image)
            If shortcut IsNot Nothing Then Me.Shortcut = shortcut
            If appearance IsNot Nothing Then Me.Appearance = appearance
            Me.ToolTip = toolTip : Me.Tag = tag : Me.SuperTip = superTip : Me.EnableImageTransparency = enableImageTransparency
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                Return If(Collection Is Nothing, -1, Collection.IndexOf(Me))
            End Get
        End Property
        ''' <summary>
        ''' Assign copies only kind, caption, width, enabled, visible, side, tag, tooltip, image and
        ''' shortcut. The four appearances, image options, super tip and the other settings keep
        ''' their old values here, while the DevExpress Assign copies these as well.
        ''' EditorButtonCollection.Assign inherits this partial copy for every button.
        ''' </summary>
        Public Sub Assign(source As EditorButton)
            Kind = source.Kind : Caption = source.Caption : Width = source.Width : Enabled = source.Enabled : Visible = source.Visible
            IsLeft = source.IsLeft : Tag = source.Tag : ToolTip = source.ToolTip : Image = source.Image : Shortcut = source.Shortcut
        End Sub
    End Class

    Partial Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)
        Public Event CollectionChanged As CollectionChangeEventHandler
        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            item.Collection = Me
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Add, item))
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim b = Me(index)
            MyBase.RemoveItem(index)
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Remove, b))
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, Nothing))
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As EditorButton)
            MyBase.SetItem(index, item)
            item.Collection = Me
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, item))
        End Sub
        Public Sub Assign(source As EditorButtonCollection)
            Clear()
            For Each b In source
                Dim n As New EditorButton
                n.Assign(b)
                Add(n)
            Next
        End Sub
        Public ReadOnly Property VisibleCount As Integer
            Get
                Return Me.Where(Function(b) b.Visible).Count()
            End Get
        End Property
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class
    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue : Me.NewValue = newValue
        End Sub
        Public Sub New(oldValue As Object, newValue As Object, cancel As Boolean)
            MyBase.New(cancel)
            Me.OldValue = oldValue : Me.NewValue = newValue
        End Sub
    End Class
    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

    Public Class CloseUpEventArgs
        Inherits EventArgs
        Public Property Value As Object
        Public Property AcceptValue As Boolean
        Public ReadOnly Property CloseMode As PopupCloseMode
        Public Sub New(value As Object)
            Me.New(value, True, PopupCloseMode.Normal)
        End Sub
        Public Sub New(value As Object, acceptValue As Boolean)
            Me.New(value, acceptValue, PopupCloseMode.Normal)
        End Sub
        Public Sub New(value As Object, acceptValue As Boolean, closeMode As PopupCloseMode)
            Me.Value = value : Me.AcceptValue = acceptValue : Me.CloseMode = closeMode
        End Sub
    End Class
    Public Delegate Sub CloseUpEventHandler(sender As Object, e As CloseUpEventArgs)

    Public Class ClosedEventArgs
        Inherits EventArgs
        Public ReadOnly Property CloseMode As PopupCloseMode
        Public Sub New(closeMode As PopupCloseMode)
            Me.CloseMode = closeMode
        End Sub
    End Class
    Public Delegate Sub ClosedEventHandler(sender As Object, e As ClosedEventArgs)

    Public Class CustomDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public Sub New(value As Object, displayText As String)
            Me.Value = value : Me.DisplayText = displayText
        End Sub
    End Class
    Public Delegate Sub CustomDisplayTextEventHandler(sender As Object, e As CustomDisplayTextEventArgs)

    Public Class ConvertEditValueEventArgs
        Inherits EventArgs
        Public Property Value As Object
        Public Property Handled As Boolean
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class
    Public Delegate Sub ConvertEditValueEventHandler(sender As Object, e As ConvertEditValueEventArgs)

    Public Class ProcessNewValueEventArgs
        Inherits EventArgs
        Public Property DisplayValue As Object
        Public Property Handled As Boolean
        Public Sub New(displayValue As Object)
            Me.DisplayValue = displayValue
        End Sub
    End Class
    Public Delegate Sub ProcessNewValueEventHandler(sender As Object, e As ProcessNewValueEventArgs)

    Public Class InvalidValueExceptionEventArgs
        Inherits EventArgs
        Public Property ErrorText As String
        Public Property ExceptionMode As ExceptionMode
        Public Property Value As Object
        Public ReadOnly Property Exception As Exception
        Public Sub New(errorText As String, exception As Exception, value As Object)
            Me.ErrorText = errorText : Me.Exception = exception : Me.Value = value
        End Sub
    End Class
    Public Delegate Sub InvalidValueExceptionEventHandler(sender As Object, e As InvalidValueExceptionEventArgs)

    Public Class SpinEventArgs
        Inherits EventArgs
        Public Property IsSpinUp As Boolean
        Public Property Handled As Boolean
        Public Sub New(isSpinUp As Boolean)
            Me.IsSpinUp = isSpinUp
        End Sub
    End Class
    Public Delegate Sub SpinEventHandler(sender As Object, e As SpinEventArgs)

    Public Class QueryProcessKeyEventArgs
        Inherits EventArgs
        Public ReadOnly Property KeyData As Keys
        Public Property IsNeededKey As Boolean
        Public Sub New(keyData As Keys, isNeededKey As Boolean)
            Me.KeyData = keyData : Me.IsNeededKey = isNeededKey
        End Sub
    End Class
    Public Delegate Sub QueryProcessKeyEventHandler(sender As Object, e As QueryProcessKeyEventArgs)

    Public Class PopupSelectionChangingEventArgs
        Inherits CancelEventArgs
    End Class

    ''' One column of a look-up's drop-down list.
    Partial Public Class LookUpColumnInfo
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property Visible As Boolean = True
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Alignment As HorzAlignment
        Public Property SortOrder As Data.ColumnSortOrder
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String)
            Me.FieldName = fieldName : Me.Caption = fieldName
        End Sub
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName : Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer)
            Me.FieldName = fieldName : Me.Caption = caption : Me.Width = width
        End Sub
        Public Sub New(fieldName As String, width As Integer)
            Me.FieldName = fieldName : Me.Caption = fieldName : Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean, alignment As HorzAlignment)
            Me.FieldName = fieldName : Me.Caption = caption : Me.Width = width : Me.FormatType = formatType : Me.FormatString = formatString : Me.Visible = visible : Me.Alignment = alignment
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean, alignment As HorzAlignment, sortOrder As Data.ColumnSortOrder)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment)
            Me.SortOrder = sortOrder
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean, alignment As HorzAlignment, sortOrder As Data.ColumnSortOrder, allowSort As DefaultBoolean)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment, sortOrder)
            Me.AllowSort = allowSort
        End Sub
        Public Function GetDisplayText(value As Object) As String
            Dim fi As New FormatInfo With {.FormatType = FormatType, .FormatString = FormatString}
            Return fi.GetDisplayText(value)
        End Function
    End Class

    Partial Public Class LookUpColumnInfoCollection
        Inherits Collection(Of LookUpColumnInfo)
        Public Sub AddRange(columns As LookUpColumnInfo())
            For Each c In columns
                Add(c)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(fieldName As String) As LookUpColumnInfo
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public ReadOnly Property VisibleCount As Integer
            Get
                Return Me.Where(Function(c) c.Visible).Count()
            End Get
        End Property
    End Class

    Partial Public Class RadioGroupItem
        Public Property Value As Object
        Private _description As String = "", _enabled As Boolean = True, _visible As Boolean = True
        ''' Raised when the caption, Enabled or Visible changes, so the radio group shows it.
        Friend Event Changed As EventHandler
        Public Property Description As String
            Get
                Return _description
            End Get
            Set(value As String)
                _description = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Tag As Object
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value : Me.Description = description
        End Sub
        Public Sub New(value As Object, description As String, enabled As Boolean)
            Me.New(value, description)
            Me.Enabled = enabled
        End Sub
        Public Sub New(value As Object, description As String, enabled As Boolean, tag As Object)
            Me.New(value, description, enabled)
            Me.Tag = tag
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Partial Public Class RadioGroupItemCollection
        Inherits Collection(Of RadioGroupItem)
        Public Event CollectionChanged As EventHandler
        Public Sub AddRange(items As RadioGroupItem())
            For Each i In items
                Add(i)
            Next
        End Sub
        Public Function GetItemIndexByValue(value As Object) As Integer
            For i = 0 To Count - 1
                If LookUpHelper.ValuesEqual(Me(i).Value, value) Then Return i
            Next
            Return -1
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As RadioGroupItem)
            MyBase.InsertItem(index, item) : RaiseEvent CollectionChanged(Me, EventArgs.Empty)
            AddHandler item.Changed, AddressOf Item_Changed
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            RemoveHandler Me(index).Changed, AddressOf Item_Changed
            MyBase.RemoveItem(index) : RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Private Sub Item_Changed(sender As Object, e As EventArgs)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' Items of combo / image combo / checked list editors.
    Partial Public Class ComboBoxItemCollection
        Inherits Collection(Of Object)
        Public Event CollectionChanged As EventHandler
        Public Sub AddRange(items As Object())
            For Each i In items
                Add(i)
            Next
        End Sub
        Public Sub AddRange(items As ICollection)
            For Each i In items
                Add(i)
            Next
        End Sub
        ''' <summary>
        ''' BeginUpdate and EndUpdate have empty bodies here, so each Add, Remove or Clear between
        ''' them still raises CollectionChanged at once. In DevExpress the collection holds back
        ''' change notifications until the matching EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item) : RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class ImageComboBoxItem
        Public Property Description As String = ""
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1
        Public Sub New()
        End Sub
        Public Sub New(description As String, value As Object)
            Me.Description = description : Me.Value = value
        End Sub
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.New(description, value)
            Me.ImageIndex = imageIndex
        End Sub
        Public Sub New(description As String)
            Me.Description = description : Me.Value = description
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Partial Public Class CheckedListBoxItem
        Public Property Value As Object
        Public Property Description As String
        Public Property CheckState As CheckState
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value : Me.Description = description
        End Sub
        Public Sub New(value As Object, isChecked As Boolean)
            Me.Value = value : Me.CheckState = If(isChecked, CheckState.Checked, CheckState.Unchecked)
        End Sub
        Public Sub New(value As Object, description As String, checkState As CheckState)
            Me.Value = value : Me.Description = description : Me.CheckState = checkState
        End Sub
        Public Property Checked As Boolean
            Get
                Return CheckState = CheckState.Checked
            End Get
            Set(value As Boolean)
                CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
            End Set
        End Property
        Public Overrides Function ToString() As String
            Return If(String.IsNullOrEmpty(Description), Convert.ToString(Value), Description)
        End Function
    End Class

    ''' Value comparison and row look-up shared by the look-up editors.
    Public Module LookUpHelper
        Public Function ValuesEqual(a As Object, b As Object) As Boolean
            Dim an = a Is Nothing OrElse IsDBNull(a), bn = b Is Nothing OrElse IsDBNull(b)
            If an OrElse bn Then Return an AndAlso bn
            If a.Equals(b) Then Return True
            If IsNumeric(a) AndAlso IsNumeric(b) AndAlso Not TypeOf a Is String AndAlso Not TypeOf b Is String Then
                Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
            End If
            Return String.Equals(Convert.ToString(a).Trim(), Convert.ToString(b).Trim(), StringComparison.OrdinalIgnoreCase)
        End Function
        ''' The rows of a data source as a list: DataTable, DataView, DataSet (first table), BindingSource, or any IList/IEnumerable.
        Public Function ListOf(source As Object) As IList
            If source Is Nothing Then Return New ArrayList()
            If TypeOf source Is DataTable Then Return CType(source, DataTable).DefaultView
            If TypeOf source Is DataSet Then
                Dim ds = CType(source, DataSet)
                Return If(ds.Tables.Count > 0, CType(ds.Tables(0).DefaultView, IList), New ArrayList())
            End If
            If TypeOf source Is IListSource Then Return CType(source, IListSource).GetList()
            If TypeOf source Is IList Then Return CType(source, IList)
            If TypeOf source Is IEnumerable Then
                Dim l As New ArrayList
                For Each o In CType(source, IEnumerable)
                    l.Add(o)
                Next
                Return l
            End If
            Return New ArrayList()
        End Function
        ''' Reads a field of one row (DataRowView, DataRow or any object with that property).
        Public Function FieldOf(row As Object, field As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(field) Then Return row
            If TypeOf row Is DataRowView Then
                Dim drv = CType(row, DataRowView)
                If drv.Row.Table.Columns.Contains(field) Then Return drv(field)
                Return Nothing
            End If
            If TypeOf row Is DataRow Then
                Dim dr = CType(row, DataRow)
                If dr.Table.Columns.Contains(field) Then Return dr(field)
                Return Nothing
            End If
            Dim p = TypeDescriptor.GetProperties(row).Find(field, True)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function
        Public Function FieldNames(source As Object) As List(Of String)
            Dim l As New List(Of String)
            Dim list = ListOf(source)
            If TypeOf list Is DataView Then
                For Each c As DataColumn In CType(list, DataView).Table.Columns
                    l.Add(c.ColumnName)
                Next
            ElseIf TypeOf list Is ITypedList Then
                For Each p As PropertyDescriptor In CType(list, ITypedList).GetItemProperties(Nothing)
                    l.Add(p.Name)
                Next
            ElseIf list.Count > 0 AndAlso list(0) IsNot Nothing Then
                For Each p As PropertyDescriptor In TypeDescriptor.GetProperties(list(0))
                    l.Add(p.Name)
                Next
            End If
            Return l
        End Function
    End Module
End Namespace
