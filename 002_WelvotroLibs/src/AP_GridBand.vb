Option Compare Text
Public Class AP_GridBand
    ''' <summary>
    ''' Holds the band rows and the current row's fields; GridID is copied into it before every load
    ''' and save.
    ''' </summary>
    Private Property Editor As AP_clsGridBandList = New AP_clsGridBandList
    Public Property GridID As String

    ''' <summary>
    ''' Makes the tree read-only for display, with whole-row multi-select, multi-node dragging and
    ''' no column sorting.
    ''' </summary>
    Private Sub IniTree()
        With TreeList1
            .OptionsSelection.KeepSelectedOnClick = False
            .OptionsView.AutoWidth = False
            .OptionsBehavior.ReadOnly = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraTreeList.TreeListMultiSelectMode.RowSelect
            .OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Multiple
            .OptionsDragAndDrop.DropNodesMode = DevExpress.XtraTreeList.DropNodesMode.Default
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    ''' <summary>
    ''' The action bar and the tree both get Editor.ListBind as their source. The tree builds its
    ''' hierarchy by matching each row's GridID to another row's iRowID. A finished load sets
    ''' iStatus to 1, which the Copy menu checks.
    ''' </summary>
    Private Sub DataLoad()
        Editor.GridID = GridID
        Editor.DataLoad()
        JS_ActionBar1.DataSource = Editor.ListBind
        With TreeList1
            .BeginUpdate()
            .DataSource = Editor.ListBind
            .KeyFieldName = "iRowID"
            .ParentFieldName = "GridID"
            .Columns("BandCaption1").Width = 200
            .ExpandAll()
            .EndUpdate()
            .ResumeLayout(False)
        End With
        iStatus = 1
    End Sub

    ''' <summary>
    ''' Binds the edit controls to the current row of Editor.ListBind, so moving in the tree or
    ''' action bar refreshes them.
    ''' </summary>
    Private Sub DataBind()
        nudiRowID.DataBindings.Add(New Binding("Text", Editor.ListBind, "iRowID", True))
        txtBandCaption1.DataBindings.Add(New Binding("Text", Editor.ListBind, "BandCaption1", True))
        txtBandCaption2.DataBindings.Add(New Binding("Text", Editor.ListBind, "BandCaption2", True))
        nudBandIndex.DataBindings.Add(New Binding("Value", Editor.ListBind, "BandIndex", True))
        txtBandTips1.DataBindings.Add(New Binding("Text", Editor.ListBind, "BandTips1", True))
        txtBandTips2.DataBindings.Add(New Binding("Text", Editor.ListBind, "BandTips2", True))
        chkIsVisible.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsVisible", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Always returns True; its only side effect is pushing the row id into Editor.
        Editor.iRowID = CInt(nudiRowID.Value)
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Add, delete and edit rights all follow the single JS_IsWelvotro flag.
        If MenuAllow Is Nothing Then MenuAllow = New JS_MenuAllow
        MenuAllow.IsAdd = JS_IsWelvotro
        MenuAllow.IsDel = JS_IsWelvotro
        MenuAllow.IsEdit = JS_IsWelvotro

        ' The tree is configured and the data loaded before the control bindings are added.
        IniTree()
        DataLoad()
        DataBind()

        nudBandIndex.MinValue = 0
        nudBandIndex.MaxValue = 20
        ' Zero width hides the row id box but keeps it bound, because save and delete read the id
        ' from it.
        nudiRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' iStatus 2 marks adding. The new row gets id 0 and a band index of count minus one, so
        ' after adding to 3 rows (count 4) the index is 3.
        iStatus = 2
        Editor.DataAdd()
        nudiRowID.Value = 0
        nudBandIndex.Value = Editor.ListBind.Count - 1
        txtBandCaption1.Focus()
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                If Not JS_ActionBar1.AddEnable Then Return
                ' Copy runs only when adding is enabled and iStatus is above 0, i.e. after a load
                ' with rows.
                If iStatus <= 0 Then Return
                iStatus = 2
                Editor.DataAdd()
                nudiRowID.Text = 0
                nudBandIndex.Value = Editor.ListBind.Count - 1
                txtBandCaption1.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        With Editor
            .iRowID = CInt(nudiRowID.Value)
            ' Only on a successful DataDel is the row removed from the list and the changes
            ' accepted. iStatus becomes 0 if no rows remain. Position stays at the old index if it
            ' still exists, otherwise moves to the last row: deleting position 4 of 5 leaves 4
            ' rows, so it moves to 3.
            If .DataDel Then
                Editor.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
                Editor.ListBand.AcceptChanges()
                iStatus = CByte(IIf(Editor.ListBind.Count > 0, 1, 0))
                If JS_ActionBar1.PositionOld < Editor.ListBind.Count Then Editor.ListBind.Position = JS_ActionBar1.PositionOld Else Editor.ListBind.MoveLast()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtBandCaption1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Saving needs a non-empty GridID; JS_IsNull maps a null value to "" for this check.
        If JS_IsNull(GridID, "").Equals("") Then Return
        If Not BefSave() Then Return

        With Editor
            .GridID = GridID
            .iRowID = CInt(nudiRowID.Value)
            .BandCaption1 = txtBandCaption1.Text
            .BandCaption2 = txtBandCaption2.Text
            ' CByte cannot overflow here because nudBandIndex is limited to 0–20.
            .BandIndex = CByte(nudBandIndex.Value)
            .BandTips1 = txtBandTips1.Text
            .BandTips2 = txtBandTips2.Text
            .IsVisible = chkIsVisible.Checked
            ' Reloads only on success, so a failed save keeps the typed values.
            If .DataSave Then DataLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The tree is usable only when CanClose is true, and the tip boxes only when it is false.
        TreeList1.Enabled = CanClose
        txtBandTips1.Enabled = Not CanClose()
        txtBandTips2.Enabled = Not CanClose()
    End Sub

    Private Sub btnIndex_Click(sender As Object, e As EventArgs) Handles btnIndex.Click
        Dim mIndex As Integer = 0
        ' Only root nodes are walked, in display order, numbered from 1: three roots get 1, 2, 3.
        ' Each is written with DataIndex, then the list is reloaded.
        For Each Nods As DevExpress.XtraTreeList.Nodes.TreeListNode In TreeList1.Nodes
            mIndex += 1
            With Editor
                .iRowID = Nods("iRowID")
                .BandIndex = mIndex
                .DataIndex()
            End With
        Next

        DataLoad()
    End Sub

    Private Sub btnTooltip_Click(sender As Object, e As EventArgs) Handles btnTooltip.Click
        txtBandTips1.Text = txtBandCaption1.Text
        txtBandTips2.Text = txtBandCaption2.Text
    End Sub

    Private Sub btnAuto_Click(sender As Object, e As EventArgs) Handles btnAuto.Click
        ' Reloads only when DataAuto reports success.
        If Editor.DataAuto() Then DataLoad()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Sizes this form to the main form's height once it is shown.
        MyBase.Height = JS_Common.JS_MainForm.Height
    End Sub
End Class
