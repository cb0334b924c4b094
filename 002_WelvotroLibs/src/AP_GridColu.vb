' Edits the column layout records stored for one grid, identified by GridID. Editor loads the grid
' header and its column rows into one binding list, and the tree and the edit controls all follow
' that list. The action bar adds, copies, edits, deletes, saves and undoes rows, and the form
' writes control values into Editor before each call. Extra buttons renumber column order and
' build column rows from a live grid's data source. iStatus carries the mode across handlers: 0
' means no rows, 1 means rows exist, 2 means add or copy, and 3 means edit.
Option Compare Text
#Region "Imports"
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
#End Region

Public Class AP_GridColu

#Region "Properties"
    ''' <summary>
    ''' Holds the header (GridList), the current column (GridColu), the bound list (ListBind) and
    ''' the table (ListColu); each Editor call reads the fields set on it just before.
    ''' </summary>
    Private Property Editor As New AP_clsGridEditor
    Public Property GridID As String
    ''' <summary>
    ''' Late-bound, so btnAuto can read DataSource and Name from whatever grid object is passed in.
    ''' </summary>
    Public Property GridView As Object
#End Region

#Region "Private Sub"
    ''' <summary>
    ''' Keeps the tree read-only but lets several nodes be selected and dragged; sorting is off, so
    ''' btnIndex numbers nodes in the order the user arranged them.
    ''' </summary>
    Private Sub IniTree()
        With TreeList1
            .OptionsSelection.KeepSelectedOnClick = False
            .OptionsView.AutoWidth = False
            .OptionsBehavior.ReadOnly = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = TreeListMultiSelectMode.RowSelect
            .OptionsDragAndDrop.DragNodesMode = DragNodesMode.Multiple
            .OptionsDragAndDrop.DropNodesMode = DropNodesMode.Default
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    ''' <summary>
    ''' Also used to reload after save, undo, index and auto-fill. GridID must be set on both header
    ''' and column objects before Editor.DataLoad.
    ''' </summary>
    Private Sub DataLoad()
        Editor.GridList.GridID = GridID
        Editor.GridColu.GridID = GridID
        Editor.DataLoad()
        JS_ActionBar1.DataSource = Editor.ListBind
        With TreeList1
            .BeginUpdate()
            .DataSource = Editor.ListBind
            .KeyFieldName = "iRowID"
            ' The hierarchy comes from iRowID as the key and GridID as the parent reference.
            .ParentFieldName = "GridID"

            ' Header-level fields and ColCount are hidden because they are edited in their own
            ' controls; every other column is best-fitted.
            Dim iCnt As Integer = .Columns.Count - 1
            For iRow As Integer = 0 To iCnt
                Dim sCol As String = .Columns(iRow).FieldName
                Select Case sCol
                    Case "GridName", "IsReadOnly", "IsCount", "IsFilterRow",
                             "IsGroupPanel", "IsShowFooter"
                        .Columns(iRow).Visible = False
                    Case "ColCount"
                        .Columns(iRow).Visible = False
                    Case Else
                        .Columns(iRow).BestFit()
                End Select
            Next
            ' This runs after the BestFit loop, so it overrides whatever width BestFit chose for
            ' GridCaption.
            .Columns("GridCaption").Width = 200
            .ExpandAll()
            .EndUpdate()
            .ResumeLayout(False)
        End With

        ' Sets iStatus to 1 when rows exist and 0 otherwise.
        iStatus = IIf(Editor.DataCount > 0, 1, 0)
    End Sub
    ''' <summary>
    ''' Called once from Load only. Adding a second binding for the same control property throws, so
    ''' reloads go through DataLoad, which keeps feeding data to Editor.ListBind. Every binding uses
    ''' formatting, so DBNull and type conversion go through the binding.
    ''' </summary>
    Private Sub DataBind()
        txtGridName.DataBindings.Add(New Binding("Text", Editor.ListBind, "GridName", True))
        chkIsReadOnly.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsReadOnly", True))
        chkIsCount.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsCount", True))
        chkIsFilterRow.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsFilterRow", True))
        chkIsGroupPanel.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsGroupPanel", True))
        chkIsShowFooter.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsShowFooter", True))

        txtColCount.DataBindings.Add(New Binding("Text", Editor.ListBind, "ColCount", True))

        nudiRowID.DataBindings.Add(New Binding("Text", Editor.ListBind, "iRowID", True))
        txtColName.DataBindings.Add(New Binding("Text", Editor.ListBind, "ColName", True))
        txtColField.DataBindings.Add(New Binding("Text", Editor.ListBind, "ColField", True))
        txtGridCaption.DataBindings.Add(New Binding("Text", Editor.ListBind, "GridCaption", True))
        txtPivotCaption.DataBindings.Add(New Binding("Text", Editor.ListBind, "PivotCaption", True))
        nudColWidth.DataBindings.Add(New Binding("Value", Editor.ListBind, "ColWidth", True))
        nudMinWidth.DataBindings.Add(New Binding("Value", Editor.ListBind, "MinWidth", True))
        nudColType.DataBindings.Add(New Binding("Value", Editor.ListBind, "ColType", True))
        nudColEditor.DataBindings.Add(New Binding("Value", Editor.ListBind, "ColEditor", True))
        txtColFormat.DataBindings.Add(New Binding("Text", Editor.ListBind, "ColFormat", True))
        nudColIndex.DataBindings.Add(New Binding("Value", Editor.ListBind, "ColIndex", True))
        nudColBand.DataBindings.Add(New Binding("Value", Editor.ListBind, "ColBand", True))

        txtColTips.DataBindings.Add(New Binding("Text", Editor.ListBind, "ColTips", True))
        nudNumMin.DataBindings.Add(New Binding("Value", Editor.ListBind, "NumMin", True))
        nudNumMax.DataBindings.Add(New Binding("Value", Editor.ListBind, "NumMax", True))
        chkIsSum.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsSum", True))
        chkIsGroup.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsGroup", True))
        chkIsMerge.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsMerge", True))

        chkIsAllowEdit.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsAllowEdit", True))
        chkIsFixed.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsFixed", True))
        chkIsExcelUpdate.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsExcelUpdate", True))

        chkIsFixedWidth.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsFixedWidth", True))

        chkIsVisible.DataBindings.Add(New Binding("Checked", Editor.ListBind, "IsVisible", True))
    End Sub
    ''' <summary>
    ''' Returns False on the first failing group of checks, leaving the error markers on the
    ''' affected controls.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Or is used rather than OrElse, so every validator runs and all empty required controls
        ' are checked in one pass.
        If JS_ErrorValidate(txtGridName, "") Or
           JS_ErrorValidate(txtColName, "") Or
           JS_ErrorValidate(txtColField, "") Or
           JS_ErrorValidate(txtGridCaption, "") Or
           JS_ErrorValidate(nudColType, "") Or
           JS_ErrorValidate(nudColIndex, "") Or
           JS_ErrorValidate(txtColTips, "") Then Return False

        ' ColCount is required only when the count option is on.
        If chkIsCount.Checked Then
            If JS_ErrorValidate(txtColCount, "") Then Return False
        End If

        ' DataExists and PivotCaption read these three values to check for duplicates.
        Editor.GridColu.ColName = txtColName.Text
        Editor.GridColu.PivotCaption = txtPivotCaption.Text
        Editor.GridColu.iRowID = nudiRowID.Value

        If Editor.DataExists Then
            JS_ErrorPro.SetIconAlignment(txtColName, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtColName, "Column Name bị trùng.")
            Return False
        End If

        If Editor.PivotCaption Then
            JS_ErrorPro.SetIconAlignment(txtPivotCaption, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtPivotCaption, "Pivot Caption bị trùng.")
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Events"
    ''' <summary>
    ''' Add, delete and edit rights all follow JS_IsWelvotro. The order matters: tree setup, then
    ''' data load, then binding, because the bindings target the loaded list.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        If MenuAllow Is Nothing Then MenuAllow = New JS_MenuAllow
        txtGridID.Text = GridID
        MenuAllow.IsAdd = JS_IsWelvotro
        MenuAllow.IsDel = JS_IsWelvotro
        MenuAllow.IsEdit = JS_IsWelvotro

        Call IniTree()
        Call DataLoad()
        Call DataBind()

        ' These ranges are set after binding and limit later user input.
        nudColType.MinValue = 0
        nudColType.MaxValue = 50
        nudColWidth.MinValue = 0
        nudColWidth.MaxValue = 500
        nudColIndex.MinValue = 0
        nudColIndex.MaxValue = 500

        ' The "Copy" tag added here is the value MenuClick dispatches on.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy",
                                  "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Appends a blank row and fills in defaults. iRowID 0 marks an unsaved row, and ColIndex takes
    ''' Editor.DataCount read after the row is added.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        iStatus = 2
        Editor.ListColu.Rows.Add()
        nudiRowID.Value = 0
        nudColIndex.Value = Editor.DataCount
        nudColType.Value = 4
        nudColEditor.Value = 0
        nudColWidth.Value = 100
        nudMinWidth.Value = 0
        nudNumMin.Value = -1
        nudNumMax.Value = -1
        txtColFormat.Text = ""

        ' When DataCount is 1, focus goes to the grid name and the edit and visible flags are left
        ' untouched.
        If Editor.DataCount = 1 Then
            txtGridName.Focus()
            Exit Sub
        End If
        chkIsAllowEdit.Checked = False
        chkIsVisible.Checked = True
        txtColName.Focus()
    End Sub
    ''' <summary>
    ''' Under Option Compare Text, this Select Case compares the tag without regard to case.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim sTag As Object = Sender.Tag
        Select Case sTag
            Case "Copy"  'Sao chép dòng Detail
                ' Copy needs the add action enabled and existing data (iStatus above 0). Unlike
                ' Add, it resets only iRowID and ColIndex.
                If Not JS_ActionBar1.AddEnable Then Exit Sub
                If Not (iStatus > 0) Then Exit Sub

                iStatus = 2
                Editor.ListColu.Rows.Add()
                nudiRowID.Text = 0
                nudColIndex.Value = Editor.DataCount
                txtColName.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Deletes the record whose iRowID is in the control, then updates the list only if DataDel
    ''' succeeds.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        With Editor
            .GridColu.iRowID = nudiRowID.Value
            If .DataDel Then
                Editor.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
                ' AcceptChanges makes the removal final in the table, so the row is not left as a
                ' pending deletion.
                Editor.ListColu.AcceptChanges()
                iStatus = IIf(Editor.DataCount > 0, 1, 0)
                ' Example: removing the last of four rows leaves PositionOld 3 with Count 3, so
                ' the list moves to the new last row. Otherwise the same index now shows the
                ' following row.
                If JS_ActionBar1.PositionOld >= Editor.ListBind.Count Then
                    Editor.ListBind.MoveLast()
                Else
                    Editor.ListBind.Position = JS_ActionBar1.PositionOld
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Adjusts the current row's ColBand against the previous row. With a previous band of 2: a
    ''' current band of 1 becomes 2, 3 stays 3, and 5 becomes 2. A previous band of 0 or the first
    ''' position skips the adjustment, but iStatus is still set to 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        If Editor.ListBind.Position <= 0 Then Exit Sub
        ' The table rows are indexed by the binding position, which relies on ListBind and
        ' ListColu sharing the same order.
        Dim rowPre As DataRow = Editor.ListColu.Rows(Editor.ListBind.Position - 1)
        Dim rowCur As DataRow = Editor.ListColu.Rows(Editor.ListBind.Position - 0)

        If rowPre.Item("ColBand") = 0 Then Exit Sub

        If rowCur.Item("ColBand") < rowPre.Item("ColBand") Then
            rowCur.Item("ColBand") = rowPre.Item("ColBand")
        ElseIf rowCur.Item("ColBand") - rowPre.Item("ColBand") > 1 Then
            rowCur.Item("ColBand") = rowPre.Item("ColBand")
        End If
    End Sub
    ''' <summary>
    ''' Does nothing without a GridID or when validation fails. Otherwise it copies every control
    ''' into the header and column objects and reloads after a successful save.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If JS_IsNull(GridID, "").Equals("") Then Exit Sub
        If Not BefSave() Then Exit Sub

        With Editor
            .GridList.GridID = GridID
            .GridList.GridName = txtGridName.Text
            .GridList.IsReadOnly = chkIsReadOnly.Checked
            .GridList.IsCount = chkIsCount.Checked
            .GridList.IsFilterRow = chkIsFilterRow.Checked
            .GridList.IsGroupPanel = chkIsGroupPanel.Checked
            .GridList.IsShowFooter = chkIsShowFooter.Checked
            .GridList.ColCount = txtColCount.Text

            .GridColu.iRowID = nudiRowID.Value
            .GridColu.ColName = txtColName.Text
            .GridColu.ColField = txtColField.Text
            .GridColu.GridCaption = txtGridCaption.Text
            .GridColu.PivotCaption = txtPivotCaption.Text
            .GridColu.ColWidth = nudColWidth.Value
            .GridColu.MinWidth = nudMinWidth.Value
            .GridColu.ColType = nudColType.Value
            .GridColu.ColEditor = nudColEditor.Value
            .GridColu.ColFormat = txtColFormat.Text
            .GridColu.ColIndex = nudColIndex.Value
            .GridColu.ColBand = nudColBand.Value
            .GridColu.ColTips = txtColTips.Text
            .GridColu.NumMin = nudNumMin.Value
            .GridColu.NumMax = nudNumMax.Value
            .GridColu.IsSum = chkIsSum.Checked
            .GridColu.IsGroup = chkIsGroup.Checked
            .GridColu.IsMerge = chkIsMerge.Checked
            .GridColu.IsAllowEdit = chkIsAllowEdit.Checked
            .GridColu.IsFixed = chkIsFixed.Checked
            .GridColu.IsExcelUpdate = chkIsExcelUpdate.Checked
            .GridColu.IsFixedWidth = chkIsFixedWidth.Checked

            .GridColu.IsVisible = chkIsVisible.Checked
            If .DataSave Then Call DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Reloading from Editor rebinds the tree and controls, which drops unsaved edits.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Call DataLoad()
    End Sub
    ''' <summary>
    ''' The tree is usable only when CanClose is true, and the tips box only when it is false.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        TreeList1.Enabled = CanClose
        txtColTips.Enabled = Not CanClose
    End Sub
#End Region

    ''' <summary>
    ''' Numbers only the root-level nodes, starting at 1 in their displayed order; child nodes are
    ''' not visited. Example: three root nodes get ColIndex 1, 2 and 3. Each node is saved by its
    ''' own DataIndex call, and the list is reloaded once at the end.
    ''' </summary>
    Private Sub btnIndex_Click(sender As Object, e As EventArgs) Handles btnIndex.Click
        Dim index As Int32 = 0
        For Each node As TreeListNode In TreeList1.Nodes
            index += 1
            With Editor
                .GridColu.iRowID = node("iRowID")
                .GridColu.ColIndex = index
                .DataIndex()
            End With
        Next
        Call DataLoad()
    End Sub
    ''' <summary>
    ''' Opens the band editor for the same GridID as a modal dialog and disposes it when it closes.
    ''' </summary>
    Private Sub btnBand_Click(sender As Object, e As EventArgs) Handles btnBand.Click
        Dim frm As New AP_GridBand
        With frm
            .GridID = Me.GridID
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' In add or copy (2) and edit (3) modes, the field name follows whatever is typed as the
    ''' column name.
    ''' </summary>
    Private Sub txtColName_TextChanged(sender As Object, e As EventArgs) Handles txtColName.TextChanged
        If Not iStatus > 1 Then Exit Sub
        txtColField.Text = txtColName.Text
    End Sub
    ''' <summary>
    ''' Copies the grid caption into both the tooltip and the pivot caption.
    ''' </summary>
    Private Sub btnFill_Click(sender As Object, e As EventArgs) Handles btnTooltip.Click
        txtColTips.Text = txtGridCaption.Text
        txtPivotCaption.Text = txtGridCaption.Text
    End Sub
    ''' <summary>
    ''' Builds a column record for each usable column of the given grid's data. The DataTable is
    ''' taken from a DataTable, a DataView, or a BindingSource wrapping either; any other source
    ''' leaves dtb as Nothing and nothing is saved.
    ''' </summary>
    Private Sub btnAuto_Click(sender As Object, e As EventArgs) Handles btnAuto.Click
        If GridView Is Nothing Then Exit Sub
        If GridView.DataSource Is Nothing Then Exit Sub

        Dim dtb As DataTable = Nothing
        If TypeOf GridView.DataSource Is DataTable Then
            dtb = TryCast(GridView.DataSource, DataTable)
        ElseIf TypeOf GridView.DataSource Is DataView Then
            Dim dtv As DataView = TryCast(GridView.DataSource, DataView)
            dtb = dtv.Table
        ElseIf TypeOf GridView.DataSource Is BindingSource Then
            Dim bind As BindingSource = TryCast(GridView.DataSource, BindingSource)
            If TypeOf bind.DataSource Is DataTable Then
                dtb = TryCast(bind.DataSource, DataTable)
            ElseIf TypeOf bind.DataSource Is DataView Then
                Dim dtv As DataView = TryCast(bind.DataSource, DataView)
                dtb = dtv.Table
            End If
        End If

        If dtb Is Nothing Then Exit Sub

        For Each dtCol As DataColumn In dtb.Columns
            ' String.Contains is not affected by Option Compare Text, so these name filters are
            ' case-sensitive.
            If dtCol.ColumnName.Contains("RowID") Then
                Continue For
            ElseIf dtCol.ColumnName.Contains("KeyID") Then
                Continue For
            ElseIf dtCol.ColumnName.Contains("View") Then
                Continue For
            End If

            With Editor
                .GridList.GridID = GridID
                .GridList.GridName = GridView.Name

                .GridColu.ColName = dtCol.ColumnName
                .GridColu.ColWidth = 100
                .GridColu.MinWidth = 0

                ' The checks run in order, so the first match wins. "QtyBaseAmt" gets format Q,
                ' "BaseAmt" gets B, "OrglAmt" gets O, and "Name" falls through to type 4 with no
                ' sum.
                If dtCol.ColumnName.Contains("Qty") Then
                    .GridColu.ColType = 2
                    .GridColu.ColFormat = "Q"
                    .GridColu.IsSum = True
                ElseIf dtCol.ColumnName.Contains("Base") AndAlso dtCol.ColumnName.Contains("Amt") Then
                    .GridColu.ColType = 2
                    .GridColu.ColFormat = "B"
                    .GridColu.IsSum = True
                ElseIf dtCol.ColumnName.Contains("Orgl") AndAlso dtCol.ColumnName.Contains("Amt") Then
                    .GridColu.ColType = 2
                    .GridColu.ColFormat = "O"
                    .GridColu.IsSum = True
                Else
                    .GridColu.ColType = 4
                    .GridColu.ColFormat = ""
                    .GridColu.IsSum = False
                End If
                .GridColu.ColEditor = 0
                ' Saves each column as soon as it is built; the list is reloaded only once, after
                ' the loop.
                .AutoSave()
            End With
        Next
        Call DataLoad()
    End Sub


    ''' <summary>
    ''' Matches the form's height to the main form when it is first shown.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Height = JS_MainForm.Height
    End Sub
End Class
