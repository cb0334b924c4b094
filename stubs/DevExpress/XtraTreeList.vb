' Stand-in for DevExpress XtraTreeList: a TreeView built from the DataSource rows (KeyFieldName / ParentFieldName), each node
' showing its shown columns' values; the focused node moves the source's current row; nodes can be dragged under others.
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList

    Public Enum DragNodesMode
        None = 0
        [Single] = 1
        Multiple = 2
        [Default] = 3
    End Enum

    Public Enum DropNodesMode
        [Default] = 0
        Standard = 1
        Advanced = 2
    End Enum

    Public Enum TreeListMultiSelectMode
        RowSelect = 0
        CellSelect = 1
    End Enum

    Partial Public Class TreeListOptionsDragAndDrop
        Public Property DragNodesMode As DragNodesMode = DragNodesMode.None
        Public Property DropNodesMode As DropNodesMode
    End Class

    Partial Public Class TreeListOptionsView
        Public Property AutoWidth As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
    End Class

    Partial Public Class TreeListOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AutoPopulateColumns As Boolean = True
    End Class

    Partial Public Class TreeListOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As TreeListMultiSelectMode
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property KeepSelectedOnClick As Boolean = True
    End Class

    Partial Public Class TreeListOptionsCustomization
        Public Property AllowSort As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    Partial Public Class TreeListAppearanceCollection
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
    End Class

    Partial Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Private m_dataSource As Object
        Private m_list As IList
        Private m_props As PropertyDescriptorCollection
        Private m_focused As TreeListNode
        Private m_loading As Boolean

        Public Property KeyFieldName As String = "ID"
        Public Property ParentFieldName As String = "ParentID"
        Public Property DataMember As String = ""
        Public ReadOnly Property Columns As TreeListColumnCollection
        Public Shadows ReadOnly Property Nodes As New TreeListNodes(Nothing)
        Public ReadOnly Property OptionsDragAndDrop As New TreeListOptionsDragAndDrop
        ''' <summary>
        ''' OptionsView, OptionsBehavior, OptionsSelection, OptionsCustomization and Appearance are
        ''' stored but nothing reads them. The TreeView shows no indicator, filter row or column
        ''' headers, allows no in-place editing and selects one node at a time, all of which these
        ''' options control in DevExpress.
        ''' </summary>
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsSelection As New TreeListOptionsSelection
        Public ReadOnly Property OptionsCustomization As New TreeListOptionsCustomization
        Public ReadOnly Property Appearance As New TreeListAppearanceCollection

        Public Sub New()
            Columns = New TreeListColumnCollection(Me)
            HideSelection = False
            FullRowSelect = True
            AllowDrop = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property DataSource As Object
            Get
                Return m_dataSource
            End Get
            Set(value As Object)
                m_dataSource = value
                Dim src As Object = value
                If TypeOf src Is DataSet Then
                    Dim ds As DataSet = CType(src, DataSet)
                    src = If(DataMember <> "" AndAlso ds.Tables.Contains(DataMember), ds.Tables(DataMember), If(ds.Tables.Count > 0, ds.Tables(0), Nothing))
                End If
                If TypeOf src Is DataTable Then src = CType(src, DataTable).DefaultView
                m_list = If(TypeOf src Is IListSource, CType(src, IListSource).GetList(), TryCast(src, IList))
                m_props = If(m_list Is Nothing, Nothing, ListBindingHelper.GetListItemProperties(m_list))
                If OptionsBehavior.AutoPopulateColumns AndAlso m_props IsNot Nothing AndAlso Columns.Count = 0 Then
                    For Each pd As PropertyDescriptor In m_props
                        If (String.Equals(pd.Name, KeyFieldName, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(pd.Name, ParentFieldName, StringComparison.OrdinalIgnoreCase)) Then Continue For
                        Columns.AddField(pd.Name).Visible = True
                    Next
                End If
                RefreshDataSource()
            End Set
        End Property

        Friend Function GetValue(row As Object, fieldName As String) As Object
            If row Is Nothing OrElse m_props Is Nothing Then Return Nothing
            ' A row of a table that a BindingSource took after the tree read its properties is read through its own columns.
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then Return If(drv.Row.Table.Columns.Contains(fieldName), drv(fieldName), Nothing)
            Dim pd As PropertyDescriptor = m_props.Find(fieldName, True)
            Return If(pd Is Nothing, Nothing, pd.GetValue(row))
        End Function

        Friend Sub SetValue(row As Object, fieldName As String, value As Object)
            If row Is Nothing OrElse m_props Is Nothing Then Return
            Dim pd As PropertyDescriptor = m_props.Find(fieldName, True)
            If pd IsNot Nothing Then pd.SetValue(row, If(value, DBNull.Value))
        End Sub

        ' Rebuilds the nodes from the source: a row whose parent key is empty, its own key, or no row's key is a root.
        Public Sub RefreshDataSource()
            Dim focusedKey As Object = If(m_focused Is Nothing, Nothing, m_focused.GetValue(KeyFieldName))
            m_loading = True
            Try
                BeginUpdate()
                MyBase.Nodes.Clear()
                Nodes.ClearItems()
                If m_list IsNot Nothing Then
                    Dim byKey As New Dictionary(Of String, TreeListNode)
                    Dim all As New List(Of TreeListNode)
                    For i As Integer = 0 To m_list.Count - 1
                        Dim n As New TreeListNode(Me, m_list(i), i)
                        all.Add(n)
                        Dim k As String = KeyText(GetValue(n.Row, KeyFieldName))
                        If k <> "" AndAlso Not byKey.ContainsKey(k) Then byKey(k) = n
                    Next
                    For Each n As TreeListNode In all
                        Dim pk As String = KeyText(GetValue(n.Row, ParentFieldName))
                        Dim parent As TreeListNode = Nothing
                        If pk <> "" AndAlso byKey.TryGetValue(pk, parent) AndAlso parent IsNot n AndAlso Not IsUnder(parent, n, byKey) Then
                            parent.Nodes.AddNode(n)
                        Else
                            Nodes.AddNode(n)
                        End If
                    Next
                End If
                ShowNodes(MyBase.Nodes, Nodes)
            Finally
                EndUpdate()
                m_loading = False
            End Try
            m_focused = Nothing
            If focusedKey IsNot Nothing Then FocusedNode = FindNodeByKeyID(focusedKey)
            If m_focused Is Nothing AndAlso Nodes.Count > 0 Then FocusedNode = Nodes(0)
        End Sub

        Private Shared Function KeyText(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Return Convert.ToString(v)
        End Function

        ' True when making child a child of parent would close a loop.
        Private Function IsUnder(parent As TreeListNode, child As TreeListNode, byKey As Dictionary(Of String, TreeListNode)) As Boolean
            Dim seen As New HashSet(Of TreeListNode)
            Dim p As TreeListNode = parent
            While p IsNot Nothing AndAlso seen.Add(p)
                If p Is child Then Return True
                Dim pk As String = KeyText(GetValue(p.Row, ParentFieldName))
                Dim nextNode As TreeListNode = Nothing
                If pk = "" OrElse Not byKey.TryGetValue(pk, nextNode) OrElse nextNode Is p Then Exit While
                p = nextNode
            End While
            Return False
        End Function

        Private Sub ShowNodes(target As TreeNodeCollection, nodes As TreeListNodes)
            For Each n As TreeListNode In nodes
                n.View = New TreeNode(NodeText(n)) With {.Tag = n}
                target.Add(n.View)
                ShowNodes(n.View.Nodes, n.Nodes)
            Next
        End Sub

        Friend Function NodeText(n As TreeListNode) As String
            ' A node shows its visible columns' values as one line of text in VisibleIndex order,
            ' where DevExpress shows them in separate cells under column headers. Width, MinWidth,
            ' ColumnEdit and AppearanceCell are never used to lay out or draw those values.
            Dim parts As New List(Of String)
            For Each c As TreeListColumn In Columns.Where(Function(x) x.Visible).OrderBy(Function(x) x.VisibleIndex)
                Dim v As Object = GetValue(n.Row, c.FieldName)
                parts.Add(If(v Is Nothing OrElse TypeOf v Is DBNull, "", c.Format.GetDisplayText(v)))
            Next
            Return String.Join("  |  ", parts)
        End Function

        Friend Sub ColumnsChanged()
            If m_loading Then Return
            BeginUpdate()
            For Each n As TreeListNode In AllNodes()
                If n.View IsNot Nothing Then n.View.Text = NodeText(n)
            Next
            EndUpdate()
        End Sub

        Friend Function AllNodes() As List(Of TreeListNode)
            Dim l As New List(Of TreeListNode)
            Dim walk As Action(Of TreeListNodes) = Nothing
            walk = Sub(ns As TreeListNodes)
                       For Each n As TreeListNode In ns
                           l.Add(n)
                           walk(n.Nodes)
                       Next
                   End Sub
            walk(Nodes)
            Return l
        End Function

        Public Function FindNodeByKeyID(keyID As Object) As TreeListNode
            Dim k As String = KeyText(keyID)
            Return AllNodes().FirstOrDefault(Function(n) KeyText(n.GetValue(KeyFieldName)) = k)
        End Function

        Public Property FocusedNode As TreeListNode
            Get
                Return m_focused
            End Get
            Set(value As TreeListNode)
                If value IsNot Nothing AndAlso value.View IsNot Nothing Then SelectedNode = value.View Else SetFocused(value)
            End Set
        End Property

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If m_loading Then Return
            SetFocused(If(e.Node Is Nothing, Nothing, TryCast(e.Node.Tag, TreeListNode)))
        End Sub

        ' The focused node's row becomes the source's current row, as the bound editors follow it.
        Private Sub SetFocused(n As TreeListNode)
            If n Is m_focused Then Return
            m_focused = n
            If n IsNot Nothing AndAlso m_dataSource IsNot Nothing Then
                Try
                    Dim bs As BindingSource = TryCast(m_dataSource, BindingSource)
                    If bs IsNot Nothing Then
                        Dim i As Integer = bs.IndexOf(n.Row)
                        If i >= 0 Then bs.Position = i
                    ElseIf BindingContext IsNot Nothing Then
                        Dim cm As BindingManagerBase = BindingContext(m_dataSource, DataMember)
                        Dim i As Integer = m_list.IndexOf(n.Row)
                        If i >= 0 AndAlso cm.Count > i Then cm.Position = i
                    End If
                Catch ex As Exception
                End Try
            End If
        End Sub

        Public Sub ExpandAll()
            MyBase.ExpandAll()
        End Sub

        Public Sub CollapseAll()
            MyBase.CollapseAll()
        End Sub

        ''' <summary>
        ''' BestFitColumns does nothing here, as there are no column cells to size; DevExpress
        ''' widens each column to fit its content.
        ''' </summary>
        Public Sub BestFitColumns()
        End Sub

        ''' <summary>
        ''' ForceInitialize does nothing, because the nodes are already built when DataSource is
        ''' set; DevExpress uses it to finish building the control before it is shown.
        ''' </summary>
        Public Sub ForceInitialize()
        End Sub

#Region " Drag and drop "

        ''' <summary>
        ''' Single and Multiple behave the same here: only the node under the mouse is dragged,
        ''' while DevExpress in Multiple mode drags every selected node.
        ''' </summary>
        Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
            MyBase.OnItemDrag(e)
            If OptionsDragAndDrop.DragNodesMode = DragNodesMode.None Then Return
            DoDragDrop(e.Item, DragDropEffects.Move)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            MyBase.OnDragOver(e)
            e.Effect = If(e.Data.GetDataPresent(GetType(TreeNode)), DragDropEffects.Move, DragDropEffects.None)
        End Sub

        ' The dragged node goes under the node it is dropped on (or to the top level), its parent field following.
        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            ' DropNodesMode is never read, so a drop always makes the dragged node a child of the
            ' target, or a root when there is no target. DevExpress in Advanced mode can also
            ' place the node before or after the target.
            MyBase.OnDragDrop(e)
            Dim dragged As TreeNode = TryCast(e.Data.GetData(GetType(TreeNode)), TreeNode)
            If dragged Is Nothing OrElse dragged.TreeView IsNot Me Then Return
            Dim target As TreeNode = GetNodeAt(PointToClient(New Point(e.X, e.Y)))
            Dim p As TreeNode = target
            While p IsNot Nothing
                If p Is dragged Then Return
                p = p.Parent
            End While
            Dim n As TreeListNode = CType(dragged.Tag, TreeListNode)
            Dim t As TreeListNode = If(target Is Nothing, Nothing, CType(target.Tag, TreeListNode))
            n.MoveTo(t)
            dragged.Remove()
            If target Is Nothing Then MyBase.Nodes.Add(dragged) Else target.Nodes.Add(dragged) : target.Expand()
            SelectedNode = dragged
        End Sub

#End Region

    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Nodes

    ' A node: one row of the source, with its child nodes.
    Partial Public Class TreeListNode
        Private ReadOnly m_tree As DevExpress.XtraTreeList.TreeList
        Friend View As TreeNode

        Friend Sub New(tree As DevExpress.XtraTreeList.TreeList, row As Object, index As Integer)
            m_tree = tree
            Me.Row = row
            Id = index
            Nodes = New TreeListNodes(Me)
        End Sub

        Friend ReadOnly Property Row As Object
        Public ReadOnly Property Id As Integer
        Public ReadOnly Property Nodes As TreeListNodes
        Public Property ParentNode As TreeListNode
        Public Property Tag As Object
        Public Property Checked As Boolean

        Public ReadOnly Property TreeList As DevExpress.XtraTreeList.TreeList
            Get
                Return m_tree
            End Get
        End Property

        Default Public Property Item(fieldName As Object) As Object
            Get
                If TypeOf fieldName Is DevExpress.XtraTreeList.Columns.TreeListColumn Then Return GetValue(CType(fieldName, DevExpress.XtraTreeList.Columns.TreeListColumn).FieldName)
                Return GetValue(CStr(fieldName))
            End Get
            Set(value As Object)
                If TypeOf fieldName Is DevExpress.XtraTreeList.Columns.TreeListColumn Then SetValue(CType(fieldName, DevExpress.XtraTreeList.Columns.TreeListColumn).FieldName, value) Else SetValue(CStr(fieldName), value)
            End Set
        End Property

        Public Function GetValue(fieldName As String) As Object
            Return m_tree.GetValue(Row, fieldName)
        End Function

        Public Sub SetValue(fieldName As String, value As Object)
            m_tree.SetValue(Row, fieldName, value)
            If View IsNot Nothing Then View.Text = m_tree.NodeText(Me)
        End Sub

        ''' <summary>
        ''' The raw value goes through Convert.ToString, so the column's Format and editor are
        ''' ignored; DevExpress applies them when it builds the display text.
        ''' </summary>
        Public Function GetDisplayText(fieldName As String) As String
            Return Convert.ToString(GetValue(fieldName))
        End Function

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return Nodes.Count > 0
            End Get
        End Property

        Public ReadOnly Property Level As Integer
            Get
                Return If(ParentNode Is Nothing, 0, ParentNode.Level + 1)
            End Get
        End Property

        Public Sub ExpandAll()
            If View IsNot Nothing Then View.ExpandAll()
        End Sub

        ' Moves the node under another (Nothing: to the top level); its parent field takes the new parent's key.
        Friend Sub MoveTo(newParent As TreeListNode)
            Dim owner As TreeListNodes = If(ParentNode Is Nothing, m_tree.Nodes, ParentNode.Nodes)
            owner.RemoveNode(Me)
            If newParent Is Nothing Then
                m_tree.Nodes.AddNode(Me)
                m_tree.SetValue(Row, m_tree.ParentFieldName, GetValue(m_tree.KeyFieldName))
            Else
                newParent.Nodes.AddNode(Me)
                m_tree.SetValue(Row, m_tree.ParentFieldName, newParent.GetValue(m_tree.KeyFieldName))
            End If
        End Sub
    End Class

    Partial Public Class TreeListNodes
        Implements IEnumerable(Of TreeListNode)

        Private ReadOnly m_items As New List(Of TreeListNode)
        Private ReadOnly m_owner As TreeListNode

        Public Sub New(owner As TreeListNode)
            m_owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return m_items(index)
            End Get
        End Property

        Public Function IndexOf(node As TreeListNode) As Integer
            Return m_items.IndexOf(node)
        End Function

        Friend Sub AddNode(n As TreeListNode)
            m_items.Add(n)
            n.ParentNode = m_owner
        End Sub

        Friend Sub RemoveNode(n As TreeListNode)
            m_items.Remove(n)
        End Sub

        Friend Sub ClearItems()
            m_items.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of TreeListNode) Implements IEnumerable(Of TreeListNode).GetEnumerator
            Return m_items.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Columns

    Partial Public Class TreeListOptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property FixedWidth As Boolean
    End Class

    Partial Public Class TreeListColumn
        Private m_visible As Boolean
        Private m_caption As String = ""
        Friend m_tree As DevExpress.XtraTreeList.TreeList

        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property Width As Integer = 75
        Public Property MinWidth As Integer = 20
        Public Property Tag As Object
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public ReadOnly Property Format As New FormatInfo
        Public ReadOnly Property OptionsColumn As New TreeListOptionsColumn
        Public ReadOnly Property AppearanceCell As New AppearanceObject

        Public Property Caption As String
            Get
                Return If(m_caption = "", FieldName, m_caption)
            End Get
            Set(value As String)
                m_caption = If(value, "")
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(value As Boolean)
                If value = m_visible Then Return
                m_visible = value
                VisibleIndex = If(value, NextVisibleIndex(), -1)
                If m_tree IsNot Nothing Then m_tree.ColumnsChanged()
            End Set
        End Property

        Public Property VisibleIndex As Integer = -1

        Private Function NextVisibleIndex() As Integer
            If m_tree Is Nothing Then Return 0
            Return m_tree.Columns.Where(Function(c) c IsNot Me AndAlso c.Visible).Select(Function(c) c.VisibleIndex).DefaultIfEmpty(-1).Max() + 1
        End Function

        ''' <summary>
        ''' BestFit does nothing here; DevExpress widens the column to fit its content.
        ''' </summary>
        Public Sub BestFit()
        End Sub
    End Class

    Partial Public Class TreeListColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of TreeListColumn)

        Private ReadOnly m_tree As DevExpress.XtraTreeList.TreeList

        Public Sub New(tree As DevExpress.XtraTreeList.TreeList)
            m_tree = tree
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As TreeListColumn
            Get
                Return If(ColumnByFieldName(fieldName), Me.FirstOrDefault(Function(c) String.Equals(c.Name, fieldName, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As TreeListColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function AddField(fieldName As String) As TreeListColumn
            Dim c As New TreeListColumn() With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
            Return c
        End Function

        Public Function AddVisible(fieldName As String) As TreeListColumn
            Dim c As TreeListColumn = AddField(fieldName)
            c.Visible = True
            Return c
        End Function

        Public Sub AddRange(columns As TreeListColumn())
            For Each c As TreeListColumn In columns
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As TreeListColumn)
            MyBase.InsertItem(index, item)
            item.m_tree = m_tree
            m_tree.ColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).m_tree = Nothing
            MyBase.RemoveItem(index)
            m_tree.ColumnsChanged()
        End Sub
    End Class

End Namespace
