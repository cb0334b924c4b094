' Manages a model's node tree and, for the focused node, an editable grid of detail items. The
' form can also act as a picker that returns the chosen row. EM_clsStructure is the shared state:
' ListBind feeds the tree and the action bar, and DetailData feeds the grid. Moving focus in the
' tree changes the hidden txtChildID binding, and its TextChanged handler reloads the detail rows.
' iStatus controls the mode: 0 or 1 means browsing, and values above 1 mean the grid is being
' edited while the tree is locked.
Option Compare Text

Imports Welvotro.Libs

Public Class EM_frmStructure
    ''' <summary>
    ''' Filled with the list's current row when the user picks a node in picker mode, just before
    ''' DialogResult is set to OK.
    ''' </summary>
    Public Property ListRow As DataRow
    ''' <summary>
    ''' Must be set before the form loads; when True, Me_Load hides every editing control and shows
    ''' btnSelect so the form works as a selector.
    ''' </summary>
    Public Property IsView As Boolean = False

    Private Property List As New EM_clsStructure
    ''' <summary>
    ''' Running sequence number shared by btnSave_Click and the recursive OrderSave; it is reset to
    ''' 0 at the start of each reorder pass.
    ''' </summary>
    Private Property iRow As Integer

#Region "Load"
    ''' <summary>
    ''' Uses MenuAllow.EntryID only once: it is copied into List.ModelID and then cleared, so later
    ''' activations with an empty ID do nothing.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If MenuAllow.EntryID.Equals("") = True Then
            Exit Sub
        End If
        List.ModelID = MenuAllow.EntryID
        MenuAllow.EntryID = ""
        TreeLoad()
        txtModelID.Text = List.ModelID
        txtModelName.Text = MenuAllow.MenuName

    End Sub
    ''' <summary>
    ''' The grid layout is set up before the first tree load, and Bind runs only here because a
    ''' second binding on the same Text property would raise an error.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.ModelID = ""
        GridItem()
        TreeLoad()
        Bind()
        btnAdd1.Enabled = MenuAllow.IsAdd
        btnAdd2.Enabled = MenuAllow.IsAdd
        btnEdit.Enabled = MenuAllow.IsEdit
        btnOrder.Enabled = MenuAllow.IsEdit
        btnDel.Enabled = MenuAllow.IsDel
        ' Zero width keeps the bound textbox out of sight while it still raises TextChanged for
        ' detail reloads.
        txtChildID.Width = 0
        btnSelect.Visible = IsView

        If IsView = True Then
            ' Picker mode stays in the browse state, so the detail grid stays read-only.
            iStatus = 1
            btnAdd1.Visible = False
            btnAdd2.Visible = False
            btnDel.Visible = False
            btnEdit.Visible = False
            btnUltilities.Visible = False
            btnSelect.Left = btnAdd1.Left
            With JS_ActionBar1
                .EditVisible = False
                .UndoVisible = False
                .SaveVisible = False
                .PrintVisible = False
            End With
        End If
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TreeList1.ExpandAll()
    End Sub
#End Region

#Region "Master"
    ''' <summary>
    ''' Reloads the list and rebinds both the action bar and the tree. The tree builds its hierarchy
    ''' from ChildID/ParentID; top-level rows carry their own ChildID as ParentID (see btnAdd1_Click
    ''' and btnSave_Click).
    ''' </summary>
    Private Sub TreeLoad()
        List.ListLoad()
        JS_ActionBar1.DataSource = List.ListBind
        With TreeList1
            .OptionsView.AutoWidth = False
            .OptionsBehavior.ReadOnly = True
            .OptionsBehavior.Editable = False
            .OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Single
            .OptionsDragAndDrop.DropNodesMode = DevExpress.XtraTreeList.DropNodesMode.Default
            .DataSource = List.ListBind
            .KeyFieldName = "ChildID"
            .ParentFieldName = "ParentID"
        End With
        ' Hides the technical columns and gives the name column a caption and a fixed width; any
        ' other column keeps its best-fit width.
        For i = 0 To TreeList1.Columns.Count - 1
            TreeList1.Columns(i).BestFit()

            Select Case TreeList1.Columns(i).FieldName
                Case "ChildText2", "ModelID", "iRow"
                    TreeList1.Columns(i).Visible = False
                Case "ChildText1"
                    TreeList1.Columns(i).Caption = "Tên"
                    TreeList1.Columns(i).Width = 250
                Case Else
            End Select
        Next
        ' Browse state 1 when the tree has nodes, 0 when it is empty.
        iStatus = IIf(TreeList1.Nodes.Count > 0, 1, 0)
        btnSelect.Enabled = JS_ActionBar1.EditEnable
    End Sub
    Private Sub Bind()
        ' Formatting is enabled; each position change in ListBind rewrites the text and triggers
        ' txtChildID_TextChanged.
        txtChildID.DataBindings.Add(New Binding("Text", List.ListBind, "ChildID", True))
    End Sub

    ''' <summary>
    ''' Depth-first, pre-order numbering below _pNode: each descendant gets the next iRow and its
    ''' parent's ChildID. Example: roots A (children A1, A2) and B give A=1, A1=2, A2=3, B=4.
    ''' </summary>
    Private Sub OrderSave(_pNode As DevExpress.XtraTreeList.Nodes.TreeListNode)
        For Each _Node In _pNode.Nodes
            iRow = iRow + 1
            List.ListOrder(_Node.Item("ChildID"), _pNode("ChildID"), iRow)
            If _Node.HasChildren Then
                OrderSave(_Node)
            End If
        Next
    End Sub
#End Region

#Region "DataButton"
    Private Sub btnAdd1_Click(sender As Object, e As EventArgs) Handles btnAdd1.Click
        ' Adds a sibling. With no focus or a top-level focus, the new row becomes top-level by
        ' pointing ParentID at its own ChildID. Otherwise it copies the focused row's ParentID,
        ' which is read before ListAdd is called.
        If TreeList1.FocusedNode Is Nothing OrElse TreeList1.FocusedNode.ParentNode Is Nothing Then
            Dim _r = List.ListAdd
            _r("ParentID") = _r("ChildID")
        Else
            Dim _Row = List.ListPosition
            Dim _r = List.ListAdd
            _r("ParentID") = _Row("ParentID")
        End If

        ' The dialog gets the same List instance, so it edits the shared new row; the tree is
        ' reloaded whatever the dialog returns.
        Dim _F As New EM_frmStructureNode
        With _F
            .List = List
            .ShowDialog(Me)
        End With
        TreeLoad()
    End Sub
    ''' <summary>
    ''' Adds a child under the focused node; with nothing focused there is no parent, so it does
    ''' nothing.
    ''' </summary>
    Private Sub btnAdd2_Click(sender As Object, e As EventArgs) Handles btnAdd2.Click
        If TreeList1.FocusedNode Is Nothing Then
            Exit Sub
        End If
        Dim _Row = List.ListPosition
        Dim _r = List.ListAdd
        _r("ParentID") = _Row("ChildID")

        Dim _F As New EM_frmStructureNode
        With _F
            .List = List
            .ShowDialog(Me)
        End With
        TreeLoad()
    End Sub
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If TreeList1.FocusedNode Is Nothing Then
            Exit Sub
        End If

        ' The node dialog works on the list's current position, which is the focused node.
        Dim _F As New EM_frmStructureNode
        With _F
            .List = List
            .ShowDialog(Me)
        End With
        TreeLoad()
    End Sub
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        ' Only leaf nodes can be deleted, and the tree reloads only when ListDel reports success.
        If TreeList1.FocusedNode Is Nothing OrElse TreeList1.FocusedNode.HasChildren Then
            Exit Sub
        End If
        If List.ListDel Then TreeLoad()
    End Sub
    Private Sub btnUltilities_Click(sender As Object, e As EventArgs) Handles btnUltilities.Click
        flpUltilities.Options.CloseOnOuterClick = False
        If flpUltilities.IsPopupOpen Then
            flpUltilities.HidePopup()
        Else
            flpUltilities.ShowPopup()
        End If
        flpUltilities.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        flpUltilities.Options.CloseOnOuterClick = False
        ' Lets the user pick one other entry as the copy source; the Except filter text is passed
        ' through as written.
        Dim _List As New AP.AP_frmPrintList
        With _List
            .Listed.IsMultiSelect = False
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.MenuID = "EML"
            .Listed.Except = "((M.IsLocked=0) AND (C.IsMaint=1))"

            If .ShowDialog(Me) = DialogResult.OK Then
                If JS_MsgBox("Việc sao chép sẽ xóa cấu trúc cũ và ghi đè ngay lập tức cấu trúc mới." & vbNewLine & _
                    "Anh/Chị xác nhận có muốn thực hiện việc sao chép không?", MsgBoxStyle.YesNo, JS_MsgImage.Question, JS_MsgButton.Button1) = DialogResult.Yes Then
                    ' ListCopy replaces the current structure at once, which is why a Yes/No
                    ' confirmation comes first; the tree reloads only on success.
                    If List.ListCopy(.EntryID) Then
                        TreeLoad()
                        JS_ShowAlert(Me, "Sao chép thành công.", "Thông báo . . .")
                    End If
                End If
            End If
        End With
        _List.Dispose()
        flpUltilities.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Bound to btnOrder: it saves the tree's current display order. Top-level nodes are stored
    ''' with themselves as parent, and their subtrees are numbered by OrderSave.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnOrder.Click

        iRow = 0
        For Each _Node As DevExpress.XtraTreeList.Nodes.TreeListNode In TreeList1.Nodes
            iRow = iRow + 1
            List.ListOrder(_Node("ChildID"), _Node("ChildID"), iRow)
            If _Node.HasChildren Then
                OrderSave(_Node)
            End If
        Next
        TreeLoad()
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' On an empty list there is nothing to return, so the dialog stays open.
        If List.ListCount <= 0 Then
            Exit Sub
        End If
        ListRow = List.ListPosition
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Double-clicking a node picks it in the same way as btnSelect.
    ''' </summary>
    Private Sub TreeList1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TreeList1.MouseDoubleClick
        If List.ListCount <= 0 Then
            Exit Sub
        End If
        ListRow = List.ListPosition
        DialogResult = DialogResult.OK
    End Sub
#End Region

#Region "Detail"
    ''' <summary>
    ''' Does nothing until the form has been shown. It reloads the detail rows for the current node
    ''' and then resets iStatus to browse (1 or 0), which ends any edit after a save or undo.
    ''' </summary>
    Private Sub DetailLoad()
        If IsShowed = False Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
        iStatus = IIf(TreeList1.Nodes.Count > 0, 1, 0)
    End Sub
    ''' <summary>
    ''' Commits pending grid edits first, so HasErrors reflects only the errors set here. Rows with
    ''' an empty ItemID (the blank trailing row) are skipped. A quantity of zero or less marks the
    ''' cell and makes its column visible, and any error returns False.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        Dim _qTmp = List.DetailData
        _qTmp.AcceptChanges()
        For Each _r As DataRow In _qTmp.Rows
            With _r
                .ClearErrors()
                If .Item("ItemID").Equals("") Then
                    Continue For
                End If
                If .Item("QtyUM1") <= 0 Then
                    .SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("QtyUM1").Visible = True
                End If
                If .HasErrors Then
                    .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End With
        Next
        If _qTmp.HasErrors Then
            IsCheckDetail = False
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Restores the saved grid layout for this menu. The ItemID lookup is limited to items whose
    ''' iItem byte is 3, 4 or 5.
    ''' </summary>
    Private Sub GridItem()
        dgcDetail.Dock = DockStyle.Fill
        Dim _List As New JS_GridLayout
        With _List
            .GridID = MenuAllow.MenuID
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("ItemID").MinWidth = 150
        End With

        Dim _Listed As CL.CL_slkItemList = New CL.CL_slkItemList
        Dim _SearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, Libs.JS_SearchX)
        With _Listed
            .SearchX = _SearchX
            .DataSet(JS_Linq2Table(JS_Common.JS_dtItem.AsEnumerable.Where(Function(row) {3, 4, 5}.Contains(row.Field(Of Byte)("iItem"))).Select(Function(row) row), JS_Common.JS_dtItem))
        End With
    End Sub
    ''' <summary>
    ''' Only in edit states. It appends a blank row only when focus is on the last row and that row
    ''' already has an ItemID, so at most one blank row trails; _Step = 1 skips that check. Example:
    ''' with 3 rows and focus on handle 2 holding an item, a row is added; with focus on handle 1,
    ''' nothing happens.
    ''' </summary>
    Private Sub ItemNew(Optional _Step As Byte = 0)
        If Not iStatus > 1 Then
            Exit Sub
        End If
        If List.DetailData Is Nothing Then
            Exit Sub
        End If
        List.DetailData.AcceptChanges()
        dgvItem.UpdateTotalSummary()

        If _Step = 1 Then

        ElseIf dgvItem.RowCount > 0 Then
            If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
        End If
        List.DetailNew()
    End Sub
    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        If Not iStatus > 1 Then  'Chỉ tự động thêm dòng mới khi đang ở trạng thái: Thêm mới hoặc Sửa
            Exit Sub
        End If

        ItemNew(0) 'Thêm dòng mới trên Grid
    End Sub
    Private Sub dgcDetail_SetAddRow() Handles dgcDetail.SetAddRow
        ItemNew(0) 'Thêm dòng mới trên Grid
    End Sub
    ''' <summary>
    ''' When ItemID changes during an edit, the item's name and first unit are copied from the
    ''' lookup's data, and then a blank row may be appended.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If Not iStatus > 1 Then 'Chỉ sự kiện này khi đang ở trạng thái: Thêm mới hoặc Sửa
            Exit Sub
        End If

        Dim _r As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If _r Is Nothing Then
            Exit Sub
        End If

        Select Case e.Column.Name
            Case "ItemID"

                Dim _SearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If _SearchX Is Nothing Then
                    Exit Sub
                End If
                Dim _Value As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' An ItemID that is not in the lookup yields Nothing, and the row is left
                ' unfilled.
                Dim _Row = DirectCast(_SearchX, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEditBase).GetRowByKeyValue(_Value)
                If _Row Is Nothing Then
                    Exit Sub
                End If
                With _r
                    .Item("ItemName1") = _Row.Item("ItemName1")
                    .Item("UMID1") = _Row.Item("UMID1")
                End With

                ItemNew() 'Thêm mới 1 dòng trên Grid
        End Select
    End Sub
#End Region

#Region "MultiSelect"
    ''' <summary>
    ''' Blank rows are removed first. Each selected item then gets a new row whose ItemID is set
    ''' through the grid, so CellValueChanged fills in its name and unit. A second cleanup removes
    ''' the blank rows that those handlers appended.
    ''' </summary>
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        If TreeList1.Nodes.Count <= 0 Then
            Exit Sub
        End If
        Dim _List As New AP.AP_frmItemMulti
        With _List
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "((IsLocked=0) AND (iItem IN (3,4,5)))"

            If .ShowDialog = DialogResult.OK Then
                JS_DelRow(List.DetailData, "ItemID", "", 4)
                With .SelectedList
                    For i = 0 To .Count - 1
                        List.DetailNew()
                        dgvItem.SetRowCellValue(List.DetailData.Rows.Count - 1, "ItemID", .Item(i))
                    Next
                End With
                JS_DelRow(List.DetailData, "ItemID", "", 4)
            End If
        End With
        _List.Dispose()
    End Sub
#End Region

#Region "Action"
    ''' <summary>
    ''' Detail rows reload on tree navigation only while browsing, so an edit in progress is never
    ''' overwritten.
    ''' </summary>
    Private Sub txtChildID_TextChanged(sender As Object, e As EventArgs) Handles txtChildID.TextChanged
        If iStatus > 1 Then Exit Sub
        DetailLoad()
    End Sub

    ''' <summary>
    ''' On every mode change, the tree is locked while editing, the grid is editable only when
    ''' iStatus is above 1, and the filters, sorting and error markers are cleared.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        TreeList1.Enabled = iStatus <= 1
        pnlTree.Enabled = iStatus <= 1

        flpUltilities.HidePopup()

        btnMulti.Enabled = Not CanClose

        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        JS_ErrorPro.Clear()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DetailLoad()
    End Sub
    ''' <summary>
    ''' Validates first, then saves under a new session ID: TmpSave must succeed before DetailSave
    ''' runs. A successful save reloads the detail rows and returns the form to browse state.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If IsCheckDetail() = False Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If .TmpSave = False Then Exit Sub
            If .DetailSave = False Then Exit Sub
        End With
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
#End Region

End Class
