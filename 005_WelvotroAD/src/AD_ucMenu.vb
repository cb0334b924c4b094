' Builds a navigation menu in which each module row becomes a nav bar group, and each group holds
' a docked tree view filled with that module's menu rows, with child rows added recursively.
' MenuLoad runs the whole build and should be called after AppID is set: it fetches the menu list,
' then ModuleLoad rebuilds every group. TreeList keeps each created tree so ChangeColor and
' TreeAll can reach them later, and a tree's Tag holds the same module ID as its group's Name.
' Double-clicking a leaf opens its form through a worker thread that marshals back to the UI
' thread, and also asks the parent form to navigate to the node's link.
Imports System.Threading
Imports DevExpress.XtraNavBar
Imports Welvotro.CL.CL_clsMenuList
Imports Welvotro.CL.CL_clsModuleList
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.AP
Imports Welvotro.Libs

Partial Public Class AD_ucMenu
    ''' <summary>
    ''' Copied into both list objects before they load, so it must be set before MenuLoad.
    ''' </summary>
    Public Property AppID As String
    ''' <summary>
    ''' Holds one tree per module group, in the order the groups were added.
    ''' </summary>
    Private Property TreeList As New List(Of TreeView)
    Private Property MenuList As AD_clsMenuList
    Private Property ModuleList As AD_clsModuleList
    'Load Modules
    Public Sub MenuLoad()
        ' ListGet must run before ModuleLoad, because TreeView and ChildNode query this shared
        ' instance through its ModuleID and ParentID settings.
        MenuList = New AD_clsMenuList()
        MenuList.AppID = AppID
        TreeList.Clear()
        MenuList.ListGet()
        ModuleLoad()
    End Sub
    'Change Color
    Public Sub ChangeColor()
        If (JS_DesignMode) Then Return
        ' Before the first MenuLoad there are no trees, so nothing is recolored.
        If TreeList.Count <= 0 Then Return
        For i = 0 To TreeList.Count - 1
            TreeList.Item(i).BackColor = JS_BackColor
            TreeList.Item(i).ForeColor = JS_ForeColor
        Next
    End Sub
    'Open All Nodes
    Public Sub TreeAll()
        'Tim TreeNode can thao tac theo TAG duoc truyen
        Dim _Name = navMenuERP.ActiveGroup.Name
        ' Only the tree whose Tag matches the active group's Name is affected, and the state of
        ' its first root node decides the action, so repeated calls alternate between collapsing
        ' and expanding.
        For Each _Tree In TreeList
            If Not _Tree.Tag.Equals(_Name) Then Continue For
            If _Tree.Nodes.Count > 0 Then
                If (_Tree.Nodes.Item(0).IsExpanded) Then
                    _Tree.CollapseAll()
                Else
                    _Tree.ExpandAll()
                End If
            End If
        Next
    End Sub
    'Load Modules
    Private Sub ModuleLoad()
        ModuleList = New AD_clsModuleList
        ModuleList.AppID = AppID
        ModuleList.DataLoad()
        'Xoa nhung MODULE Cu
        navMenuERP.Groups.Clear()
        For Each _Row As DataRow In ModuleList.DataList.Rows
            Dim _NavBarGroup As NavBarGroup = New NavBarGroup
            With _NavBarGroup
                .Name = _Row("ModuleID")
                .Caption = _Row("ModuleName")
                ' The module ID is also the key into imlModule, so a module with no matching image
                ' gets none.
                .LargeImage = imlModule.Images(.Name)
                .SmallImage = imlModule.Images(.Name)
                .GroupCaptionUseImage = NavBarImage.Large
                ' ControlContainer style lets the group host the tree view through the container
                ' that TreeView attaches.
                .GroupStyle = NavBarGroupStyle.ControlContainer
                .Appearance.Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End With
            navMenuERP.Groups.Add(_NavBarGroup)
            'Tim MENU theo Module
            TreeView(_NavBarGroup)
        Next
        navMenuERP.Refresh()
    End Sub

    Private Sub TreeView(ByVal grp As NavBarGroup)
        Dim _TreeView As TreeView = New TreeView()

        Dim _NB_GroupContainer As NavBarGroupControlContainer = New NavBarGroupControlContainer

        navMenuERP.Controls.Add(_NB_GroupContainer)
        grp.ControlContainer = _NB_GroupContainer

        _NB_GroupContainer.Controls.Add(_TreeView)

        With _TreeView
            .Name = "tv" & grp.Name
            .Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .BorderStyle = BorderStyle.None
            .Dock = DockStyle.Fill
            .Height = 300
            .BackColor = JS_BackColor
            .ForeColor = JS_ForeColor
            .ImageList = imlMenu
            .ImageIndex = 0
            .SelectedImageIndex = 2
            .ShowNodeToolTips = True
            .Tag = grp.Name 'Xac dinh Module
        End With
        TreeList.Add(_TreeView)

        ' Set before MenuRoot so the root rows belong to this group's module.
        MenuList.ModuleID = grp.Name
        Dim _MenuTab As DataTable = MenuList.MenuRoot()

        ' Redraw is suspended while nodes are added and resumed by EndUpdate.
        _TreeView.BeginUpdate()
        For Each _Row As DataRow In _MenuTab.Rows
            Dim _Node As TreeNode = New TreeNode()
            With _Node
                .Name = _Row("MenuID")
                .Text = _Row("MenuName")

                ' With MenuID "A01", MenuName "Sales" and an empty Tooltip, the tip becomes "A01 -
                ' Sales", otherwise it becomes "A01 - " followed by the Tooltip.
                If (_Row("Tooltip").Equals("")) Then
                    .ToolTipText = _Row("MenuID") & " - " & _Row("MenuName")
                Else
                    .ToolTipText = _Row("MenuID") & " - " & _Row("Tooltip")
                End If

                ' The link kept here is read back by NodeMouseDoubleClick.
                .Tag = _Row("UrlLink")
                .ImageIndex = 0
            End With
            _TreeView.Nodes.Add(_Node)

            ' Parents recurse into ChildNode, while leaves that are not allowed are still added
            ' but drawn in Tomato.
            If ((_Row("IsParent"))) Then
                ChildNode(_Node)
            Else
                If (_Row("IsAllow")) Then Continue For
                _Node.ForeColor = Color.Tomato
            End If
        Next
        _TreeView.EndUpdate()

        _TreeView.ExpandAll()
        If _TreeView.Nodes.Count > 0 Then _TreeView.SelectedNode = _TreeView.Nodes(0)
        AddHandler _TreeView.NodeMouseDoubleClick, AddressOf NodeMouseDoubleClick
    End Sub
    ''' <summary>
    ''' The child table is fetched before the loop, so deeper calls that reset ParentID do not
    ''' change the rows being walked here.
    ''' </summary>
    Private Sub ChildNode(pNode As TreeNode)
        MenuList.ParentID = pNode.Name
        Dim _Table = MenuList.MenuChild()

        For Each _Row As DataRow In _Table.Rows
            ' Rows with these IDs are skipped along with all of their children.
            If ({"IMZ1", "IMZ2", "MZ91", "MZ92", "MZ94"}).Contains(CStr(_Row("MenuID"))) Then Continue For

            Dim _Node = New TreeNode()
            With _Node
                .Name = _Row("MenuID")
                .Text = _Row("MenuName")

                If (_Row("Tooltip").Equals("")) Then
                    .ToolTipText = _Row("MenuID") & " - " & _Row("MenuName")
                Else
                    .ToolTipText = _Row("MenuID") & " - " & _Row("Tooltip")
                End If

                .Tag = _Row("UrlLink")
                ' Leaves use image 1, and the parent branch below switches to image 0.
                .ImageIndex = 1
            End With
            pNode.Nodes.Add(_Node)
            If ((_Row("IsParent"))) Then
                _Node.ImageIndex = 0
                ChildNode(_Node)
            Else
                If (_Row("IsAllow")) Then Continue For
                _Node.ForeColor = Color.Tomato
            End If
        Next
    End Sub

    Public Delegate Sub CallBack()
    Private Property IsProcessing As Boolean
    'Goi Form theo Menu
    Private Sub CallForm(node As TreeNode)
        ' Setting this first makes double-clicks ignored until the Finally block clears it.
        IsProcessing = True
        ' Started on a worker thread, the call re-enters itself through Invoke so the form is
        ' opened on the UI thread.
        If (InvokeRequired) Then
            Dim cb As CallBack
            cb = Sub() CallForm(node)
            Invoke(cb)
        Else
            Try
                JS_WaitFormShow()
                Dim _Menu As JS_MenuAllow = New JS_MenuAllow() With {.MenuID = node.Name, .MenuName = node.Text}
                AP_Menu.MenuMdi(_Menu)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                IsProcessing = False
                JS_WaitFormClose()
            End Try
        End If
    End Sub
    'Event From Treeview
    Private Sub NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)
        ' Only multi-click left-button presses on leaf nodes pass these checks.
        If e.Node.Nodes.Count > 0 Then Return
        If Not (e.Clicks > 1) Then Return
        If Not (e.Button = MouseButtons.Left) Then Return
        'Kiem tra tinh nhat quan
        If IsProcessing Then Return
        Dim t As Thread
        ' The thread is started and not awaited, so navigation below proceeds at once.
        t = New Thread(Sub() CallForm(e.Node))
        t.Start()

        ' ParentForm is held as Object so GotoUrl is late-bound, and an empty Tag sends a fixed
        ' address instead of the node's link.
        Dim _Parent As Object = ParentForm
        If _Parent Is Nothing Then Return
        If e.Node.Tag.Equals("") Then
            _Parent.GotoUrl("www.company.example")
        Else
            _Parent.GotoUrl(e.Node.Tag)
        End If
    End Sub
End Class
