' Stand-in for DevExpress XtraEditors: data navigator, list box, table layout definitions and pop-up form types.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors
    Partial Public Class NavigatorButton
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Hint As String = ""
        Public Property Tag As Object
    End Class

    Partial Public Class NavigatorButtons
        Public ReadOnly Property First As New NavigatorButton
        Public ReadOnly Property PrevPage As New NavigatorButton With {.Visible = False}
        Public ReadOnly Property Prev As New NavigatorButton
        Public ReadOnly Property [Next] As New NavigatorButton
        Public ReadOnly Property NextPage As New NavigatorButton With {.Visible = False}
        Public ReadOnly Property Last As New NavigatorButton
        Public ReadOnly Property Append As New NavigatorButton
        Public ReadOnly Property Remove As New NavigatorButton
        Public ReadOnly Property EndEdit As New NavigatorButton
        Public ReadOnly Property CancelEdit As New NavigatorButton
    End Class

    ''' Moves through the rows of its DataSource (first, previous, next, last) and shows "n of m".
    Partial Public Class DataNavigator
        Inherits UserControl
        Private _source As Object, _cm As CurrencyManager
        Private ReadOnly _flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .Margin = Padding.Empty, .Padding = Padding.Empty}
        Private ReadOnly _label As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left, .TextAlign = ContentAlignment.MiddleLeft}
        Public ReadOnly Property Buttons As New NavigatorButtons
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public Property TextLocation As NavigatorButtonsTextLocation = NavigatorButtonsTextLocation.Center
        Public Property TextStringFormat As String = "{0} / {1}"
        ''' <summary>
        ''' Only stored in this stub: the buttons get no tooltips, and each NavigatorButton's Hint
        ''' is never shown. DevExpress's DataNavigator shows button hints as tooltips when
        ''' ShowToolTips is on.
        ''' </summary>
        Public Property ShowToolTips As Boolean
        Public Property DataMember As String = ""
        Public Event PositionChanged As EventHandler
        Public Event ButtonClick As EventHandler
        Public Sub New()
            Controls.Add(_flow)
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
            Size = New Size(200, 22)
        End Sub
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Build()
            Bind()
        End Sub
        Private Sub Build()
            DisposeControls(_flow)
            Dim add = Sub(b As NavigatorButton, t As String, act As Action)
                          If Not b.Visible Then Return
                          Dim btn As New Button With {.Text = t, .Width = 24, .Height = 20, .Margin = New Padding(0), .TabStop = False, .Enabled = b.Enabled}
                          AddHandler btn.Click, Sub()
                                                    act()
                                                    RaiseEvent ButtonClick(Me, EventArgs.Empty)
                                                End Sub
                          _flow.Controls.Add(btn)
                      End Sub
            add(Buttons.First, "|<", Sub() Position = 0)
            add(Buttons.Prev, "<", Sub() Position -= 1)
            If TextLocation <> NavigatorButtonsTextLocation.End Then _flow.Controls.Add(_label)
            add(Buttons.Next, ">", Sub() Position += 1)
            add(Buttons.Last, ">|", Sub() Position = Count - 1)
            add(Buttons.Append, "+", Sub() If _cm IsNot Nothing Then _cm.AddNew())
            add(Buttons.Remove, "-", Sub() If _cm IsNot Nothing AndAlso _cm.Count > 0 Then _cm.RemoveAt(_cm.Position))
            add(Buttons.EndEdit, "OK", Sub() If _cm IsNot Nothing Then _cm.EndCurrentEdit())
            add(Buttons.CancelEdit, "x", Sub() If _cm IsNot Nothing Then _cm.CancelCurrentEdit())
            If TextLocation = NavigatorButtonsTextLocation.End Then _flow.Controls.Add(_label)
            ShowText()
        End Sub
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value : Bind()
            End Set
        End Property
        Private Sub Bind()
            If _cm IsNot Nothing Then RemoveHandler _cm.PositionChanged, AddressOf Cm_PositionChanged : RemoveHandler _cm.ListChanged, AddressOf Cm_ListChanged
            _cm = Nothing
            If _source IsNot Nothing AndAlso BindingContext IsNot Nothing Then
                _cm = TryCast(BindingContext(_source, DataMember), CurrencyManager)
                If _cm IsNot Nothing Then AddHandler _cm.PositionChanged, AddressOf Cm_PositionChanged : AddHandler _cm.ListChanged, AddressOf Cm_ListChanged
            End If
            ShowText()
        End Sub
        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            Bind()
        End Sub
        Private Sub Cm_PositionChanged(sender As Object, e As EventArgs)
            ShowText()
            RaiseEvent PositionChanged(Me, EventArgs.Empty)
        End Sub
        Private Sub Cm_ListChanged(sender As Object, e As ListChangedEventArgs)
            ShowText()
        End Sub
        Private Sub ShowText()
            Dim n = Count
            _label.Text = String.Format(If(TextStringFormat, "{0} / {1}"), If(n = 0, 0, Position + 1), n)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return If(_cm Is Nothing, 0, _cm.Count)
            End Get
        End Property
        Public Property Position As Integer
            Get
                Return If(_cm Is Nothing, -1, _cm.Position)
            End Get
            Set(value As Integer)
                If _cm Is Nothing OrElse _cm.Count = 0 Then Return
                _cm.Position = Math.Max(0, Math.Min(_cm.Count - 1, value))
            End Set
        End Property
    End Class

    ''' A list box; Items hold any objects.
    Partial Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        ''' <summary>
        ''' HotTrackItems and HighlightedItemStyle are only stored in this stub and change nothing
        ''' on screen. In DevExpress, HotTrackItems highlights the item under the mouse pointer.
        ''' </summary>
        Public Property HotTrackItems As Boolean
        Public Property HighlightedItemStyle As Integer
        Public Sub New()
            IntegralHeight = False
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property CheckOnClick2 As Boolean
        Public Sub New()
            CheckOnClick = True
            IntegralHeight = False
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Popup
    ''' The drop-down forms of the look-ups (their own window classes; the stand-in's drop-down is a PopupWindow).
    Partial Public Class PopupBaseForm
        Inherits Form
    End Class
    Partial Public Class PopupSearchLookUpEditForm
        Inherits PopupBaseForm
    End Class
    Partial Public Class PopupGridLookUpEditForm
        Inherits PopupBaseForm
    End Class
End Namespace


Namespace DevExpress.Skins
    ''' Skin colors: the system colors stand for every skin.
    Partial Public Class Skin
        Public ReadOnly Property Colors As New SkinColors
    End Class
    Partial Public Class SkinColors
        Default Public ReadOnly Property Item(name As String) As Color
            Get
                Select Case name
                    Case CommonColors.DisabledControl : Return SystemColors.Control
                    Case CommonColors.DisabledText : Return SystemColors.GrayText
                    Case CommonColors.Window : Return SystemColors.Window
                    Case CommonColors.WindowText : Return SystemColors.WindowText
                    Case CommonColors.Highlight : Return SystemColors.Highlight
                    Case Else : Return SystemColors.Control
                End Select
            End Get
        End Property
        Public Function GetColor(name As String) As Color
            Return Item(name)
        End Function
    End Class
    Public NotInheritable Class CommonColors
        Public Const DisabledControl As String = "DisabledControl"
        Public Const DisabledText As String = "DisabledText"
        Public Const Window As String = "Window"
        Public Const WindowText As String = "WindowText"
        Public Const Highlight As String = "Highlight"
        Public Const Control As String = "Control"
    End Class
    Public NotInheritable Class CommonSkins
        Private Shared ReadOnly _skin As New Skin
        ''' <summary>
        ''' The provider is ignored here: every caller gets the same single Skin, whose colors are
        ''' system colors. DevExpress returns the skin of the provider's active look and feel.
        ''' </summary>
        Public Shared Function GetSkin(provider As Object) As Skin
            Return _skin
        End Function
    End Class
End Namespace
