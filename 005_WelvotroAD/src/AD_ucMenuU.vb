' Builds a personal menu panel: a single nav bar group hosts a tree view that is filled from the
' user's menu rows, with root rows first and children added recursively under each parent.
' MenuLoad must run first, because it creates and loads MenuList, which TreeView and ChildNode
' then read. Each tree built is kept in TreeList so that ChangeColor can apply theme colours to it
' later. Double-clicking a leaf opens its form through a worker thread that hands the work back to
' the UI thread. It also sends the parent form to the node's link.
Imports System.Threading
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports Welvotro.AP
Imports Welvotro.Libs
Imports System.Linq

Public Class AD_ucMenuU
    Inherits XtraUserControl

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Delegate Sub CallBack()
#Region "Private members"
    Public Property AppID As String = "ERP"
    ''' <summary>
    ''' Cleared by MenuLoad before each rebuild, and filled by TreeView with each tree it creates.
    ''' </summary>
    Private Property TreeList As New List(Of TreeView)
    Private Property MenuList As AD_clsMenuUser
#End Region

    ''' <summary>
    ''' Order matters: MenuList must be created and loaded before ModuleAdd, because the
    ''' tree-building methods query it.
    ''' </summary>
    Public Sub MenuLoad()
        MenuList = New AD_clsMenuUser
        TreeList.Clear()
        MenuList.ListGet()
        ModuleAdd()
    End Sub
    Public Sub ChangeColor()
        If JS_DesignMode Then Return
        ' Returns early if no tree has been built yet, e.g. when this is called before MenuLoad.
        If TreeList.Count <= 0 Then Return
        For iRow As Integer = 0 To TreeList.Count - 1
            TreeList(iRow).BackColor = JS_BackColor
            TreeList(iRow).ForeColor = JS_ForeColor
        Next
    End Sub
    Private Sub ModuleAdd()
        ' Clearing the groups first keeps repeated MenuLoad calls from stacking duplicate groups.
        navMenu.Groups.Clear()
        Dim Menu As New NavBarGroup
        With Menu
            .Name = "mnuUser"
            .Caption = "Menu cá nhân"
            .LargeImage = imlModule.Images(0)
            .SmallImage = imlModule.Images(0)
            .GroupCaptionUseImage = NavBarImage.Large
            ' The ControlContainer style lets the group host the container and tree view that
            ' TreeView attaches.
            .GroupStyle = NavBarGroupStyle.ControlContainer
            .Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End With
        navMenu.Groups.Add(Menu)
        TreeView(Menu)
        navMenu.Refresh()
    End Sub
    Private Sub TreeView(_Group As NavBarGroup)
        Dim treView As New TreeView
        Dim Container As New NavBarGroupControlContainer
        navMenu.Controls.Add(Container)
        _Group.ControlContainer = Container
        Container.Controls.Add(treView)
        With treView
            .Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .BorderStyle = BorderStyle.None
            .Dock = DockStyle.Fill
            .Height = 300
            .BackColor = JS_BackColor
            .ForeColor = JS_ForeColor
            .ImageList = imlMenu
            .ImageIndex = 0
            .SelectedImageIndex = 2
            .ShowNodeToolTips = True
        End With
        TreeList.Add(treView)
        Dim dt = MenuList.MenuRoot()
        ' Redrawing is suspended while every node is added, then resumed before expanding.
        treView.BeginUpdate()
        For Each dr As DataRow In dt.Rows
            Dim Node As New TreeNode
            With Node
                ' Name carries MenuID, which ChildNode uses as the parent key and CallForm as the
                ' form ID. Tag carries the link used on double-click.
                .Name = dr("MenuID")
                .Text = dr("MenuName1")
                .ToolTipText = dr("MenuID") & " - " & dr("MenuName1")
                .Tag = dr("UrlLink")
                .ImageIndex = 0
            End With
            treView.Nodes.Add(Node)
            ' Parent rows recurse for their children. A leaf keeps the default colour only when
            ' IsAllow is set; otherwise it is drawn in Tomato.
            If dr("IsParent") Then
                ChildNode(Node)
            Else
                If dr("IsAllow") Then Continue For
                Node.ForeColor = Color.Tomato
            End If
        Next
        treView.EndUpdate()
        treView.ExpandAll()
        If treView.Nodes.Count > 0 Then treView.SelectedNode = treView.Nodes.Item(0)
        AddHandler treView.NodeMouseDoubleClick, AddressOf NodeMouseDoubleClick
    End Sub
    Private Sub ChildNode(pNode As TreeNode)
        ' ParentID is shared state that each recursive call overwrites, so it is set at the start
        ' of every call, just before that call's children are fetched.
        MenuList.ParentID = pNode.Name
        Dim dt = MenuList.MenuChild
        For Each dr As DataRow In dt.Rows
            Dim Node As New TreeNode
            With Node
                .Name = dr("MenuID")
                .Text = dr("MenuName1")
                .ToolTipText = dr("MenuID") & " - " & dr("MenuName1")
                .Tag = dr("UrlLink")
                ' Children start with image 1; a child that is itself a parent switches to image
                ' 0, as root nodes use.
                .ImageIndex = 1
            End With
            pNode.Nodes.Add(Node)
            If dr("IsParent") Then
                Node.ImageIndex = 0
                ChildNode(Node)
            Else
                If dr("IsAllow") Then Continue For
                Node.ForeColor = Color.Tomato
            End If
        Next
    End Sub
    ''' <summary>
    ''' Blocks a second double-click from opening another form while one is opening; it is reset in
    ''' the Finally block.
    ''' </summary>
    Private Property IsProcessing As Boolean
    Private Sub CallForm(node As TreeNode)
        IsProcessing = True
        ' When called from the worker thread, this re-invokes itself on the UI thread, where the
        ' Else branch opens the form.
        If InvokeRequired Then
            Dim myCallBack As New CallBack(Sub() CallForm(node))
            Invoke(myCallBack, New Object() {})
        Else
            Try
                JS_WaitFormShow()
                Dim m As New JS_MenuAllow
                With m
                    .MenuID = node.Name
                    .MenuName = node.Text
                End With
                MenuMdi(m)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                ' Runs even if MenuMdi throws, so the flag is cleared and the wait form is closed.
                IsProcessing = False
                JS_WaitFormClose()
            End Try
        End If
    End Sub
    Private Sub NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs)
        ' Only leaf nodes open anything.
        If e.Node.Nodes.Count > 0 Then Return
        If IsProcessing Then Return
        ' Opening the form goes through a separate thread, so this handler goes straight on to the
        ' link navigation without waiting.
        Dim oThread As New Thread(Sub() CallForm(e.Node))
        oThread.Start()
        ' Typed as Object so that GotoUrl is resolved at run time; nothing is navigated when the
        ' control has no parent form.
        Dim frm As Object = Me.ParentForm
        If frm Is Nothing Then Return
        If e.Node.Tag.Equals("") Then
            frm.GotoUrl("www.erpvendor.example")
        Else
            frm.GotoUrl(e.Node.Tag)
        End If
    End Sub
    Private Sub btnUser_Click(sender As Object, e As EventArgs) Handles btnUser.Click
        Dim _Classify As New AD_frmMenuUser
        _Classify.ShowDialog()
    End Sub
End Class
