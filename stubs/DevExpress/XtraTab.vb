' Stand-in for DevExpress XtraTab: a tab control on Windows Forms' TabControl; header buttons as plain buttons; no painting.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraTab.Buttons
Imports DevExpress.XtraTab.ViewInfo

Namespace DevExpress.XtraTab
    Public Enum TabHeaderLocation
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
    End Enum
    Public Enum TabOrientation
        [Default] = 0
        Horizontal = 1
        Vertical = 2
    End Enum

    ''' Header appearances of a tab control's pages; each is a plain appearance bag.
    Partial Public Class PageAppearance
        Inherits AppearanceObject
        Public ReadOnly Property Header As New AppearanceObject
    End Class

    Partial Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
    End Class
    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    ''' A page of an XtraTabControl; PageVisible takes it out of (or back into) the control's shown tabs.
    Partial Public Class XtraTabPage
        Inherits TabPage
        Private _visible As Boolean = True, _enabled As Boolean = True
        Friend Owner As XtraTabControl
        ' The captions that Libs' language form keeps on a page (the first one and the translated one).
        Public Property Text1 As String
        Public Property Text2 As String
        Public ReadOnly Property Appearance As New PageAppearance
        Public Property Tooltip As String
            Get
                Return ToolTipText
            End Get
            Set(value As String)
                ToolTipText = value
            End Set
        End Property
        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                If Owner IsNot Nothing Then Owner.SyncPages()
            End Set
        End Property
        Public Property PageEnabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Enabled = value
            End Set
        End Property
    End Class

    ''' All pages of a tab control, hidden ones included, in their order.
    Partial Public Class XtraTabPageCollection
        Implements IEnumerable
        Private ReadOnly _owner As XtraTabControl
        Private ReadOnly _list As New List(Of XtraTabPage)
        Friend Sub New(owner As XtraTabControl)
            _owner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As XtraTabPage
            Get
                Return _list(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Public Function Add(page As XtraTabPage) As XtraTabPage
            Insert(_list.Count, page)
            Return page
        End Function
        Public Sub AddRange(pages As XtraTabPage())
            For Each p In pages
                Add(p)
            Next
        End Sub
        Public Sub Insert(index As Integer, page As XtraTabPage)
            If page Is Nothing OrElse _list.Contains(page) Then Return
            _list.Insert(Math.Min(index, _list.Count), page)
            page.Owner = _owner
            _owner.SyncPages()
        End Sub
        Public Function IndexOf(page As XtraTabPage) As Integer
            Return _list.IndexOf(page)
        End Function
        Public Function Contains(page As XtraTabPage) As Boolean
            Return _list.Contains(page)
        End Function
        Friend Function ToList() As List(Of XtraTabPage)
            Return _list
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.ToArray().GetEnumerator()
        End Function
    End Class

    ''' A tab control whose pages show and switch; raises SelectedPageChanged and CustomHeaderButtonClick.
    ''' Header buttons are shown as small buttons at the right end of the tab header strip.
    Partial Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Private _prev As XtraTabPage, _pending As XtraTabPage, _syncing As Boolean
        Private _buttonBar As FlowLayoutPanel
        ' Made when first used: under Mono a ToolTip holds a window from the start, and most never show one.
        Private ReadOnly _tip As New Lazy(Of ToolTip)
        Public Event SelectedPageChanged As TabPageChangedEventHandler
        Public Event CustomHeaderButtonClick As CustomHeaderButtonEventHandler
        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
        Public ReadOnly Property CustomHeaderButtons As CustomHeaderButtonCollection
        ''' <summary>
        ''' Appearance and AppearancePage are kept but never read, since this stub paints nothing;
        ''' in DevExpress they set the colors and fonts of the control and of its page headers.
        ''' </summary>
        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearancePage As New PageAppearance
        ''' <summary>
        ''' BorderStyle and HeaderOrientation are only stored here and change nothing on screen,
        ''' unlike DevExpress, where they set the control's border and turn the header captions
        ''' upright or sideways.
        ''' </summary>
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles
        Public Property HeaderOrientation As TabOrientation

        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
            CustomHeaderButtons = New CustomHeaderButtonCollection(Me)
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _tip.IsValueCreated Then _tip.Value.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value Is Nothing Then Return
                If MyBase.TabPages.Contains(value) Then SelectedTab = value : _pending = Nothing Else _pending = value
            End Set
        End Property
        Public Property SelectedTabPageIndex As Integer
            Get
                Return TabPages.IndexOf(SelectedTabPage)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then SelectedTabPage = TabPages(value)
            End Set
        End Property
        Public Shadows Property MultiLine As DefaultBoolean
            Get
                Return If(MyBase.Multiline, DefaultBoolean.True, DefaultBoolean.False)
            End Get
            Set(value As DefaultBoolean)
                MyBase.Multiline = (value = DefaultBoolean.True)
            End Set
        End Property
        Public Shadows Property RightToLeftLayout As DefaultBoolean
            Get
                Return If(MyBase.RightToLeftLayout, DefaultBoolean.True, DefaultBoolean.False)
            End Get
            Set(value As DefaultBoolean)
                MyBase.RightToLeftLayout = (value = DefaultBoolean.True)
            End Set
        End Property
        Public Property HeaderLocation As TabHeaderLocation
            Get
                Return CType(CInt(Alignment), TabHeaderLocation)
            End Get
            Set(value As TabHeaderLocation)
                Alignment = CType(CInt(value), TabAlignment)
            End Set
        End Property

        ''' Shows the visible pages of TabPages, in their order, as the control's tabs.
        Friend Sub SyncPages()
            If _syncing Then Return
            _syncing = True
            Try
                Dim sel = SelectedTab
                Dim shown = TabPages.ToList().Where(Function(p) p.PageVisible).ToList()
                Dim cur = MyBase.TabPages.Cast(Of TabPage)().ToList()
                If Not shown.Cast(Of TabPage)().SequenceEqual(cur) Then
                    For Each p In cur.Where(Function(x) TypeOf x Is XtraTabPage AndAlso Not shown.Contains(DirectCast(x, XtraTabPage)))
                        MyBase.TabPages.Remove(p)
                    Next
                    For i = 0 To shown.Count - 1
                        Dim at = MyBase.TabPages.IndexOf(shown(i))
                        If at = i Then Continue For
                        If at >= 0 Then MyBase.TabPages.Remove(shown(i))
                        MyBase.TabPages.Insert(i, shown(i))
                    Next
                    If sel IsNot Nothing AndAlso MyBase.TabPages.Contains(sel) Then SelectedTab = sel
                End If
                If _pending IsNot Nothing AndAlso MyBase.TabPages.Contains(_pending) Then SelectedTab = _pending : _pending = Nothing
            Finally
                _syncing = False
            End Try
            CheckSelection()
        End Sub

        ''' Designers may add pages through Controls; keep them in TabPages too.
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, XtraTabPage)
            If p IsNot Nothing AndAlso Not _syncing AndAlso Not TabPages.Contains(p) Then TabPages.Add(p)
        End Sub

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            Dim p = TryCast(e.TabPage, XtraTabPage)
            If p IsNot Nothing AndAlso Not p.PageEnabled Then e.Cancel = True : Return
            MyBase.OnSelecting(e)
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _syncing Then CheckSelection()
        End Sub
        Private Sub CheckSelection()
            Dim cur = SelectedTabPage
            If cur Is _prev Then Return
            Dim old = _prev
            _prev = cur
            ' The first page taking the selection as pages are added is no switch: no event.
            If old Is Nothing Then Return
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(old, cur))
        End Sub

        Friend Sub RaiseHeaderButtonClick(button As CustomHeaderButton)
            RaiseEvent CustomHeaderButtonClick(Me, New CustomHeaderButtonEventArgs(button))
        End Sub

        ''' Rebuilds the header buttons: plain buttons on the parent, over the right end of the header strip.
        Friend Sub RefreshHeaderButtons()
            ' Header buttons become ordinary Buttons in a panel on the parent control, set over
            ' the control's top right corner whatever HeaderLocation is, while DevExpress draws
            ' them inside the tab header strip itself.
            If _buttonBar Is Nothing Then
                If CustomHeaderButtons.Count = 0 Then Return
                _buttonBar = New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False, .Margin = System.Windows.Forms.Padding.Empty, .Padding = System.Windows.Forms.Padding.Empty}
                AddHandler _buttonBar.SizeChanged, Sub() PlaceHeaderButtons()
            End If
            DisposeControls(_buttonBar)
            For Each b As CustomHeaderButton In CustomHeaderButtons
                If Not b.Visible Then Continue For
                Dim img = If(b.ImageOptions.Image, b.Image)
                ' The header button's Width is not used, because AutoSize lets each Button size
                ' itself to its caption and image; DevExpress gives a header button the Width it
                ' was set to.
                Dim btn As New Button With {.Text = b.Caption, .Image = img, .Enabled = b.Enabled, .AutoSize = True, .Height = 20, .Margin = New System.Windows.Forms.Padding(1, 0, 1, 0), .Tag = b}
                If String.IsNullOrEmpty(b.Caption) AndAlso img Is Nothing Then btn.Text = If(String.IsNullOrEmpty(b.ToolTip), "...", b.ToolTip)
                btn.Font = New Font(Font.FontFamily, 7.5!)
                ' Only the plain ToolTip text is shown; a SuperTip given to the button is kept but
                ' never displayed, unlike DevExpress, which shows it on hover.
                _tip.Value.SetToolTip(btn, b.ToolTip)
                AddHandler btn.Click, Sub(s, e) RaiseHeaderButtonClick(DirectCast(DirectCast(s, Button).Tag, CustomHeaderButton))
                _buttonBar.Controls.Add(btn)
            Next
            PlaceHeaderButtons()
        End Sub
        Private Sub PlaceHeaderButtons()
            If _buttonBar Is Nothing Then Return
            If Parent Is Nothing Then _buttonBar.Parent = Nothing : Return
            If _buttonBar.Parent IsNot Parent Then _buttonBar.Parent = Parent
            _buttonBar.Visible = Visible
            _buttonBar.Location = New Point(Right - _buttonBar.Width - 2, Top)
            _buttonBar.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            _buttonBar.BringToFront()
        End Sub
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            PlaceHeaderButtons()
        End Sub
        Protected Overrides Sub OnLocationChanged(e As EventArgs)
            MyBase.OnLocationChanged(e)
            PlaceHeaderButtons()
        End Sub
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            PlaceHeaderButtons()
        End Sub
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            PlaceHeaderButtons()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RefreshHeaderButtons()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab.Buttons
    ''' A button in a tab control's header; clicking it raises the control's CustomHeaderButtonClick.
    Partial Public Class CustomHeaderButton
        Inherits XtraEditors.Controls.EditorButton
        Friend Owner As XtraTabControl
        Public Property IsChecked As Boolean
        Public Shadows Property Enabled As Boolean
            Get
                Return MyBase.Enabled
            End Get
            Set(value As Boolean)
                MyBase.Enabled = value
                If Owner IsNot Nothing Then Owner.RefreshHeaderButtons()
            End Set
        End Property
        Public Shadows Property Visible As Boolean
            Get
                Return MyBase.Visible
            End Get
            Set(value As Boolean)
                MyBase.Visible = value
                If Owner IsNot Nothing Then Owner.RefreshHeaderButtons()
            End Set
        End Property
        Public Sub New()
            Kind = XtraEditors.Controls.ButtonPredefines.Glyph
        End Sub
        Public Sub New(kind As XtraEditors.Controls.ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, imageOptions As XtraEditors.Controls.EditorButtonImageOptions, appearance As AppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip)
            Me.Kind = kind : Me.Caption = caption : Me.Width = width : MyBase.Enabled = enabled : MyBase.Visible = visible
            If imageOptions IsNot Nothing Then Me.ImageOptions.Image = imageOptions.Image : Me.Image = imageOptions.Image
            Dim sa = TryCast(appearance, SerializableAppearanceObject)
            If sa IsNot Nothing Then Me.Appearance = sa
            Me.ToolTip = toolTip : Me.Tag = tag : Me.SuperTip = superTip
        End Sub
        Public Sub New(kind As XtraEditors.Controls.ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, imageLocation As XtraEditors.ImageLocation, image As Image, appearance As AppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip, enableImageTransparency As Boolean)
            ' imageLocation and enableImageTransparency are dropped, so where the image sits
            ' beside the caption is left to Button's default; DevExpress places the image as
            ' imageLocation says.
            Me.New(kind, caption, width, enabled, visible, New XtraEditors.Controls.EditorButtonImageOptions With {.Image = image}, appearance, toolTip, tag, superTip)
        End Sub
        Public Sub New(kind As XtraEditors.Controls.ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, imageOptions As XtraEditors.Controls.EditorButtonImageOptions, appearance As AppearanceObject, appearanceHovered As AppearanceObject, appearancePressed As AppearanceObject, appearanceDisabled As AppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip)
            ' appearanceHovered, appearancePressed and appearanceDisabled are dropped; DevExpress
            ' uses them for the button's look when it is hovered, pressed or disabled.
            Me.New(kind, caption, width, enabled, visible, imageOptions, appearance, toolTip, tag, superTip)
        End Sub
    End Class

    Partial Public Class CustomHeaderButtonCollection
        Implements IEnumerable
        Private ReadOnly _owner As XtraTabControl
        Private ReadOnly _list As New List(Of CustomHeaderButton)
        Friend Sub New(owner As XtraTabControl)
            _owner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As CustomHeaderButton
            Get
                Return _list(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Public Sub AddRange(buttons As CustomHeaderButton())
            For Each b In buttons
                b.Owner = _owner
            Next
            _list.AddRange(buttons) : _owner.RefreshHeaderButtons()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraTab.ViewInfo
    Partial Public Class CustomHeaderButtonEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As CustomHeaderButton
        Public Sub New(button As CustomHeaderButton)
            Me.Button = button
        End Sub
    End Class
    Public Delegate Sub CustomHeaderButtonEventHandler(sender As Object, e As CustomHeaderButtonEventArgs)
End Namespace
