' Stand-in for DevExpress XtraNavBar: a navigation pane as a Panel; the active group's control container fills it,
' and one button a group (at the bottom) makes that group active. No painting, skins or drag and drop.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraNavBar
    Public Enum NavBarImage
        [Default] = 0
        Small = 1
        Large = 2
    End Enum
    Public Enum NavBarGroupStyle
        [Default] = 0
        SmallIconsText = 1
        LargeIconsText = 2
        SmallIconsList = 3
        LargeIconsList = 4
        ControlContainer = 5
    End Enum
    Public Enum NavBarViewKind
        [Default] = 0
        ExplorerBar = 1
        SideBar = 2
        NavigationPane = 3
        Skin = 4
    End Enum
    <Flags>
    Public Enum NavBarDragDrop
        None = 0
        [Default] = 1
        AllowDrag = 2
        AllowDrop = 4
        AllowOuterDrop = 8
    End Enum

    Partial Public Class OptionsNavPane
        Public Property ExpandedWidth As Integer
        Public Property ShowExpandButton As Boolean = True
        Public Property ShowGroupImageInHeader As Boolean
    End Class

    ''' The client area of a group whose GroupStyle is ControlContainer.
    Partial Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    Partial Public Class NavBarGroup
        Inherits Component
        Private _container As NavBarGroupControlContainer, _caption As String, _visible As Boolean = True
        Friend NavBar As NavBarControl
        Public Property Name As String
        Public Property LargeImage As Image
        Public Property SmallImage As Image
        Public Property GroupCaptionUseImage As NavBarImage
        ''' <summary>
        ''' GroupStyle is stored but never read here, so the active group's control container is
        ''' shown whatever the style; in DevExpress only a ControlContainer-style group shows its
        ''' container, and other styles show link items.
        ''' </summary>
        Public Property GroupStyle As NavBarGroupStyle
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property
        Public Property ControlContainer As NavBarGroupControlContainer
            Get
                Return _container
            End Get
            Set(value As NavBarGroupControlContainer)
                _container = value
                Changed()
            End Set
        End Property
        Private Sub Changed()
            If NavBar IsNot Nothing Then NavBar.RefreshGroups()
        End Sub
    End Class

    Partial Public Class NavBarGroupCollection
        Inherits List(Of NavBarGroup)
        Private ReadOnly _owner As NavBarControl
        Friend Sub New(owner As NavBarControl)
            _owner = owner
        End Sub
        Public Shadows Function Add(group As NavBarGroup) As NavBarGroup
            group.NavBar = _owner : MyBase.Add(group) : _owner.RefreshGroups()
            Return group
        End Function
        ''' Removes every group; their control containers leave the nav bar and are disposed.
        Public Shadows Sub Clear()
            For Each g In ToArray()
                _owner.DropGroup(g)
            Next
            MyBase.Clear() : _owner.RefreshGroups()
        End Sub
    End Class

    ''' A navigation pane: the active group's caption on top, its control container below, one button a group at the bottom.
    Partial Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly _header As New Label With {.Dock = DockStyle.Top, .Height = 24, .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font(Control.DefaultFont, FontStyle.Bold)}
        Private ReadOnly _buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        Private _active As NavBarGroup
        Public ReadOnly Property Groups As NavBarGroupCollection
        ''' <summary>
        ''' None of these pane options is read here, whereas DevExpress uses them for the expanded
        ''' width, the expand button and the group image in the header.
        ''' </summary>
        Public ReadOnly Property OptionsNavPane As New OptionsNavPane
        ''' <summary>
        ''' DragDropFlags, PaintStyleKind and Appearance are stored but never read here; in
        ''' DevExpress they enable drag and drop, choose the painted view and style the control.
        ''' </summary>
        Public Property DragDropFlags As NavBarDragDrop
        Public Property NavigationPaneMaxVisibleGroups As Integer = -1
        Public Property PaintStyleKind As NavBarViewKind
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
            Groups = New NavBarGroupCollection(Me)
            Controls.Add(_header) : Controls.Add(_buttons)
            AddHandler _buttons.SizeChanged, Sub() FitButtons()
        End Sub

        Public Property ActiveGroup As NavBarGroup
            Get
                Return _active
            End Get
            Set(value As NavBarGroup)
                If value Is _active Then Return
                _active = value
                ShowActive()
            End Set
        End Property

        Friend Sub DropGroup(g As NavBarGroup)
            If g.ControlContainer IsNot Nothing Then
                Controls.Remove(g.ControlContainer) : g.ControlContainer.Dispose()
            End If
            g.NavBar = Nothing
            If _active Is g Then _active = Nothing
        End Sub

        Friend Sub RefreshGroups()
            SuspendLayout()
            DisposeControls(_buttons)
            For Each grp In Groups
                If Not grp.Visible Then Continue For
                Dim g = grp
                Dim b As New Button With {.Text = g.Caption, .Image = If(g.SmallImage, g.LargeImage), .TextImageRelation = TextImageRelation.ImageBeforeText, .TextAlign = ContentAlignment.MiddleLeft, .ImageAlign = ContentAlignment.MiddleLeft, .Height = 26, .FlatStyle = FlatStyle.Flat, .Margin = New Padding(0), .Tag = g}
                AddHandler b.Click, Sub() ActiveGroup = g
                _buttons.Controls.Add(b)
            Next
            Dim shown = If(NavigationPaneMaxVisibleGroups > 0, Math.Min(NavigationPaneMaxVisibleGroups, _buttons.Controls.Count), _buttons.Controls.Count)
            _buttons.Height = shown * 26 + If(shown < _buttons.Controls.Count, SystemInformation.HorizontalScrollBarHeight, 0)
            FitButtons()
            If _active Is Nothing OrElse Not Groups.Contains(_active) Then
                _active = Groups.FirstOrDefault(Function(x) x.Visible)
            End If
            ShowActive()
            ResumeLayout()
        End Sub
        Private Sub FitButtons()
            Dim w = _buttons.ClientSize.Width - If(_buttons.VerticalScroll.Visible, SystemInformation.VerticalScrollBarWidth, 0)
            For Each b As Control In _buttons.Controls
                b.Width = Math.Max(20, w)
            Next
        End Sub

        Private Sub ShowActive()
            _header.Text = If(_active Is Nothing, "", _active.Caption)
            _header.Image = Nothing
            For Each g In Groups
                Dim c = g.ControlContainer
                If c Is Nothing Then Continue For
                c.Dock = DockStyle.Fill
                c.Visible = g Is _active
                If g Is _active Then c.BringToFront()
            Next
            For Each b As Control In _buttons.Controls
                b.Font = New Font(Font, If(b.Tag Is _active, FontStyle.Bold, FontStyle.Regular))
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is NavBarGroupControlContainer Then
                e.Control.Dock = DockStyle.Fill
                e.Control.Visible = False
                e.Control.BringToFront()
            End If
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing here, so each group added during initialisation
        ''' rebuilds the buttons at once, whereas DevExpress holds that work until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
