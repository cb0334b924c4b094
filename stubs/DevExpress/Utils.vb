' Stand-in for DevExpress Utils (appearance, format and option bags): plain property holders, no painting.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum
    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum
    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum
    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum
    Public Enum Trimming
        [Default] = 0
        None = 1
        Character = 2
        Word = 3
        EllipsisCharacter = 4
        EllipsisWord = 5
        EllipsisPath = 6
    End Enum
    Public Enum HKeyPrefix
        [Default] = 0
        None = 1
        Show = 2
        Hide = 3
    End Enum
    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum
    Public Enum GroupElementLocation
        [Default] = 0
        BeforeText = 1
        AfterText = 2
        AfterVisibleCheckBox = 3
    End Enum
    Public Enum Locations
        [Default] = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
    End Enum
    Public Enum EditorShowMode
        [Default] = 0
        MouseDown = 1
        MouseUp = 2
        Click = 3
        MouseDownFocused = 4
    End Enum
    Public Enum ToolTipAnchor
        [Default] = 0
        [Object] = 1
        Cursor = 2
    End Enum
    Public Enum ToolTipIconType
        None = 0
        Application = 1
        Asterisk = 2
        [Error] = 3
        Exclamation = 4
        Hand = 5
        Information = 6
        Question = 7
        Warning = 8
        WindLogo = 9
    End Enum
    Public Enum ToolTipType
        [Default] = 0
        Standard = 1
        SuperTip = 2
        Flyout = 3
    End Enum
    Public Enum BeakPanelBeakLocation
        [Default] = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        None = 5
    End Enum

    Public Class AppearanceChangedEventArgs
        Inherits EventArgs
    End Class

    ''' Flags saying which appearance values are set; designers switch them on.
    Partial Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
        Public Property UseOptions As Boolean
    End Class

    Partial Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
        Public Property Trimming As Trimming
        Public Property HotkeyPrefix As HKeyPrefix
        Public Property RightToLeft As Boolean
    End Class

    Partial Public Class AppearanceObject
        Implements IDisposable
        Private _font As Font, _back As Color = Color.Empty, _fore As Color = Color.Empty
        Public Event Changed As EventHandler
        Public ReadOnly Property Options As New AppearanceOptions
        Public Shared Property DefaultFont As Font = Control.DefaultFont
        Public Shared Property DefaultMenuFont As Font = SystemFonts.MenuFont
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property Name As String
        Public Property Font As Font
            Get
                Return If(_font, Control.DefaultFont)
            End Get
            Set(value As Font)
                _font = value : Options.UseFont = value IsNot Nothing : OnChanged()
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : Options.UseBackColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Options.UseForeColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public Property Image As Image
        Public Property FontSizeDelta As Integer
        Public Property FontStyleDelta As FontStyle
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property IsFontSet As Boolean
            Get
                Return _font IsNot Nothing
            End Get
        End Property
        Public Function GetFont() As Font
            Return Font
        End Function
        Public Function GetBackColor() As Color
            Return _back
        End Function
        Public Function GetForeColor() As Color
            Return _fore
        End Function
        Public Function GetTextOptions() As TextOptions
            Return TextOptions
        End Function
        Protected Overridable Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Assign leaves GradientMode, FontSizeDelta, FontStyleDelta and the HotkeyPrefix and
        ''' RightToLeft text options unchanged, whereas DevExpress copies the whole appearance.
        ''' </summary>
        Public Overridable Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Return
            _font = source._font : _back = source._back : _fore = source._fore
            BackColor2 = source.BackColor2 : BorderColor = source.BorderColor : Image = source.Image
            With Options
                .UseFont = source.Options.UseFont : .UseBackColor = source.Options.UseBackColor : .UseForeColor = source.Options.UseForeColor
                .UseBorderColor = source.Options.UseBorderColor : .UseTextOptions = source.Options.UseTextOptions : .UseImage = source.Options.UseImage
            End With
            TextOptions.HAlignment = source.TextOptions.HAlignment : TextOptions.VAlignment = source.TextOptions.VAlignment
            TextOptions.WordWrap = source.TextOptions.WordWrap : TextOptions.Trimming = source.TextOptions.Trimming
            OnChanged()
        End Sub
        Public Sub Reset()
            _font = Nothing : _back = Color.Empty : _fore = Color.Empty : BackColor2 = Color.Empty : BorderColor = Color.Empty
            Options.UseFont = False : Options.UseBackColor = False : Options.UseForeColor = False : Options.UseTextOptions = False
            OnChanged()
        End Sub
        ''' <summary>
        ''' BeginUpdate and EndUpdate do nothing, so each Font, BackColor or ForeColor set still
        ''' raises Changed at once. In DevExpress, changes between them are reported once at
        ''' EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
        ''' Applies the set values to a Windows Forms control.
        Public Sub ApplyTo(c As Control)
            If c Is Nothing Then Return
            If _font IsNot Nothing Then c.Font = _font
            If Not _back.IsEmpty Then c.BackColor = _back
            If Not _fore.IsEmpty Then c.ForeColor = _fore
        End Sub
        Public Function Clone() As Object
            Dim a As New AppearanceObject
            a.Assign(Me)
            Return a
        End Function
    End Class

    Partial Public Class SerializableAppearanceObject
        Inherits AppearanceObject
        Public Sub New()
        End Sub
    End Class

    Partial Public Class AppearanceDefault
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property Font As Font
    End Class

    Partial Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Format As IFormatProvider
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If String.IsNullOrEmpty(FormatString) Then Return Convert.ToString(value)
            Dim f As IFormattable = TryCast(value, IFormattable)
            Dim fs As String = FormatString
            If fs.Contains("{") Then
                Try
                    Return String.Format(fs, value)
                Catch ex As FormatException
                    Return Convert.ToString(value)
                End Try
            End If
            If FormatType = FormatType.Numeric AndAlso TypeOf value Is String Then
                Dim d As Decimal
                If Decimal.TryParse(CStr(value), d) Then f = d
            End If
            If f Is Nothing Then Return Convert.ToString(value)
            Try
                Return f.ToString(fs, Format)
            Catch ex As FormatException
                Return Convert.ToString(value)
            End Try
        End Function
        Public Sub Assign(source As FormatInfo)
            If source Is Nothing Then Return
            FormatType = source.FormatType : FormatString = source.FormatString : Format = source.Format
        End Sub
        Public Function IsEmpty() As Boolean
            Return FormatType = FormatType.None AndAlso String.IsNullOrEmpty(FormatString)
        End Function
    End Class

    Partial Public Class KeyShortcut
        Public Property Key As Keys
        Public Sub New()
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public Shared ReadOnly Property Empty As New KeyShortcut(Keys.None)
        Public ReadOnly Property IsExist As Boolean
            Get
                Return Key <> Keys.None
            End Get
        End Property
        ''' <summary>
        ''' Gives the Keys enum name, such as "S, Control", rather than the "Ctrl+S" style text
        ''' DevExpress shows.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return If(Key = Keys.None, "", Key.ToString())
        End Function
    End Class
End Namespace

Namespace DevExpress.Utils
    Partial Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of Object)
        Public Property AllowHtmlText As DefaultBoolean
        Public Property MaxWidth As Integer
        ''' <summary>
        ''' Footer text and ShowFooterSeparator are ignored here, whereas DevExpress adds a footer
        ''' item to the tip.
        ''' </summary>
        Public Sub Setup(args As SuperToolTipSetupArgs)
            Items.Clear()
            If args Is Nothing Then Return
            If Not String.IsNullOrEmpty(args.Title.Text) Then Items.Add(args.Title.Text)
            If Not String.IsNullOrEmpty(args.Contents.Text) Then Items.Add(args.Contents.Text)
        End Sub
        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) Convert.ToString(i)))
        End Function
    End Class
    Partial Public Class ToolTipItemText
        Public Property Text As String = ""
        Public Property Image As Image
    End Class
    Partial Public Class SuperToolTipSetupArgs
        Public ReadOnly Property Title As New ToolTipItemText
        Public ReadOnly Property Contents As New ToolTipItemText
        Public ReadOnly Property Footer As New ToolTipItemText
        Public Property ShowFooterSeparator As Boolean
        Public Property AllowHtmlText As DefaultBoolean
    End Class
End Namespace

Namespace DevExpress
    Friend Module ControlsHelper
        ''' Disposes a container's child controls before it builds them again: Mono keeps the window of a control
        ''' that is only removed, so each rebuild left its old ones in the X server.
        Friend Sub DisposeControls(parent As Control)
            For Each c In parent.Controls.Cast(Of Control).ToArray()
                c.Dispose()
            Next
        End Sub
    End Module
End Namespace
