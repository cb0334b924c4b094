' Maintains the menu tree: menu rows are loaded into a tree linked by MenuID and ParentID, and the
' same binding source feeds the action bar and the edit boxes, so the boxes follow the selected
' node. Action bar clicks set iStatus, which decides which controls are enabled; saving validates
' first, then persists and reloads. A reorder button walks the tree depth-first and writes
' sequential row numbers back. Option Compare Text makes the string matches in Select Case
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraTreeList.Nodes
Imports Welvotro.LIBS
Imports DevExpress.XtraTreeList

Public Class AD_frmMenuUser
    Private Property MenuList As New AD_clsMenuUser
    ''' <summary>
    ''' Running counter shared by both OrderSave overloads, so numbering continues through the
    ''' recursion instead of restarting per level.
    ''' </summary>
    Private Property iRow As Integer = 0

    ''' <summary>
    ''' The first call sets up the tree and binds the data; later calls only re-read the data and
    ''' refresh. iStatus ends as 1 when rows exist, else 0.
    ''' </summary>
    Private Sub DataLoad()
        MenuList.ListGet()
        If (Me.TreeList1.DataSource Is Nothing) Then
            With Me.TreeList1
                .Dock = DockStyle.Fill
                .OptionsView.AutoWidth = False
                .OptionsBehavior.ReadOnly = True
                .KeyFieldName = "MenuID"
                .ParentFieldName = "ParentID"
                .DataSource = Me.MenuList.ListBind
                Dim iCol As Integer
                Dim cDataField As String
                For iCol = 0 To .Columns.Count - 1
                    cDataField = .Columns(iCol).FieldName
                    Select Case cDataField
                        ' Hides these fields from the tree.
                        Case "UserID", "UrlLink", "IsParent", "IsAllow" : .Columns(iCol).Visible = False
                        Case "MenuName1" : .Columns(iCol).Width = 300
                        Case Else : .Columns(iCol).BestFit()
                    End Select
                Next
            End With
            Me.JS_ActionBar1.DataSource = Me.MenuList.ListBind
        Else
            Me.MenuList.ListRead()
            Me.TreeList1.RefreshDataSource()
        End If
        Me.TreeList1.ExpandAll()
        Me.iStatus = IIf(Me.MenuList.ListData.Rows.Count > 0, 1, 0)
    End Sub

    ''' <summary>
    ''' Run once after the first DataLoad; adding a second binding to the same property is rejected
    ''' by Windows Forms.
    ''' </summary>
    Private Sub DataBind()
        Me.txtMenuID.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "MenuID", True))
        Me.txtMenuName1.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "MenuName1", True))
        Me.txtParentID.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "ParentID", True))
        Me.nudiRow.DataBindings.Add(New Binding("Value", Me.MenuList.ListBind, "iRow", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Moving focus commits whichever bound box was being edited before ListdWrite reads the
        ' row.
        Me.nudiRow.Focus()
        Me.MenuList.ListdWrite()

        If JS_ErrorValidate(Me.txtMenuID, "") Then Return False
        'Check trùng    
        If Me.iStatus = 2 AndAlso Me.MenuList.ListExists(Me.txtMenuID.Text) Then
            ' The duplicate-ID check applies only while adding (iStatus 2).
            JS_ErrorPro.SetIconAlignment(Me.txtMenuID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(Me.txtMenuID, "Mã Menu bị trùng.")
            Return False
        End If

        Return True
    End Function

    'Đồng bộ iTT
    Private Sub OrderSave()
        ' Reset so each reorder numbers from 1.
        iRow = 0
        For Each Node As TreeListNode In Me.TreeList1.Nodes
            iRow += 1
            ' Top-level nodes pass their own MenuID as parent; with roots A (children A1, A2) and
            ' B, the order is A=1, A1=2, A2=3, B=4.
            Me.MenuList.ListOrder(Node("MenuID"), Node("MenuID"), iRow)
            If Node.HasChildren Then OrderSave(Node)
        Next
    End Sub

    ''' <summary>
    ''' Child nodes record the MenuID of the node they sit under.
    ''' </summary>
    Private Sub OrderSave(ByVal pNode As TreeListNode)
        For Each Node In pNode.Nodes
            iRow += 1
            Me.MenuList.ListOrder(Node("MenuID"), pNode("MenuID"), iRow)
            If Node.HasChildren Then OrderSave(Node)
        Next
    End Sub

#Region " Event Handles "
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Grants add, delete and edit rights on this form regardless of earlier settings.
        If Me.MenuAllow Is Nothing Then Me.MenuAllow = New JS_MenuAllow()
        Me.MenuAllow.IsAdd = True
        Me.MenuAllow.IsDel = True
        Me.MenuAllow.IsEdit = True
        Me.MenuAllow.IsAdd = True
        Me.MenuAllow.IsAdd = True
        DataLoad()
        DataBind()
        ' Restricts the order number to 0 to 1000.
        Me.nudiRow.MinValue = 0
        Me.nudiRow.MaxValue = 1000

        Me.TreeList1.OptionsDragAndDrop.DragNodesMode = DragNodesMode.Single
        Me.TreeList1.OptionsDragAndDrop.DropNodesMode = DropNodesMode.Default

        Me.JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép", "Copy", My.Resources.Apply_16x16)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        Me.iStatus = 2
        ' From any row but the first, the current row is copied; at position 0 a blank row is
        ' added instead.
        If Me.MenuList.ListBind.Position > 0 Then Me.MenuList.ListCopy() Else Me.MenuList.ListAdd()
        ' Proposes the next order number, e.g. 12 rows gives 13.
        Me.nudiRow.Value = Me.MenuList.ListData.Rows.Count + 1
        Me.txtMenuID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        With Me.MenuList
            .MenuID = Me.txtMenuID.Text
            ' Removes and reloads only when the delete succeeds.
            If .ListDel Then
                Me.MenuList.ListBind.RemoveCurrent()
                DataLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() Then
            With Me.MenuList
                .MenuID = Me.txtMenuID.Text
                .ParentID = Me.txtParentID.Text
                If .ListSave Then
                    ' Marks the rows as unchanged after a successful save, so a later undo cannot
                    ' revert them.
                    Me.MenuList.ListData.AcceptChanges()
                    DataLoad()
                End If
            End With
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        ' Focus change pushes the pending text into the data source before saving.
        Me.txtMenuName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Discards unsaved edits and added rows, then reloads the tree.
        Me.MenuList.ListData.RejectChanges()
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            ' The copy gets the next order number after its source row.
            Case "Copy" : Me.iStatus = 2 : Me.MenuList.ListCopy() : Me.nudiRow.Value += 1 : Me.txtMenuID.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID is editable only for new rows, the tree is locked while CanClose is false, and
        ' reordering is possible only in status 1.
        Me.txtMenuID.Enabled = IIf(Me.iStatus = 2, True, False)
        Me.TreeList1.Enabled = Me.CanClose
        Me.btnOrder.Enabled = (Me.iStatus = 1)
    End Sub

    Private Sub btnOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrder.Click
        ' Reload so the tree shows the new order.
        OrderSave()
        DataLoad()
    End Sub

#End Region

End Class
