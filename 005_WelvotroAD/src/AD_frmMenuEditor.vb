' Edits the menu entries of the chosen module as a tree keyed by MenuID and linked by ParentID.
' The editors, the tree and the action bar share MenuList.ListBind. DataLoad sets up the tree on
' its first call and only rereads data on later calls. Changes in cmbModuleID reload through it
' once the tree has a data source. Add, Copy and Edit set iStatus to 2 or 3, which BefSave and the
' status handler read. Save, Delete and Undo end in DataLoad. btnOrder renumbers iRow from the
' tree's current node order, which dragging single nodes can change.
Option Compare Text

Imports DevExpress.XtraTreeList.Nodes
Imports Welvotro.Libs
Imports DevExpress.XtraTreeList

''' <summary>
''' Hiệu chỉnh menu hệ thống: the menu list of one module (AD_tblMenuList), as a tree.
''' </summary>
Public Class AD_frmMenuEditor
    Private Property MenuList As New AD_clsMenuList
    ''' <summary>
    ''' A running order counter shared by both OrderSave overloads, so numbering continues across
    ''' tree levels.
    ''' </summary>
    Private Property iRow As Integer = 0

    Private Sub ModuleLoad()
        With cmbModuleID
            .IsMenuHide = True
            .ComboID = "ModuleID"
            .DataSource = MenuList.ModuleLoad()
        End With
    End Sub

    Private Sub DataLoad()
        MenuList.ModuleID = cmbModuleID.Text
        MenuList.ListEdit()
        ' A null data source marks the first call, so the columns are set up once. Later calls
        ' only reread and refresh the bound tree.
        If (Me.TreeList1.DataSource Is Nothing) Then
            With Me.TreeList1
                .Dock = DockStyle.Fill
                .OptionsView.AutoWidth = False
                .OptionsBehavior.ReadOnly = True
                .KeyFieldName = "MenuID"
                .ParentFieldName = "ParentID"
                .DataSource = Me.MenuList.ListBind
                For iCol As Integer = 0 To .Columns.Count - 1
                    Select Case .Columns(iCol).FieldName
                        Case "MenuName1" : .Columns(iCol).Width = 300
                        Case "MenuID", "iRow", "UrlLink" : .Columns(iCol).BestFit()
                        ' Only the name, ID, order and link columns stay visible.
                        Case Else : .Columns(iCol).Visible = False
                    End Select
                Next
            End With
            Me.JS_ActionBar1.DataSource = Me.MenuList.ListBind
        Else
            Me.MenuList.ListRead()
            Me.TreeList1.RefreshDataSource()
        End If
        Me.TreeList1.ExpandAll()
        ' 1 when the module has entries, 0 when it has none.
        Me.iStatus = IIf(Me.MenuList.ListCount > 0, 1, 0)
    End Sub

    Private Sub DataBind()
        txtMenuID.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "MenuID", True))
        txtParentID.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "ParentID", True))
        txtMenuName1.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "MenuName1", True))
        txtMenuName2.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "MenuName2", True))
        txtTooltip1.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "Tooltip1", True))
        txtTooltip2.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "Tooltip2", True))
        txtUrlLink.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "UrlLink", True))
        txtCZID.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "CZID", True))
        txtRemark.DataBindings.Add(New Binding("Text", Me.MenuList.ListBind, "Remark", True))
        ' nudiRow is bound on Value; its 0 to 1000 range is set in Me_Load.
        nudiRow.DataBindings.Add(New Binding("Value", Me.MenuList.ListBind, "iRow", True))
        chkIsParent.DataBindings.Add(New Binding("Checked", Me.MenuList.ListBind, "IsParent", True))
        chkIsAdd.DataBindings.Add(New Binding("Checked", Me.MenuList.ListBind, "IsAdd", True))
        chkIsEdit.DataBindings.Add(New Binding("Checked", Me.MenuList.ListBind, "IsEdit", True))
        chkIsDel.DataBindings.Add(New Binding("Checked", Me.MenuList.ListBind, "IsDel", True))
        chkIsPrt.DataBindings.Add(New Binding("Checked", Me.MenuList.ListBind, "IsPrt", True))
        chkIsAP.DataBindings.Add(New Binding("Checked", Me.MenuList.ListBind, "IsAP", True))
        chkIsCL.DataBindings.Add(New Binding("Checked", Me.MenuList.ListBind, "IsCL", True))
        chkIsSPC.DataBindings.Add(New Binding("Checked", Me.MenuList.ListBind, "IsSPC", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Moving focus off the field being edited makes its binding validate and push the value
        ' into the row before ListdWrite.
        Me.nudiRow.Focus()
        Me.MenuList.ListdWrite()

        If JS_ErrorValidate(Me.txtMenuID, "") Then Return False
        ' Duplicate IDs are checked only when adding; in edit mode the ID box is disabled.
        If Me.iStatus = 2 AndAlso Me.MenuList.ListExists(Me.txtMenuID.Text) Then
            JS_ErrorPro.SetIconAlignment(Me.txtMenuID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(Me.txtMenuID, "Mã Menu bị trùng.")
            Return False
        End If
        Return True
    End Function

    Private Sub OrderSave()
        ' Restarts the numbering, which runs depth-first in displayed order. For example, roots A
        ' (with children A1 and A2) and B give A=1, A1=2, A2=3, B=4.
        iRow = 0
        For Each Node As TreeListNode In Me.TreeList1.Nodes
            iRow += 1
            ' A top-level node is passed its own MenuID as its parent.
            Me.MenuList.ListOrder(Node("MenuID"), Node("MenuID"), iRow)
            If Node.HasChildren Then OrderSave(Node)
        Next
    End Sub

    Private Sub OrderSave(ByVal pNode As TreeListNode)
        For Each Node In pNode.Nodes
            iRow += 1
            ' Children are written with the parent node's MenuID, so a node dragged under a new
            ' parent gets that parent here.
            Me.MenuList.ListOrder(Node("MenuID"), pNode("MenuID"), iRow)
            If Node.HasChildren Then OrderSave(Node)
        Next
    End Sub

#Region " Event Handles "
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The editor sets the add, edit and delete rights to True, whatever the caller passed.
        If Me.MenuAllow Is Nothing Then Me.MenuAllow = New JS_MenuAllow()
        Me.MenuAllow.IsAdd = True
        Me.MenuAllow.IsDel = True
        Me.MenuAllow.IsEdit = True
        ModuleLoad()
        ' Selects the first module before DataLoad. Its TextChanged does nothing yet because the
        ' tree has no data source.
        If cmbModuleID.ItemCount > 0 Then cmbModuleID.EditValue = CType(cmbModuleID.DataSource, DataTable).Rows(0)("ModuleID")
        DataLoad()
        DataBind()
        Me.nudiRow.MinValue = 0
        Me.nudiRow.MaxValue = 1000
        ' Dragging moves one node at a time; the resulting order is stored only through btnOrder.
        Me.TreeList1.OptionsDragAndDrop.DragNodesMode = DragNodesMode.Single
        Me.TreeList1.OptionsDragAndDrop.DropNodesMode = DropNodesMode.Default
        ' Adds a Copy item under Add; its tag "Copy" is matched in JS_ActionBar1MenuClick.
        Me.JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép", "Copy", My.Resources.Apply_16x16)
    End Sub

    Private Sub cmbModuleID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbModuleID.TextChanged
        If Me.TreeList1.DataSource Is Nothing Then Exit Sub
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        Me.iStatus = 2
        With Me.MenuList
            .ModuleID = cmbModuleID.Text
            ' A new entry goes under the focused parent entry, or beside the focused leaf.
            .ParentID = IIf(chkIsParent.Checked, txtMenuID.Text, txtParentID.Text)
            .ListAdd()
        End With
        ' The new entry's order defaults to the number of rows in the list.
        Me.nudiRow.Value = Me.MenuList.ListCount
        Me.txtMenuID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        With Me.MenuList
            .MenuID = Me.txtMenuID.Text
            If .ListDel Then
                ' After a successful ListDel, the row is removed from the binding and the change
                ' is accepted so it is not left pending. The tree is then reloaded.
                .ListBind.RemoveCurrent()
                .ListData.AcceptChanges()
                DataLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        If Me.MenuList.ListSave Then
            ' Marks the saved rows unchanged before the reload.
            Me.MenuList.ListData.AcceptChanges()
            DataLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' RejectChanges discards unsaved adds and edits in memory before the reload.
        Me.MenuList.ListData.RejectChanges()
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            ' Copy works like Add, but ListCopy supplies the row, and the new ID still goes
            ' through the add-mode duplicate check.
            Case "Copy" : Me.iStatus = 2 : Me.MenuList.ListCopy() : Me.txtMenuID.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' MenuID can be typed only in add mode.
        Me.txtMenuID.Enabled = (Me.iStatus = 2)
        Me.TreeList1.Enabled = Me.CanClose
        Me.cmbModuleID.Enabled = Me.CanClose
        ' Renumbering is offered only in browse mode.
        Me.btnOrder.Enabled = (Me.iStatus = 1)
    End Sub

    Private Sub btnOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrder.Click
        ' Writes the order from the tree as shown, then reloads to display the stored values.
        OrderSave()
        DataLoad()
    End Sub
#End Region

End Class
