' Stand-in for DevExpress Utils: pop-up menus (shown as a ContextMenuStrip), tool tips, mouse args, image collections.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils
    Public Class DXMouseEventArgs
        Inherits MouseEventArgs
        Public Property Handled As Boolean
        Public Sub New(button As MouseButtons, clicks As Integer, x As Integer, y As Integer, delta As Integer)
            MyBase.New(button, clicks, x, y, delta)
        End Sub
        Public Sub New(button As MouseButtons, clicks As Integer, x As Integer, y As Integer, delta As Integer, handled As Boolean)
            MyBase.New(button, clicks, x, y, delta)
            Me.Handled = handled
        End Sub
        Public Shared Function GetMouseArgs(e As EventArgs) As DXMouseEventArgs
            Dim m = TryCast(e, DXMouseEventArgs)
            If m IsNot Nothing Then Return m
            Dim me2 = TryCast(e, MouseEventArgs)
            If me2 IsNot Nothing Then Return New DXMouseEventArgs(me2.Button, me2.Clicks, me2.X, me2.Y, me2.Delta)
            Dim p = Control.MousePosition
            Return New DXMouseEventArgs(Control.MouseButtons, 1, p.X, p.Y, 0)
        End Function
        ''' <summary>
        ''' The control argument is ignored here, so for arguments that are not mouse events X and Y
        ''' stay in screen coordinates, whereas DevExpress converts the cursor position to that
        ''' control's client coordinates.
        ''' </summary>
        Public Shared Function GetMouseArgs(c As Control, e As EventArgs) As DXMouseEventArgs
            Return GetMouseArgs(e)
        End Function
    End Class

    ''' Tool tips for controls; GetActiveObjectInfo lets the code supply the text under the mouse.
    Partial Public Class ToolTipController
        Inherits Component
        ' Made when first used: under Mono a ToolTip holds a window from the start, and most never show one.
        Private ReadOnly _tip As New Lazy(Of ToolTip)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceTitle As New AppearanceObject
        Public Property AllowHtmlText As Boolean
        Public Property AutoPopDelay As Integer = 5000
        ''' <summary>
        ''' InitialDelay and ReshowDelay are only stored and never passed to the ToolTip, unlike
        ''' DevExpress, where they set the waits before a hint appears.
        ''' </summary>
        Public Property InitialDelay As Integer = 500
        Public Property ReshowDelay As Integer = 100
        Public Property KeepWhileHovered As Boolean
        Public Property Rounded As Boolean
        Public Property ShowBeak As Boolean
        Public Property ShowShadow As Boolean
        Public Property ToolTipType As ToolTipType
        Public Property ToolTipLocation As Integer
        Public Property IconType As ToolTipIconType
        Public Property IconSize As Integer
        Public Property ToolTipStyle As Integer
        Public Property CloseOnClick As DefaultBoolean
        ''' <summary>
        ''' Active is never read in this stub, so hints still show when it is False, whereas
        ''' DevExpress suppresses them.
        ''' </summary>
        Public Property Active As Boolean = True
        Public Event GetActiveObjectInfo As ToolTipControllerGetActiveObjectInfoEventHandler
        ''' <summary>
        ''' BeforeShow is never raised in this stub, while DevExpress raises it before each hint is
        ''' shown.
        ''' </summary>
        Public Event BeforeShow As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Shared ReadOnly Property DefaultController As New ToolTipController
        Public Sub SetToolTip(c As Control, text As String)
            _tip.Value.SetToolTip(c, text)
        End Sub
        ''' <summary>
        ''' SetTitle and SetToolTipIconType do nothing here, whereas DevExpress stores the title and
        ''' icon for the control and shows them with its hint.
        ''' </summary>
        Public Sub SetTitle(c As Control, title As String)
        End Sub
        Public Sub SetToolTipIconType(c As Control, t As ToolTipIconType)
        End Sub
        Public Sub SetSuperTip(c As Control, tip As SuperToolTip)
            If tip IsNot Nothing Then _tip.Value.SetToolTip(c, tip.ToString())
        End Sub
        Public Sub ShowHint(text As String)
            ShowHint(text, Control.MousePosition)
        End Sub
        Public Sub ShowHint(text As String, location As Point)
            Dim f = Form.ActiveForm
            If f IsNot Nothing Then _tip.Value.Show(text, f, f.PointToClient(location), AutoPopDelay)
        End Sub
        ''' <summary>
        ''' The title becomes the first line of plain text, not a separate heading as in DevExpress.
        ''' </summary>
        Public Sub ShowHint(text As String, title As String)
            ShowHint(If(String.IsNullOrEmpty(title), text, title & Environment.NewLine & text))
        End Sub
        Public Sub ShowHint(info As ToolTipControlInfo)
            If info IsNot Nothing Then ShowHint(info.Text)
        End Sub
        Public Sub ShowHint(info As ToolTipControlInfo, location As Point)
            If info IsNot Nothing Then ShowHint(info.Text, location)
        End Sub
        Public Sub HideHint()
            Dim f = Form.ActiveForm
            If f IsNot Nothing Then _tip.Value.Hide(f)
        End Sub
        ''' Asks the GetActiveObjectInfo handlers what to show for a control at a point, and shows it.
        Public Sub ShowFor(c As Control, p As Point)
            Dim e As New ToolTipControllerGetActiveObjectInfoEventArgs(c, Nothing, p)
            RaiseEvent GetActiveObjectInfo(Me, e)
            If e.Info IsNot Nothing AndAlso Not String.IsNullOrEmpty(e.Info.Text) Then _tip.Value.Show(e.Info.Text, c, p.X + 12, p.Y + 12, AutoPopDelay)
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _tip.IsValueCreated Then _tip.Value.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Partial Public Class ToolTipControlInfo
        Public Property [Object] As Object
        Public Property Text As String = ""
        Public Property Title As String = ""
        Public Property IconType As ToolTipIconType
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipType As ToolTipType
        Public Property ToolTipLocation As Integer
        Public Property ToolTipPosition As Point
        Public Property Interval As Integer
        Public Property AllowHtmlText As DefaultBoolean
        Public Property HideHintOnMouseMove As Boolean
        Public Property ImmediateToolTip As Boolean
        Public Sub New()
        End Sub
        Public Sub New([object] As Object, text As String)
            Me.Object = [object] : Me.Text = Convert.ToString(text)
        End Sub
        Public Sub New([object] As Object, text As String, title As String)
            Me.New([object], text)
            Me.Title = title
        End Sub
        Public Sub New([object] As Object, text As String, iconType As ToolTipIconType)
            Me.New([object], text)
            Me.IconType = iconType
        End Sub
        Public Sub New([object] As Object, text As String, title As String, iconType As ToolTipIconType)
            Me.New([object], text, title)
            Me.IconType = iconType
        End Sub
    End Class

    Public Class ToolTipControllerGetActiveObjectInfoEventArgs
        Inherits EventArgs
        Public ReadOnly Property SelectedControl As Control
        Public ReadOnly Property SelectedObject As Object
        Public ReadOnly Property ControlMousePosition As Point
        Public Property Info As ToolTipControlInfo
        Public Sub New(control As Control, selectedObject As Object, p As Point)
            SelectedControl = control : Me.SelectedObject = selectedObject : ControlMousePosition = p
        End Sub
    End Class
    Public Delegate Sub ToolTipControllerGetActiveObjectInfoEventHandler(sender As Object, e As ToolTipControllerGetActiveObjectInfoEventArgs)

    ''' A list of images by index or key.
    Partial Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Private ReadOnly _images As New List(Of Image)
        Private ReadOnly _keys As New List(Of String)
        Public Property ImageSize As Size = New Size(16, 16)
        Public Property TransparentColor As Color
        ''' <summary>
        ''' Assigning ImageStream only stores the object and loads no images, unlike DevExpress,
        ''' which fills the collection from the stream.
        ''' </summary>
        Public Property ImageStream As Object
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Images As ImageCollection
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _images.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Image
            Get
                Return If(index >= 0 AndAlso index < _images.Count, _images(index), Nothing)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As Image
            Get
                Dim i = _keys.IndexOf(key)
                Return If(i >= 0, _images(i), Nothing)
            End Get
        End Property
        Public Sub AddImage(image As Image)
            AddImage(image, "")
        End Sub
        Public Sub AddImage(image As Image, key As String)
            _images.Add(image) : _keys.Add(If(key, ""))
        End Sub
        Public Sub SetKeyName(index As Integer, key As String)
            If index >= 0 AndAlso index < _keys.Count Then _keys(index) = key
        End Sub
        Public Sub Add(image As Image)
            AddImage(image)
        End Sub
        Public Sub AddRange(images As Image())
            For Each i In images
                AddImage(i)
            Next
        End Sub
        Public Sub Clear()
            _images.Clear() : _keys.Clear()
        End Sub
        Public Function GetImage(index As Integer) As Image
            Return Item(index)
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class SvgImageCollection
        Inherits ImageCollection
    End Class
End Namespace

Namespace DevExpress.Utils.Menu
    Public Interface IDXMenuManager
    End Interface

    ''' A menu item; Click runs when it is picked.
    Partial Public Class DXMenuItem
        Public Property Caption As String = ""
        Public Property Tag As Object
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Image As Image
        Public Property Shortcut As Shortcut
        Public Property SuperTip As SuperToolTip
        Public ReadOnly Property ImageOptions As New MenuItemImageOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Event Click As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public Sub New(caption As String, click As EventHandler)
            Me.Caption = caption
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub
        Public Sub New(caption As String, click As EventHandler, image As Image)
            Me.New(caption, click)
            Me.Image = image
        End Sub
        ''' <summary>
        ''' svgImage is ignored here, whereas DevExpress assigns it as the item's SVG image.
        ''' </summary>
        Public Sub New(caption As String, click As EventHandler, image As Image, svgImage As Object)
            Me.New(caption, click, image)
        End Sub
        Public Sub New(caption As String, click As EventHandler, shortcut As Shortcut)
            Me.New(caption, click)
            Me.Shortcut = shortcut
        End Sub
        Public Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        Public Sub GenerateClickEvent()
            OnClick()
        End Sub
        ''' The Windows Forms item that shows this one.
        Public Overridable Function ToToolStripItem() As ToolStripItem
            Dim t As New ToolStripMenuItem(Caption, If(Image, ImageOptions.Image)) With {.Visible = Visible, .Enabled = Enabled, .Tag = Me}
            AddHandler t.Click, Sub() OnClick()
            Return t
        End Function
    End Class

    Partial Public Class MenuItemImageOptions
        Public Property Image As Image
        Public Property SvgImage As Object
        Public Property SvgImageSize As Size
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
    End Class

    Partial Public Class DXMenuCheckItem
        Inherits DXMenuItem
        ''' <summary>
        ''' Setting Checked directly raises no CheckedChanged here, only a click on the built menu
        ''' item does, whereas DevExpress raises it whenever the value changes.
        ''' </summary>
        Public Property Checked As Boolean
        Public Event CheckedChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            MyBase.New(caption)
        End Sub
        Public Sub New(caption As String, check As Boolean)
            MyBase.New(caption)
            Checked = check
        End Sub
        Public Sub New(caption As String, check As Boolean, image As Image, checkedChanged As EventHandler)
            MyBase.New(caption, Nothing, image)
            Checked = check
            If checkedChanged IsNot Nothing Then AddHandler Me.CheckedChanged, checkedChanged
        End Sub
        Public Overrides Function ToToolStripItem() As ToolStripItem
            Dim t = CType(MyBase.ToToolStripItem(), ToolStripMenuItem)
            t.Checked = Checked
            AddHandler t.Click, Sub()
                                    Checked = Not Checked
                                    RaiseEvent CheckedChanged(Me, EventArgs.Empty)
                                End Sub
            Return t
        End Function
    End Class

    Partial Public Class DXMenuItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of DXMenuItem)
        Public Sub AddRange(items As DXMenuItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Partial Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public ReadOnly Property Items As New DXMenuItemCollection
        Public Event BeforePopup As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            MyBase.New(caption)
        End Sub
        Public Sub New(caption As String, click As EventHandler)
            MyBase.New(caption, click)
        End Sub
        Public Sub New(caption As String, click As EventHandler, image As Image)
            MyBase.New(caption, click, image)
        End Sub
        Protected Sub RaiseBeforePopup()
            RaiseEvent BeforePopup(Me, EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Sub-menus are built in full at once, and only the root's BeforePopup is raised, in
        ''' ShowPopup, so items a sub-menu adds in its own BeforePopup never appear. DevExpress
        ''' raises it as each sub-menu opens.
        ''' </summary>
        Public Overrides Function ToToolStripItem() As ToolStripItem
            Dim t = CType(MyBase.ToToolStripItem(), ToolStripMenuItem)
            AddItems(t.DropDownItems, Items)
            Return t
        End Function
        Friend Shared Sub AddItems(target As ToolStripItemCollection, items As DXMenuItemCollection)
            For Each i In items
                If i.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(i.ToToolStripItem())
            Next
        End Sub
    End Class

    ''' A pop-up menu; shown as a ContextMenuStrip.
    Partial Public Class DXPopupMenu
        Inherits DXSubMenuItem
        Public Property MenuViewType As Integer
        Public Event CloseUp As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(closeUp As EventHandler)
            If closeUp IsNot Nothing Then AddHandler Me.CloseUp, closeUp
        End Sub
        Public Function ToContextMenuStrip() As ContextMenuStrip
            Dim m As New ContextMenuStrip
            AddItems(m.Items, Items)
            AddHandler m.Closed, Sub() RaiseEvent CloseUp(Me, EventArgs.Empty)
            Return m
        End Function
        Public Sub ShowPopup(control As Control, location As Point)
            RaiseBeforePopup()
            Dim m = ToContextMenuStrip()
            If m.Items.Count > 0 Then m.Show(control, location)
        End Sub
    End Class

    Public Enum MenuViewType
        Menu = 0
        RibbonMiniToolbar = 1
        Toolbar = 2
    End Enum
End Namespace
