' Stand-in for DevExpress XtraEditors: enums, masks and small option classes the editors and designers use.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors
    ''' <summary>
    ''' This enum is declared without the Flags attribute here, unlike DevExpress, where its values
    ''' are bit flags that are meant to be combined. As a result, a combination such as NullValue Or
    ''' EditorReadOnly (1 Or 8 = 9) prints as "9" here instead of the names of its parts.
    ''' </summary>
    Public Enum ShowNullValuePromptOptions
        [Default] = 0
        NullValue = 1
        EmptyValue = 2
        EditorFocused = 4
        EditorReadOnly = 8
        ShowAlways = 7
        ShowInPopupWhenEmpty = 16
        EditorHint = 32
        OldEditValue = 64
        ShowAway = 128
        ShowAll = 255
        Focused = 4
        EditorNullValuePrompt = 256
    End Enum
    Public Enum EditValueChangedFiringMode
        [Default] = 0
        Buffered = 1
    End Enum
    Public Enum ContextImageAlignment
        Near = 0
        Far = 1
    End Enum
    Public Enum ShowDropDown
        Never = 0
        SingleClick = 1
        DoubleClick = 2
    End Enum
    Public Enum ResizeMode
        [Default] = 0
        FrameResize = 1
        LiveResize = 2
    End Enum
    Public Enum PopupBorderStyles
        [Default] = 0
        Simple = 1
        Flat = 2
        Style3D = 3
        NoBorder = 4
    End Enum
    Public Enum PopupWidthMode
        [Default] = 0
        UseEditorWidth = 1
        ContentWidth = 2
    End Enum
    Public Enum RadioGroupItemsLayout
        [Default] = 0
        Column = 1
        Flow = 2
        Columns = 3
        Columnar = 4
    End Enum
    Public Enum RadioItemHorzAlignment
        Near = 0
        Center = 1
        Far = 2
    End Enum
    Public Enum PictureStoreMode
        [Default] = 0
        [Object] = 1
        Image = 2
        ByteArray = 3
    End Enum
    Public Enum EditValueTypeCollection
        CSV = 0
        List = 1
    End Enum
    Public Enum ImageLocation
        [Default] = 0
        MiddleCenter = 1
        MiddleLeft = 2
        MiddleRight = 3
        TopCenter = 4
        TopLeft = 5
        TopRight = 6
        BottomCenter = 7
        BottomLeft = 8
        BottomRight = 9
        BeforeText = 10
        AfterText = 11
    End Enum
    Public Enum ImageAlignToText
        None = 0
        LeftTop = 1
        LeftCenter = 2
        LeftBottom = 3
        RightTop = 4
        RightCenter = 5
        RightBottom = 6
        TopLeft = 7
        TopCenter = 8
        TopRight = 9
        BottomLeft = 10
        BottomCenter = 11
        BottomRight = 12
    End Enum
    Public Enum DropDownArrowStyle
        [Default] = 0
        Hide = 1
        Show = 2
        SplitButton = 3
        Hidden = 1
    End Enum
    Public Enum LabelAutoSizeMode
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
    End Enum
    Public Enum LabelLineOrientation
        [Default] = 0
        Horizontal = 1
        Vertical = 2
    End Enum
    Public Enum LineLocation
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
        Left = 4
        Right = 5
    End Enum
    Public Enum LineStyle
        Solid = 0
        Dash = 1
        Dot = 2
    End Enum
    Public Enum SplitFixedPanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum
    Public Enum SplitCollapsePanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum
    Public Enum SplitPanelVisibility
        Both = 0
        Panel1 = 1
        Panel2 = 2
    End Enum
    Public Enum PopupCloseMode
        Normal = 0
        Cancel = 1
        Immediate = 2
        ButtonClick = 3
        CloseUpKey = 4
    End Enum
    Public Enum Alignment
        Near = 0
        Center = 1
        Far = 2
    End Enum
    Public Enum NavigatorButtonsTextLocation
        None = 0
        Begin = 1
        Center = 2
        [End] = 3
    End Enum
    Public Enum TileItemImageScaleMode
        [Default] = 0
        NoScale = 1
        Stretch = 2
        ZoomInside = 3
        ZoomOutside = 4
        Squeeze = 5
    End Enum
    Public Enum TileItemContentAlignment
        [Default] = 0
        TopLeft = 1
        TopCenter = 2
        TopRight = 3
        MiddleLeft = 4
        MiddleCenter = 5
        MiddleRight = 6
        BottomLeft = 7
        BottomCenter = 8
        BottomRight = 9
        Manual = 10
    End Enum
    <Flags> Public Enum VistaCalendarViewStyle
        [Default] = 0
        MonthView = 1
        YearView = 2
        YearsGroupView = 4
        CenturyView = 8
    End Enum
    Public Enum BaseButtonStyle
        [Default] = 0
    End Enum
    Public Enum GroupStyle
        [Default] = 0
        Title = 1
        Light = 2
        Card = 3
        Inherited = 4
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None = 0
        DateTime = 1
        DateTimeAdvancingCaret = 2
        Numeric = 3
        RegEx = 4
        Regular = 5
        Simple = 6
        Custom = 7
        TimeSpan = 8
        DateOnly = 9
        TimeOnly = 10
    End Enum
    Public Enum AutoCompleteType
        [Default] = 0
        None = 1
        Strong = 2
        Optimistic = 3
    End Enum

    Partial Public Class MaskProperties
        Public Property MaskType As MaskType
        Public Property EditMask As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property BeepOnError As Boolean
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property SaveLiteral As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Property PlaceHolder As Char = "_"c
        Public Property AutoComplete As AutoCompleteType
        Public Property Culture As Globalization.CultureInfo
    End Class

    ''' The newer designer form: MaskSettings.Set("MaskManagerType", ...) / Set("mask", "n2").
    Partial Public Class MaskSettings
        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public Property MaskManagerType As Type
        Public Sub [Set](name As String, value As Object)
            _values(name) = value
        End Sub
        Public Function [Get](name As String) As Object
            Dim v As Object = Nothing
            Return If(_values.TryGetValue(name, v), v, Nothing)
        End Function
        Public Property MaskExpression As String
            Get
                Return Convert.ToString([Get]("mask"))
            End Get
            Set(value As String)
                [Set]("mask", value)
            End Set
        End Property
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace

Namespace DevExpress.Data.Mask
    Partial Public Class DateTimeMaskManager
    End Class
    Partial Public Class NumericMaskManager
    End Class
    Partial Public Class RegExpMaskManager
    End Class
End Namespace
