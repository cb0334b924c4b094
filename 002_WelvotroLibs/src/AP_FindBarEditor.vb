' Edits the rows of one find-bar definition, selected by FindID, and shows them in a tree and an
' action bar that share List.ListBind. Load runs ComboFunc, DataLoad and DataBind in that order,
' so the editors are bound to the rows DataLoad has just fetched. Add, edit, delete, save,
' renumber and auto-fill all act through List, and every change that succeeds is followed by
' DataLoad. iStatus records the mode: 0 means no rows, 1 means rows are loaded, 2 means adding and
' 3 means editing.
Option Compare Text
Public Class AP_FindBarEditor
    Private Property List As New AP_clsFindBarEditor
    Public Property FindID As String
    ''' <summary>
    ''' The function list starts from a copy of JS_dtFindFunc, so rows added or edited here do not
    ''' change the shared table. IsCanEdit also lets the user type a value.
    ''' </summary>
    Private Sub ComboFunc()
        With cmbDataFunc
            .ComboID = ""
            .ColumnAdd("DataFunc", "Func", .Width, "")
            .Properties.DisplayMember = "DataFunc"
            .Properties.ValueMember = "DataFunc"
            .Properties.CharacterCasing = CharacterCasing.Normal
            .IsCanEdit = True
            .DataSource = JS_dtFindFunc.Copy()
        End With
    End Sub
    ''' <summary>
    ''' Reloads the rows and builds a tree from them. Each row's FindID links it to the parent row
    ''' with that iRowID. The grid is read-only, so all editing goes through the bound editors.
    ''' </summary>
    Private Sub DataLoad()
        List.FindID = FindID
        List.ListLoad()
        With TreeList1
            .OptionsView.AutoWidth = False
            .OptionsBehavior.ReadOnly = True
            .OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Single
            .OptionsDragAndDrop.DropNodesMode = DevExpress.XtraTreeList.DropNodesMode.Default
            .KeyFieldName = "iRowID"
            .ParentFieldName = "FindID"
            .DataSource = List.ListBind
        End With

        For i As Integer = 0 To TreeList1.Columns.Count - 1
            Select Case TreeList1.Columns(i).FieldName
                Case "DataValue"
                    TreeList1.Columns(i).Visible = False
                Case Else
                    TreeList1.Columns(i).BestFit()
            End Select
        Next
        TreeList1.Columns("DataCaption1").Width = 300

        JS_ActionBar1.DataSource = List.ListBind
        TreeList1.ExpandAll()
        ' iStatus becomes 1 if any rows were loaded and 0 if none were, which also ends any add or
        ' edit mode.
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub
    ''' <summary>
    ''' Call this only once, after DataLoad. A second call would add duplicate bindings to the same
    ''' properties.
    ''' </summary>
    Private Sub DataBind()
        nudiRowID.DataBindings.Add(New Binding("Value", List.ListBind, "iRowID", True))
        txtDataFind.DataBindings.Add(New Binding("Text", List.ListBind, "DataFind", True))
        txtDataField.DataBindings.Add(New Binding("Text", List.ListBind, "DataField", True))
        txtDataCaption1.DataBindings.Add(New Binding("Text", List.ListBind, "DataCaption1", True))
        txtDataCaption2.DataBindings.Add(New Binding("Text", List.ListBind, "DataCaption2", True))
        nudDataType.DataBindings.Add(New Binding("Value", List.ListBind, "DataType", True))
        cmbDataFunc.DataBindings.Add(New Binding("Text", List.ListBind, "DataFunc", True))
        nudiRow.DataBindings.Add(New Binding("Value", List.ListBind, "iRow", True))
    End Sub

    ''' <summary>
    ''' Returns False as soon as any required editor is flagged by JS_ErrorValidate. Because Or does
    ''' not short-circuit, every editor is checked, so all errors show at once.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        If JS_ErrorValidate(txtDataFind, "") Or
            JS_ErrorValidate(txtDataField, "") Or
            JS_ErrorValidate(txtDataCaption1, "") Or
            JS_ErrorValidate(cmbDataFunc, "") Or
            JS_ErrorValidate(nudDataType, "") Or
            JS_ErrorValidate(nudiRow, "") Then
            Return False
        End If
        Return True
    End Function
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MenuAllow Is Nothing Then MenuAllow = New JS_MenuAllow
        ' Add, delete and edit are allowed only when JS_IsWelvotro is true.
        MenuAllow.IsAdd = JS_IsWelvotro
        MenuAllow.IsDel = JS_IsWelvotro
        MenuAllow.IsEdit = JS_IsWelvotro

        txtFindID.Text = FindID

        ComboFunc()
        DataLoad()
        DataBind()
        nudiRow.MinValue = 0
        nudiRow.MaxValue = 50
        nudDataType.MinValue = 0
        nudDataType.MaxValue = 50
        ' Zero width hides the row-ID editor while keeping its binding, so the save and delete
        ' handlers can still read it.
        nudiRowID.Width = 0
    End Sub
    ''' <summary>
    ''' Runs only in add or edit mode (iStatus 2 or 3). It fills DataField with the text after the
    ''' first dot, so "t.Name" gives "Name" and "a.b.c" gives "b.c".
    ''' </summary>
    Private Sub txtDataFind_Validated(sender As Object, e As EventArgs) Handles txtDataFind.Validated
        If iStatus <= 1 Then Exit Sub
        If txtDataFind.Text.ToString.Contains(".") Then
            Dim iIndex As Integer = txtDataFind.Text.ToString.IndexOf(".")
            txtDataField.Text = txtDataFind.Text.ToString.Substring(iIndex + 1, txtDataFind.Text.ToString.Length - iIndex - 1)
        Else
            txtDataField.Text = txtDataFind.Text
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        iStatus = 2
        List.ListData.Rows.Add()
        JS_ActionBar1.Position = List.ListCount - 1
        txtDataFind.Focus()
        nudiRowID.Text = 0
        ' The new row is already counted, so with 3 existing rows the new one gets iRow 4.
        nudiRow.Value = List.ListCount
        cmbDataFunc.EditValue = "Like"
        nudDataType.Value = 4 'String
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        With List
            .iRowID = CInt(nudiRowID.Value)
            ' Reloads only if the delete succeeded.
            If .ListDel Then DataLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtDataFind.Focus()
    End Sub

    ''' <summary>
    ''' Copies every editor value into List, then reloads only if ListSave succeeds. nudiRowID is 0
    ''' for a row created by ClickAdd.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            .iRowID = CInt(nudiRowID.Value)
            .FindID = FindID
            .DataFind = txtDataFind.Text
            .DataField = txtDataField.Text
            .DataCaption1 = txtDataCaption1.Text
            .DataCaption2 = txtDataCaption2.Text
            .DataFunc = cmbDataFunc.Text
            .DataType = CByte(nudDataType.Value)
            .iRow = nudiRow.Value
            If .ListSave Then DataLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The tree is enabled only while CanClose is true.
        TreeList1.Enabled = CanClose
    End Sub

    ''' <summary>
    ''' Numbers the top-level nodes 1, 2, 3 in their current display order and saves each number
    ''' with ListIndex. Child nodes keep their iRow values.
    ''' </summary>
    Private Sub btnIndex_Click(sender As Object, e As EventArgs) Handles btnIndex.Click
        Dim iRow As Integer = 0
        For Each iNode As DevExpress.XtraTreeList.Nodes.TreeListNode In TreeList1.Nodes
            iRow += 1
            With List
                .iRowID = iNode.Item("iRowID")
                .iRow = iRow
                .ListIndex()
            End With
        Next
        DataLoad()
    End Sub

    Private Sub btnFill_Click(sender As Object, e As EventArgs) Handles btnFill.Click
        ' Whatever ListAuto produces is shown through the following DataLoad.
        List.ListAuto()
        DataLoad()
    End Sub

End Class
