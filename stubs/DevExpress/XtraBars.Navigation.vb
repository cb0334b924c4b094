' Stand-in for DevExpress XtraBars Navigation: a tab pane on Windows Forms' TabControl whose navigation pages are tab pages,
' and an office navigation bar as a strip of buttons raising ItemClick. No painting or animation.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraBars.Navigation
    Public Enum ItemShowMode
        [Default] = 0
        Image = 1
        Text = 2
        ImageAndText = 3
    End Enum

    Partial Public Class NavigationPageProperties
        Public Property ShowMode As ItemShowMode
    End Class

    ''' A page of a tab pane; its Caption is the tab's header text.
    Partial Public Class NavigationPageBase
        Inherits XtraTab.XtraTabPage
        Private _caption As String
        Public ReadOnly Property Properties As New NavigationPageProperties
        ''' <summary>
        ''' Image, like ShowMode in the page properties, is kept but never shown, so tab headers
        ''' carry only the caption text in this stub, unlike DevExpress's tab pane, which can show
        ''' the page image.
        ''' </summary>
        Public Property Image As Image
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : MyBase.Text = value
            End Set
        End Property
    End Class
    Partial Public Class TabNavigationPage
        Inherits NavigationPageBase
    End Class

    Partial Public Class SelectedPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property OldPage As NavigationPageBase
        Public ReadOnly Property Page As NavigationPageBase
        Public Sub New(oldPage As NavigationPageBase, page As NavigationPageBase)
            Me.OldPage = oldPage : Me.Page = page
        End Sub
    End Class
    Public Delegate Sub SelectedPageChangedEventHandler(sender As Object, e As SelectedPageChangedEventArgs)

    Partial Public Class NavigationPageCollection
        Inherits List(Of NavigationPageBase)
        Private ReadOnly _owner As TabPane
        Friend Sub New(owner As TabPane)
            _owner = owner
        End Sub
        Public Shadows Sub Add(page As NavigationPageBase)
            If page Is Nothing OrElse Contains(page) Then Return
            MyBase.Add(page)
            If Not _owner.TabPages.Contains(page) Then _owner.TabPages.Add(page)
        End Sub
        Public Shadows Sub AddRange(pages As NavigationPageBase())
            For Each p In pages
                Add(p)
            Next
        End Sub
    End Class

    ''' A tab pane: pages switch as tabs and raise SelectedPageChanged.
    Partial Public Class TabPane
        Inherits TabControl
        Implements ISupportInitialize
        Private _prev As NavigationPageBase
        Public ReadOnly Property Pages As NavigationPageCollection
        Public ReadOnly Property PageProperties As New NavigationPageProperties
        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public Property RegularSize As Size
        Public Event SelectedPageChanged As SelectedPageChangedEventHandler
        Public Sub New()
            Pages = New NavigationPageCollection(Me)
        End Sub
        Public Property SelectedPage As NavigationPageBase
            Get
                Return TryCast(SelectedTab, NavigationPageBase)
            End Get
            Set(value As NavigationPageBase)
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, NavigationPageBase)
            If p IsNot Nothing AndAlso Not Pages.Contains(p) Then Pages.Add(p)
            CheckSelection()
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckSelection()
        End Sub
        Private Sub CheckSelection()
            Dim cur = SelectedPage
            If cur Is _prev Then Return
            Dim old = _prev
            _prev = cur
            ' The first page taking the selection as pages are added is no switch: no event.
            If old Is Nothing Then Return
            RaiseEvent SelectedPageChanged(Me, New SelectedPageChangedEventArgs(old, cur))
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' An item of an office navigation bar.
    Partial Public Class NavigationBarItem
        Inherits Component
        Private _visible As Boolean = True, _enabled As Boolean = True, _text As String
        Friend Owner As OfficeNavigationBar
        Public Property Name As String
        Public Property Tag As Object
        Public Property Image As Image
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : Changed()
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
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property
        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.RefreshItems()
        End Sub
    End Class

    Partial Public Class NavigationBarItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As NavigationBarItem
        Public Sub New(item As NavigationBarItem)
            Me.Item = item
        End Sub
    End Class
    Public Delegate Sub NavigationBarItemClickEventHandler(sender As Object, e As NavigationBarItemEventArgs)

    Partial Public Class NavigationBarItemCollection
        Inherits List(Of NavigationBarItem)
        Private ReadOnly _owner As OfficeNavigationBar
        Friend Sub New(owner As OfficeNavigationBar)
            _owner = owner
        End Sub
        Public Shadows Sub AddRange(items As NavigationBarItem())
            For Each i In items
                i.Owner = _owner
            Next
            MyBase.AddRange(items) : _owner.RefreshItems()
        End Sub
    End Class

    ''' A strip of its visible items as buttons; a click raises ItemClick with the item and selects it.
    Partial Public Class OfficeNavigationBar
        Inherits FlowLayoutPanel
        Implements ISupportInitialize
        Public ReadOnly Property Items As NavigationBarItemCollection
        Public Event ItemClick As NavigationBarItemClickEventHandler
        Public Sub New()
            Items = New NavigationBarItemCollection(Me)
            WrapContents = False
        End Sub
        Friend Sub RefreshItems()
            SuspendLayout()
            DisposeControls(Me)
            For Each it In Items
                If Not it.Visible Then Continue For
                Dim item = it
                Dim b As New Button With {.Text = item.Text, .Image = item.Image, .Enabled = item.Enabled, .AutoSize = True, .FlatStyle = FlatStyle.Flat, .TextImageRelation = TextImageRelation.ImageBeforeText}
                AddHandler b.Click, Sub() OnItemClick(item)
                Controls.Add(b)
            Next
            ResumeLayout()
        End Sub
        ''' <summary>
        ''' Only ItemClick is raised, and the bar keeps no selected item in this stub, unlike
        ''' DevExpress, where a click also makes the item the bar's selected one.
        ''' </summary>
        Private Sub OnItemClick(item As NavigationBarItem)
            RaiseEvent ItemClick(Me, New NavigationBarItemEventArgs(item))
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
