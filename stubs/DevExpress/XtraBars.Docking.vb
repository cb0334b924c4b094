' Stand-in for DevExpress XtraBars docking: a dock panel is a Panel docked to its side with a caption strip and its ControlContainer;
' it shows, hides, or (auto-hide) collapses to a narrow strip that expands when clicked. No floating, tabbing or animation.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars.Docking
    Public Enum DockingStyle
        Float = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
        Fill = 5
    End Enum
    Public Enum DockVisibility
        Visible = 0
        Hidden = 1
        AutoHide = 2
    End Enum

    Partial Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
        Public Property AllowDockFill As Boolean = True
        Public Property AllowDockAsTabbedDocument As Boolean = True
        Public Property FloatOnDblClick As Boolean = True
    End Class

    Partial Public Class DockingOptions
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
    End Class

    ''' The client area of a dock panel.
    Partial Public Class ControlContainer
        Inherits Panel
    End Class

    ''' Keeps the form's dock panels; the panels themselves do the docking.
    Partial Public Class DockManager
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property DockingOptions As New DockingOptions
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public ReadOnly Property HiddenPanels As New List(Of DockPanel)
        Public ReadOnly Property TopZIndexControls As New Specialized.StringCollection
        Public Property Form As Control
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        ''' Puts the panels at the outer edge of the form, outside its other docked controls.
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each p In RootPanels.Concat(HiddenPanels)
                If p.Parent IsNot Nothing Then p.SendToBack()
            Next
        End Sub
    End Class

    ''' A panel docked to a side of the form: a caption strip on top and its ControlContainer filling the rest.
    ''' Visible shows it, Hidden hides it, AutoHide shows only a narrow strip until the strip is clicked.
    Partial Public Class DockPanel
        Inherits Panel
        Private Const StripSize As Integer = 24
        Private ReadOnly _caption As New Button With {.Dock = DockStyle.Top, .Height = 22, .FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft, .TabStop = False}
        Private _dock As DockingStyle = DockingStyle.Left, _visibility As DockVisibility = DockVisibility.Visible
        Private ReadOnly _tip As New ToolTip
        Private _expanded As Boolean, _full As Size, _layingOut As Boolean
        Public ReadOnly Property Options As New DockPanelOptions
        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public Property SavedSizeFactor As Double
        Public Property SavedIndex As Integer
        Public Property SavedDock As DockingStyle

        Public Sub New()
            Controls.Add(_caption)
            AddHandler _caption.Click, Sub(s, e) OnCaptionClick()
            Width = 200
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public ReadOnly Property ControlContainer As ControlContainer
            Get
                Return Controls.OfType(Of ControlContainer)().FirstOrDefault()
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value : UpdateCaption()
            End Set
        End Property

        Public Shadows Property Dock As DockingStyle
            Get
                Return _dock
            End Get
            Set(value As DockingStyle)
                _dock = value
                Select Case value
                    Case DockingStyle.Top : MyBase.Dock = DockStyle.Top
                    Case DockingStyle.Bottom : MyBase.Dock = DockStyle.Bottom
                    Case DockingStyle.Left : MyBase.Dock = DockStyle.Left
                    Case DockingStyle.Right : MyBase.Dock = DockStyle.Right
                    Case DockingStyle.Fill : MyBase.Dock = DockStyle.Fill
                    Case Else : MyBase.Dock = DockStyle.None
                End Select
                ApplyState()
            End Set
        End Property

        Public Property Visibility As DockVisibility
            Get
                Return _visibility
            End Get
            Set(value As DockVisibility)
                If _visibility = value Then Return
                _visibility = value : _expanded = False
                ApplyState()
            End Set
        End Property

        ''' Shows the panel; an auto-hidden panel is expanded.
        Public Shadows Sub Show()
            If _visibility = DockVisibility.Hidden Then Visibility = DockVisibility.Visible
            If _visibility = DockVisibility.AutoHide AndAlso Not _expanded Then OnCaptionClick()
        End Sub

        Private Sub OnCaptionClick()
            If _visibility <> DockVisibility.AutoHide Then Return
            _expanded = Not _expanded
            ApplyState()
        End Sub

        Private ReadOnly Property IsVertical As Boolean
            Get
                Return _dock = DockingStyle.Left OrElse _dock = DockingStyle.Right
            End Get
        End Property
        Private ReadOnly Property IsCollapsed As Boolean
            Get
                Return _visibility = DockVisibility.AutoHide AndAlso Not _expanded
            End Get
        End Property

        ''' The way the strip opens (collapsed) or closes (expanded).
        Private Function Arrow(opening As Boolean) As String
            Dim a = If(_dock = DockingStyle.Left, ">", If(_dock = DockingStyle.Right, "<", If(_dock = DockingStyle.Bottom, "^", "v")))
            If opening Then Return a
            Return If(a = ">", "<", If(a = "<", ">", If(a = "^", "v", "^")))
        End Function
        Private Sub UpdateCaption()
            If IsCollapsed Then
                _caption.Text = Arrow(True)
                _caption.Dock = DockStyle.Fill
            Else
                _caption.Text = MyBase.Text & If(_visibility = DockVisibility.AutoHide, "  " & Arrow(False), "")
                _caption.Dock = DockStyle.Top
            End If
            _tip.SetToolTip(_caption, MyBase.Text)
        End Sub

        ''' A collapsed panel keeps its container at full size (so its controls are created and keep their layout),
        ''' under the strip that covers the panel; an expanded one has the caption on top and the container filling the rest.
        Private Sub ApplyState()
            _layingOut = True
            Try
                MyBase.Visible = _visibility <> DockVisibility.Hidden
                If IsCollapsed Then
                    If IsVertical Then MyBase.Width = StripSize Else MyBase.Height = StripSize
                ElseIf Not _full.IsEmpty Then
                    If IsVertical Then MyBase.Width = _full.Width Else MyBase.Height = _full.Height
                End If
                UpdateCaption()
                Dim cc = ControlContainer
                If cc IsNot Nothing Then
                    If IsCollapsed Then
                        Dim full = If(_full.IsEmpty, New Size(200, 200), _full)
                        cc.Dock = DockStyle.None
                        cc.Bounds = If(IsVertical, New Rectangle(0, _caption.Height, full.Width, Math.Max(0, ClientSize.Height - _caption.Height)), New Rectangle(0, 0, ClientSize.Width, full.Height))
                        _caption.BringToFront()
                    Else
                        cc.Dock = DockStyle.Fill
                        cc.BringToFront()
                    End If
                End If
            Finally
                _layingOut = False
            End Try
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If Not _layingOut AndAlso Not IsCollapsed Then _full = Size
            Dim cc = ControlContainer
            If IsCollapsed AndAlso cc IsNot Nothing AndAlso IsVertical Then cc.Height = Math.Max(0, ClientSize.Height - _caption.Height)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is ControlContainer Then ApplyState()
        End Sub

        ''' The panel is the outermost docked control of its parent, as a dock panel sits at the form's edge.
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then SendToBack()
        End Sub
    End Class
End Namespace
