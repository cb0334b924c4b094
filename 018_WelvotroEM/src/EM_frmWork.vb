' Maintains work records on a form with a master list grid and a document page whose two editable
' child grids hold detail rows (keyed by service) and item rows (keyed by item), all backed by one
' EM_clsWork held in List. Load sets up the grid layouts, the lookup sources, the find bar and the
' control bindings; the find bar's Where string goes to DataFind, which fills List.ListBind,
' shared by the list grid, the action bar and every bound control. MyBase.iStatus drives
' behaviour: 0 and 1 leave the child grids read-only, 2 is add (from ClickAdd or Copy) and 3 is
' edit, and StatusChanged reapplies read-only flags, filters and focus on every change. Saving
' runs BefSave(0), then DetailSave, ItemSave and ListSave under one new SessionID, stopping at the
' first failure. Option Compare Text makes = and Like string comparisons case-insensitive here;
' .Equals calls are not affected.
Option Compare Text
Public Class EM_frmWork
    Inherits Libs.JS_Form

#Region " Dat ngu canh "
    ''' <summary>
    ''' Fills the item grid's ItemID lookup with only the JS_dtItem rows whose iItem byte is 3, 4 or
    ''' 5, turned back into a table with the source's columns by JS_Linq2Table. Load calls it before
    ''' the form is shown, so it subscribes itself to the editor's AftRefresh once. When a later
    ''' refresh reruns it after the form is shown, the IsShowed check skips adding the handler
    ''' again.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim _Text As New CL.CL_slkItemList
        Dim _SearchX As Libs.JS_SearchX = TryCast(Me.dgvItem.Columns("ItemID").ColumnEdit, Libs.JS_SearchX)

        ' Example: a row with iItem = 4 is kept and a row with iItem = 2 is dropped; Field(Of
        ' Byte) reads the column as a byte.
        Dim queryExpr = From row In Libs.JS_Common.JS_dtItem
                        Where {3, 4, 5}.Contains(row.Field(Of Byte)("iItem"))
                        Select row

        With _Text
            .SearchX = _SearchX
            .DataSet(Libs.JS_Data.JS_Linq2Table(queryExpr, Libs.JS_Common.JS_dtItem))

        End With
        If Me.IsShowed Then
            Exit Sub
        Else
            AddHandler _SearchX.AftRefresh, AddressOf Item_DataLoad
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as Item_DataLoad, but unfiltered: the ColorID lookup gets a DataTable.Copy of
    ''' JS_dtColor, so it works on its own table rather than the shared one.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim _SearchX As Libs.JS_SearchX = TryCast(Me.dgvItem.Columns("ColorID").ColumnEdit, Libs.JS_SearchX)

        With New CL.CL_slkItemColor
            .SearchX = _SearchX
            .DataSet(Libs.JS_Common.JS_dtColor.Copy)

        End With
        If Me.IsShowed Then
            Exit Sub
        Else
            AddHandler _SearchX.AftRefresh, AddressOf Color_DataLoad
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the SizeID lookup, fed from a copy of JS_dtSize.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim _SearchX As Libs.JS_SearchX = TryCast(Me.dgvItem.Columns("SizeID").ColumnEdit, Libs.JS_SearchX)

        With New CL.CL_slkItemSize
            .SearchX = _SearchX
            .DataSet(Libs.JS_Common.JS_dtSize.Copy)

        End With
        If Me.IsShowed Then
            Exit Sub
        Else
            AddHandler _SearchX.AftRefresh, AddressOf Size_DataLoad
        End If
    End Sub


#End Region

#Region " Thu tuc chung "
    ''' <summary>
    ''' The single EM_clsWork shared by every method here. It holds the master rows
    ''' (ListBind/ListData), the detail and item tables and the save state (iSave, SessionID), so
    ''' grids and bound controls all work on the same current record.
    ''' </summary>
    Private Property List As New EM_clsWork
    ''' <summary>
    ''' Lays out the master grid under the menu ID with checkbox multi-selection. It then fills the
    ''' model lookup with unlocked models only (M.IsLocked=0) and the work-type combo from the
    ''' system list filtered by "iWorkEM".
    ''' </summary>
    Private Sub GridList()
        Me.dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = Me.MenuAllow.MenuID
            .GridView = Me.dgvList
            .Layout()
        End With
        With Me.dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        Dim _Text As New CL.EM_slkModel
        With _Text
            .Search = Me.slkModelID
            .Where = " WHERE (M.IsLocked=0)"
            .DataLoad()
        End With

        Dim _System As New CL.AP_cmbSystemList
        With _System
            .Combo = cmbiWork
            .FilterID = "iWorkEM"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Adds a default find condition IsLocked = 0, names the Excel export after the menu ID, loads
    ''' the saved find settings for that menu and calls Find once during load.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _find As New Libs.JS_Find
        With _find
            .DataField = "IsLocked"
            .DataFunc = "="
            .DataValue = 0
        End With
        With Me.JS_FindBar1
            .DockPanel = Me.DockPanel1
            .IsCustomImp = False
            .FindDefaultAdd(_find)
            .Excel = Me.MenuAllow.MenuID & ".xlsx"
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With

        ' After the first find, the find panel collapses to auto-hide so the grid keeps the space.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

#End Region

#Region " Chung "


    ''' <summary>
    ''' Binds the header controls to ListBind itself rather than to one row, so any change of
    ''' ListBind.Position (list grid or action bar) refreshes every control. The numeric editors
    ''' bind Value, the check box binds Checked and the rest bind Text. BefSave relies on these
    ''' bindings when it writes the controls back through List.ListWrite.
    ''' </summary>
    Private Sub DataBind()
        Me.txtWorkID.DataBindings.Add(New Binding("Text", List.ListBind, "WorkID", True))
        Me.txtWorkName1.DataBindings.Add(New Binding("Text", List.ListBind, "WorkName1", True))
        Me.txtWorkName2.DataBindings.Add(New Binding("Text", List.ListBind, "WorkName2", True))
        Me.slkModelID.DataBindings.Add(New Binding("Text", List.ListBind, "ModelID", True))
        Me.txtSymbol.DataBindings.Add(New Binding("Text", List.ListBind, "Symbol", True))

        Me.nudCycleDay.DataBindings.Add(New Binding("Value", List.ListBind, "CycleDay", True))
        Me.nudCycleHour.DataBindings.Add(New Binding("Value", List.ListBind, "CycleHour", True))
        Me.nudiAlert.DataBindings.Add(New Binding("Value", List.ListBind, "iAlert", True))

        Me.cmbiWork.DataBindings.Add(New Binding("Text", List.ListBind, "iWork", True))
        Me.chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

    End Sub
    ''' <summary>
    ''' Reloads List with the find bar's where clause and points the list grid and the action bar at
    ''' the same ListBind, so their positions stay in step. When the list view reports the new
    ''' source, dgvList_DataSourceChanged resets iStatus to 1 or 0.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        Me.dgcList.DataSource = List.ListBind
        Me.JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown, so events raised while Load binds controls do
    ''' not load child data. After that, it reloads the detail and item tables for List's current
    ''' record and rebinds both child grids. It is called after record moves in view mode, and after
    ''' save, undo, delete and rename.
    ''' </summary>
    Private Sub DetailLoad()
        If Me.IsShowed Then
        Else
            Exit Sub
        End If

        List.DetailLoad()
        List.ItemLoad()
        Me.dgcDetail.DataSource = List.DetailData
        Me.dgcItem.DataSource = List.ItemData

    End Sub
    ''' <summary>
    ''' Validates the header and, for a full check, the child grids. It first calls ListWrite and
    ''' copies iStatus into List.iSave, so the checks and any later save see the edited values.
    ''' _Step = 1 stops after the header rules, which is how editing a child grid or running a tool
    ''' is gated; any other value also checks detail rows, item rows and a duplicate WorkID. It
    ''' returns False at the first failing rule, with the error left on the shared error provider.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()

        List.ListWrite()
        List.iSave = MyBase.iStatus

        ' Or does not short-circuit, so every validate call runs and each failing control gets its
        ' own error mark before the method returns False.
        If Libs.JS_Funs.JS_ErrorValidate(txtWorkID) Or
            Libs.JS_Funs.JS_ErrorValidate(txtWorkID) Or
            Libs.JS_Funs.JS_ErrorValidate(txtWorkName1) Then Return False
        ' A model is required only when the work-type combo text is "1".
        If Me.cmbiWork.Text.Equals("1") = True Then
            If Libs.JS_Funs.JS_ErrorValidate(slkModelID) Then Return False
        End If
        ' Day and hour cycles exclude each other. Example: 2 days with 4 hours fails with both
        ' boxes marked, while 2 days with 0 hours passes.
        If nudCycleDay.Value > 0 AndAlso nudCycleHour.Value > 0 Then
            Libs.JS_Common.JS_ErrorPro.SetError(nudCycleDay, "Anh/chị chỉ được nhập được 1 trong 2 ô: Ngày hoặc Giờ")
            Libs.JS_Common.JS_ErrorPro.SetError(nudCycleHour, "Anh/chị chỉ được nhập được 1 trong 2 ô: Ngày hoặc Giờ")
            Return False
        End If
        ' An alert needs a cycle. Example: alert 3 with day 0 and hour 0 fails, while alert 0 with
        ' no cycle passes.
        If nudiAlert.Value > 0 AndAlso nudCycleDay.Value = 0 AndAlso nudCycleHour.Value = 0 Then
            Libs.JS_Common.JS_ErrorPro.SetError(nudCycleDay, "Anh/chị phải nhập 1 trong 2 ô: Ngày hoặc Giờ")
            Libs.JS_Common.JS_ErrorPro.SetError(nudCycleHour, "Anh/chị phải nhập 1 trong 2 ô: Ngày hoặc Giờ")
            Return False
        End If

        If _Step = 1 Then Return True


        Me.txtWorkName2.Focus()

        If Me.IsCheckDetail = False Then Return False
        If Me.IsCheckItem = False Then Return False

        ' The duplicate-ID lookup runs only after every local rule has passed; its error icon is
        ' moved to the left of the ID box.
        If List.ListExists Then
            Libs.JS_Common.JS_ErrorPro.SetIconAlignment(Me.txtWorkID, ErrorIconAlignment.MiddleLeft)
            Libs.JS_Common.JS_ErrorPro.SetError(Me.txtWorkID, "Mã hạng mục bị trùng.")
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Detail "
    ''' <summary>
    ''' Gives the detail grid its own saved layout (menu ID + "D", against "I" for items and the
    ''' bare ID for the list). It allows in-place add, delete and cell selection, and loads the
    ''' ServiceID lookup with unlocked services only.
    ''' </summary>
    Private Sub GridDetail()
        Me.dgcDetail.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = Me.MenuAllow.MenuID & "D"
            .GridView = Me.dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim _Text As Libs.JS_SearchX
        _Text = TryCast(Me.dgvDetail.Columns("ServiceID").ColumnEdit, Libs.JS_SearchX)
        With New EM_slkService
            .SearchX = _Text
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Appends a blank detail row only in add or edit mode, and only when the grid is empty or the
    ''' focused row is the last one and has a ServiceID. Example: with 3 rows, focus on handle 2
    ''' (RowCount - 1) holding "S01" adds a row, while focus on handle 0 adds nothing. AcceptChanges
    ''' first resets the row states of DetailData.
    ''' </summary>
    Private Sub DetailAddRow()
        If MyBase.iStatus <= 1 Then Exit Sub
        If List.DetailData Is Nothing Then Exit Sub
        List.DetailData.AcceptChanges()


        Me.dgvDetail.UpdateTotalSummary()
        If Me.dgvDetail.RowCount <= 0 Then
        Else
            If Me.dgvDetail.FocusedRowHandle < Me.dgvDetail.RowCount - 1 Then Exit Sub
            If Me.dgvDetail.GetRowCellValue(Me.dgvDetail.FocusedRowHandle, "ServiceID").Equals("") = True Then Exit Sub
        End If
        List.DetailNew()
    End Sub
    ''' <summary>
    ''' Fails at once with an action-bar message when the detail grid is empty. Otherwise it clears
    ''' each row's old errors and skips rows without a ServiceID. When a model is chosen, a row with
    ''' a ServiceID but empty StructureText gets a column error. Example: model "M1", row "S01" with
    ''' StructureText "" returns False; with no model, the same row passes.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim rValue As Boolean = True
        Me.dgvDetail.ErrorReset()
        List.DetailData.AcceptChanges()

        If Me.dgvDetail.RowCount <= 0 Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết công việc."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            Return False
        End If

        For Each _row As DataRow In List.DetailData.Rows
            _row.ClearErrors()
            If _row("ServiceID").Equals("") Then
                Continue For
            Else
                If slkModelID.Text.Equals("") Then
                    Continue For
                Else
                    If slkModelID.Text.Equals("") = False Then
                        If _row("StructureText").Equals("") Then
                            _row.SetColumnError("StructureText", "Ô (Cell) này bắt buộc nhập.")
                        End If
                    End If
                End If

                ' The row-level message lets the grid flag the whole row, not just the cell.
                If _row.HasErrors Then _row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If

        Next
        If List.DetailData.HasErrors Then rValue = False
        Return rValue
    End Function
#End Region

#Region " Detail EVENT"
    ''' <summary>
    ''' Acts only in add or edit mode. When ServiceID changes, it finds the chosen service in the
    ''' column's lookup and copies its ServiceName1 into both ServiceName1 and Remark1, then lets
    ''' DetailAddRow append a trailing blank row. Rowx is typed Object, so .Item is resolved at run
    ''' time.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If MyBase.iStatus <= 1 Then Exit Sub
        Dim dRow As DataRow = Me.dgvDetail.GetDataRow(e.RowHandle)
        If dRow Is Nothing Then Exit Sub

        Select Case e.Column.Name

            Case "ServiceID"
                Dim _Search As Libs.JS_SearchX = TryCast(Me.dgvDetail.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If _Search Is Nothing Then Exit Sub

                Dim colID As String = CType(Me.dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name), String)
                Dim Rowx As Object = CType(_Search.GetRowByKeyValue(colID), Object)
                If Rowx Is Nothing Then Exit Sub

                With dRow
                    .Item("ServiceName1") = Rowx.Item("ServiceName1")
                    .Item("Remark1") = Rowx.Item("ServiceName1")
                End With

                DetailAddRow()

        End Select

    End Sub
    Private Sub dgvDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvDetail.Click
        If MyBase.iStatus <= 1 Then Exit Sub
        ' On the first click into an empty grid, the header must pass BefSave(1) before any row is
        ' created; with rows present, this line falls through to the append attempt.
        If Me.dgvDetail.RowCount <= 0 Then If Me.BefSave(1) = False Then Exit Sub
        DetailAddRow()

    End Sub
    ''' <summary>
    ''' Only the StructureText button opens the picker. A cloned MenuAllow is retargeted to "EMLS",
    ''' with the current ModelID as EntryID and status 1, so this form's own MenuAllow is left
    ''' unchanged. On OK, the chosen ChildText1 and ChildID go into the focused row, and
    ''' SetFocusedValue updates the open cell editor at once. The dialog is disposed explicitly
    ''' because ShowDialog does not dispose it on close.
    ''' </summary>
    Private Sub dgvDetail_ButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvDetail.ButtonEditClick
        If Me.dgvDetail.FocusedColumn.Name.Equals("StructureText") = False Then Exit Sub
        Dim _MenuAllow As Libs.JS_MenuAllow = MenuAllow.Clone
        With _MenuAllow
            .MenuID = "EMLS"
            .EntryID = Me.slkModelID.Text
            .iStatus = 1
        End With
        With New EM_frmStructure
            .IsView = True
            .MenuAllow = _MenuAllow
            If .ShowDialog(Me) = DialogResult.OK Then
                Dim dr As DataRow = .ListRow
                With Me.dgvDetail.GetDataRow(Me.dgvDetail.FocusedRowHandle)
                    .Item("StructureText") = dr("ChildText1")
                    .Item("StructureID") = dr("ChildID")
                End With
                Me.dgvDetail.SetFocusedValue(dr("ChildText1"))
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' When a value is copied down from row1 to row2, StructureID travels with StructureText, so
    ''' the ID and its text stay matched.
    ''' </summary>
    Private Sub dgvDetail_CopyDowned(ByVal row1 As System.Data.DataRow, ByVal row2 As System.Data.DataRow) Handles dgvDetail.CopyDowned
        If row1 Is Nothing Then Exit Sub
        If row2 Is Nothing Then Exit Sub
        row2.Item("StructureID") = row1.Item("StructureID")
        row2.Item("StructureText") = row1.Item("StructureText")
    End Sub
#End Region

#Region " Item "
    ''' <summary>
    ''' Configures the item grid like the detail grid but under its own layout ID, and keeps ItemID
    ''' at least 150 pixels wide. Its item, color and size lookups are filled by the *_DataLoad
    ''' methods.
    ''' </summary>
    Private Sub GridItem()
        Me.dgcItem.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = Me.MenuAllow.MenuID & "I"
            .GridView = Me.dgvItem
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
    End Sub
    ''' <summary>
    ''' Same rule as DetailAddRow, plus it does nothing while an item filter is active, since
    ''' RowCount and FocusedRowHandle then describe only the visible rows.
    ''' </summary>
    Private Sub ItemAddRow()
        If MyBase.iStatus <= 1 Then Exit Sub
        If Me.dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        List.ItemData.AcceptChanges()

        Me.dgvItem.UpdateTotalSummary()
        If Me.dgvItem.RowCount <= 0 Then
        Else
            If Me.dgvItem.FocusedRowHandle < Me.dgvItem.RowCount - 1 Then Exit Sub
            If Me.dgvItem.GetRowCellValue(Me.dgvItem.FocusedRowHandle, "ItemID").Equals("") = True Then Exit Sub
        End If
        List.ItemNew()
    End Sub
    ''' <summary>
    ''' Same row rule as IsCheckDetail: with a model chosen, a row with an ItemID needs
    ''' StructureText. There is no row-count check, so an empty item grid passes.
    ''' </summary>
    Private Function IsCheckItem() As Boolean
        Dim rValue As Boolean = True
        Me.dgvItem.ErrorReset()
        List.ItemData.AcceptChanges()
        For Each _row As DataRow In List.ItemData.Rows
            _row.ClearErrors()
            If _row("ItemID").Equals("") Then
                Continue For
            Else
                If slkModelID.Text.Equals("") Then
                    Continue For
                Else
                    If _row("StructureText").Equals("") Then
                        _row.SetColumnError("StructureText", "Ô (Cell) này bắt buộc nhập.")
                    End If
                End If

                If _row.HasErrors Then _row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If

        Next
        If List.ItemData.HasErrors Then rValue = False
        Return rValue
    End Function

#End Region

#Region " Item EVENT"
    ''' <summary>
    ''' When ItemID changes in add or edit mode, it copies the looked-up item's ItemName1 and UMID1
    ''' into the row, then may append a blank row.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If MyBase.iStatus <= 1 Then Exit Sub
        Dim dRow As DataRow = Me.dgvItem.GetDataRow(e.RowHandle)
        If dRow Is Nothing Then Exit Sub

        Select Case e.Column.Name

            Case "ItemID"
                Dim _Search As Libs.JS_SearchX = TryCast(Me.dgvItem.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If _Search Is Nothing Then Exit Sub

                Dim colID As String = CType(Me.dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name), String)
                Dim Rowx As Object = CType(_Search.GetRowByKeyValue(colID), Object)
                If Rowx Is Nothing Then Exit Sub

                With dRow
                    .Item("ItemName1") = Rowx.Item("ItemName1")
                    .Item("UMID1") = Rowx.Item("UMID1")
                End With

                ItemAddRow()

        End Select

    End Sub
    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvItem.Click
        If MyBase.iStatus <= 1 Then Exit Sub
        ' Same gate as the detail grid: an empty grid first needs the header to pass BefSave(1).
        If Me.dgvItem.RowCount <= 0 Then If Me.BefSave(1) = False Then Exit Sub
        ItemAddRow()

    End Sub
    ''' <summary>
    ''' Same structure picker as the detail grid, writing into the focused item row.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        If Me.dgvItem.FocusedColumn.Name.Equals("StructureText") = False Then Exit Sub
        Dim _MenuAllow As Libs.JS_MenuAllow = MenuAllow.Clone
        With _MenuAllow
            .MenuID = "EMLS"
            .EntryID = Me.slkModelID.Text
            .iStatus = 1
        End With
        With New EM_frmStructure
            .IsView = True
            .MenuAllow = _MenuAllow
            If .ShowDialog(Me) = DialogResult.OK Then
                Dim dr As DataRow = .ListRow
                With Me.dgvItem.GetDataRow(Me.dgvItem.FocusedRowHandle)
                    .Item("StructureText") = dr("ChildText1")
                    .Item("StructureID") = dr("ChildID")
                End With
                Me.dgvItem.SetFocusedValue(dr("ChildText1"))
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Keeps StructureID paired with StructureText when item values are copied down.
    ''' </summary>
    Private Sub dgvItem_CopyDowned(ByVal row1 As System.Data.DataRow, ByVal row2 As System.Data.DataRow) Handles dgvItem.CopyDowned
        If row1 Is Nothing Then Exit Sub
        If row2 Is Nothing Then Exit Sub
        row2.Item("StructureID") = row1.Item("StructureID")
        row2.Item("StructureText") = row1.Item("StructureText")
    End Sub
#End Region

#Region " Form EVENT "
    ''' <summary>
    ''' Selects every page of tabList from last to first and, for each, every page of tabCommon and
    ''' tabDetail the same way, so each tab control ends on its first page.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        For _Form = Me.tabList.TabPages.Count - 1 To 0 Step -1
            Me.tabList.SelectedTabPageIndex = _Form

            For _Tab = Me.tabCommon.TabPages.Count - 1 To 0 Step -1
                Me.tabCommon.SelectedTabPageIndex = _Tab
            Next
            For _Tab = Me.tabDetail.TabPages.Count - 1 To 0 Step -1
                Me.tabDetail.SelectedTabPageIndex = _Tab
            Next
        Next
    End Sub

    ''' <summary>
    ''' Sets List.MenuID before any other List call. The three lookup loads run here, before the
    ''' form is shown, so each registers its AftRefresh handler. The last step adds a Copy entry
    ''' under the Add button, handled by MenuClick and by ControlShortcut on N.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MyBase.MenuAllow.MenuID

        'Grid trong luoi
        Me.GridList()
        Me.GridDetail()
        Me.GridItem()

        Me.Item_DataLoad()
        Me.Color_DataLoad()
        Me.Size_DataLoad()

        Me.FindBarLoad()
        Me.DataBind()

        Me.JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)

    End Sub


    ''' <summary>
    ''' In view mode, moving to another record changes the bound WorkID, so the child grids reload
    ''' if the document page is showing. Typing an ID in add or edit mode does not reload.
    ''' </summary>
    Private Sub txtWorkID_TextChanged(sender As Object, e As EventArgs) Handles txtWorkID.TextChanged
        If MyBase.iStatus > 1 Then Exit Sub
        If Me.tabList.SelectedTabPage Is Me.pageDoc Then Me.DetailLoad()
    End Sub
    Private Sub cmbiWork_TextChanged(sender As Object, e As EventArgs) Handles cmbiWork.TextChanged
        ' Mirrors the selected work type's CodeName into the read-only text box.
        Me.txtiWork.Text = Me.cmbiWork.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' Always refreshes the model name. In add or edit mode, it clears the structure on every
    ''' detail row, because structures are picked with the ModelID as the picker's entry and old
    ''' picks belong to the previous model.
    ''' </summary>
    Private Sub slkModelID_TextChanged(sender As Object, e As EventArgs) Handles slkModelID.TextChanged
        Me.txtModelName1.Text = Me.slkModelID.GetColumnValue("ModelName1", "")
        If MyBase.iStatus <= 1 Then Exit Sub
        List.DetailData.AcceptChanges()
        For Each _row As Object In List.DetailData.Rows
            With _row
                .Item("StructureID") = ""
                .Item("StructureText") = ""
            End With
        Next
    End Sub
    ''' <summary>
    ''' On the list page, the list filter works only in view mode. The document page turns it off
    ''' and, in view mode, reloads the child grids.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case Me.tabList.SelectedTabPage.Name

            Case Me.pageList.Name
                Me.dgvList.ActiveFilterEnabled = MyBase.iStatus <= 1

            Case Me.pageDoc.Name
                Me.dgvList.ActiveFilterEnabled = False

                If MyBase.iStatus > 1 Then Exit Sub
                Me.DetailLoad()
        End Select

    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any new list source puts the form in view mode (1) when rows exist and in the empty
        ' state (0) otherwise.
        MyBase.iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        Me.tabList.SelectedTabPage = Me.pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' "Excel" imports into List and rebinds the list grid and the action bar. "Update" opens the
    ''' Excel update dialog with WorkID as key, EM_tblWork as target and a temp table named "z" +
    ''' JS_OutputName + "_EM_tmpWork"; on OK it reruns the find and reports the update.
    ''' </summary>
    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag

            Case "Excel"
                List.ListImp()
                Me.dgcList.DataSource = List.ListBind
                Me.JS_ActionBar1.DataSource = List.ListBind

            Case "Update"
                With New AP.AP_frmExcelUpdate
                    .MenuAllow = Me.MenuAllow.Clone
                    .MenuID = Me.MenuAllow.MenuID
                    .GridID = Me.MenuAllow.MenuID
                    .ColPrimary = "WorkID"
                    .TblUpdate = "EM_tblWork"
                    .TblTempl = "z" + Libs.JS_Common.JS_OutputName + "_EM_tmpWork"
                    If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        Me.JS_FindBar1.Find()
                        Me.JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    Else
                    End If
                End With

        End Select

    End Sub
    ''' <summary>
    ''' Renames the current WorkID; StatusChanged enables the button only in view mode. The dialog
    ''' gets the old ID and the box's MaxLength. On OK, the new ID is written to the box, pushed
    ''' into List by ListWrite, and the child grids are reloaded.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New AP.CL_frmReID
            .CLID = Me.MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = Me.txtWorkID.Text

            .MaxLen = Me.txtWorkID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then
                Me.txtWorkID.Text = .ID2
                List.ListWrite()
                DetailLoad()
            Else

            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Turns the list filter off before adding, so the new row is not hidden. iStatus becomes 2
    ''' before the page switch, so the tab handler skips its own DetailLoad; the explicit DetailLoad
    ''' then fills the child grids for the new record.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        Me.dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        MyBase.iStatus = 2
        Me.tabList.SelectedTabPage = Me.pageDoc
        Me.DetailLoad()


    End Sub
    ''' <summary>
    ''' A record referenced elsewhere gets a message and the tag "Deny" on the sender, which
    ''' ClickDel and ClickEdit check before acting.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        JS_ActionBar1.MsgClear()
        If List.ListRef Then
            JS_ActionBar1.MsgSet = String.Format("Mã '{0}' đã sử dụng (có tham chiếu).", Me.txtWorkID.Text)
            sender.Tag = "Deny"
        End If
    End Sub
    ''' <summary>
    ''' After ListDel succeeds, it removes the row at the position held before the delete,
    ''' recomputes iStatus and keeps the same index if it still exists. Example: with 5 rows,
    ''' deleting position 4 leaves 4 rows, 4 &lt; 4 fails and MoveLast lands on index 3; deleting
    ''' position 1 leaves the former row 2 shown at index 1. An empty list drops to status 0 and
    ''' clears the child grids.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            MyBase.iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then List.ListBind.Position = JS_ActionBar1.PositionOld Else List.ListBind.MoveLast()
            If MyBase.iStatus = 0 Then Me.DetailLoad()
        End If
    End Sub
    ''' <summary>
    ''' The page is switched while still in view mode, so the tab handler loads the current record's
    ''' child rows; only then does iStatus become 3 and ListEdit run.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        Me.tabList.SelectedTabPage = Me.pageDoc
        MyBase.iStatus = 3
        List.ListEdit()
    End Sub
    ''' <summary>
    ''' A full BefSave(0) runs first; detail rows and item rows are saved before the header, all
    ''' under one new SessionID. Any failed step returns with iStatus unchanged, so the user stays
    ''' in add or edit mode. Success returns to view mode and reloads the child grids.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Me.BefSave(0) = False Then Exit Sub

        With List
            .SessionID = Libs.JS_Funs.JS_NewID
            .iSave = MyBase.iStatus
            If .DetailSave() = False Then Exit Sub
            If .ItemSave() = False Then Exit Sub
            If .ListSave() Then
                MyBase.iStatus = 1
                Me.DetailLoad()
            Else
            End If
        End With

    End Sub
    ''' <summary>
    ''' Undo of an add removes the unsaved row at the current position and picks status 0 or 1 from
    ''' what remains. Undo of an edit restores the original values with RejectChanges and returns to
    ''' view mode. In every case DetailLoad reloads the child grids, dropping unsaved child edits.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case MyBase.iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount() < 1 Then
                    MyBase.iStatus = 0
                Else
                    MyBase.iStatus = 1
                End If

            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                MyBase.iStatus = 1
            Case Else

        End Select

        Me.DetailLoad()


    End Sub
    ''' <summary>
    ''' Runs on every status change. It clears errors and closes the tools popup, locks the find bar
    ''' and list grid unless the form can close, and makes both child grids read-only for status 0
    ''' or 1. It also clears their filters and sorts. Add mode enables and focuses the ID box; edit
    ''' mode disables it so the key cannot change.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        Me.JS_FindBar1.Enabled = MyBase.CanClose
        Me.dgcList.Enabled = MyBase.CanClose

        Me.btnID.Enabled = MyBase.iStatus = 1

        With Me.dgvDetail
            .OptionsBehavior.ReadOnly = CBool(IIf(MyBase.iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = MyBase.CanClose

            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With Me.dgvItem
            .OptionsBehavior.ReadOnly = CBool(IIf(MyBase.iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = MyBase.CanClose

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case MyBase.iStatus
            Case 1
            Case 2
                Me.txtWorkID.Enabled = True
                Me.txtWorkID.Focus()
            Case 3
                Me.txtWorkID.Enabled = False
                Me.txtWorkName1.Focus()
            Case Else
        End Select

    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' The "Copy" menu entry and Ctrl+N below both lead to Copy.
        Select Case CType(Sender, Object).Tag
            Case "Copy"
                Me.Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Me.Copy()
    End Sub
    ''' <summary>
    ''' Runs only when Add is allowed and a record is shown in view mode. The page switch happens at
    ''' status 1, so the source record's child rows are loaded before iStatus becomes 2 and ListCopy
    ''' duplicates the record.
    ''' </summary>
    Private Sub Copy()
        If Me.JS_ActionBar1.AddEnable = False Then Exit Sub
        If MyBase.iStatus <> 1 Then Exit Sub

        Me.tabList.SelectedTabPage = Me.pageDoc
        MyBase.iStatus = 2
        List.ListCopy()

    End Sub
    ''' <summary>
    ''' The "Tool" header button toggles the tools popup over the current child page; on opening,
    ''' Item and Excel are enabled for any status from 1 up.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
            Case "Tool"
                Me.flpTools.OwnerControl = Me.tabDetail.SelectedTabPage
                Me.flpTools.Options.CloseOnHidingOwner = False
                Me.flpTools.Options.CloseOnOuterClick = True

                If Me.flpTools.IsPopupOpen = True Then
                    Me.flpTools.HidePopup()
                Else
                    Me.flpTools.ShowPopup()
                    Me.btnItem.Enabled = MyBase.iStatus >= 1
                    Me.btnExcel.Enabled = MyBase.iStatus >= 1
                End If
        End Select
    End Sub
    ''' <summary>
    ''' After the header passes, it switches to the item page and keeps the popup from closing while
    ''' the work runs. Under a new SessionID, it validates and saves the detail rows, then ItemGet
    ''' refills ItemData and the item grid is rebound. Each early exit restores
    ''' close-on-outer-click.
    ''' </summary>
    Private Sub btnItem_Click(sender As Object, e As EventArgs) Handles btnItem.Click
        If Me.BefSave(1) = False Then Exit Sub
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.flpTools.Options.CloseOnOuterClick = False

        List.SessionID = Libs.JS_Funs.JS_NewID
        If Me.IsCheckDetail = False Then Me.flpTools.Options.CloseOnOuterClick = True : Exit Sub
        If List.DetailSave = False Then Me.flpTools.Options.CloseOnOuterClick = True : Exit Sub
        List.ItemGet()
        Me.dgcItem.DataSource = List.ItemData

        Me.flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' After the header passes and a file is chosen, On Error sends any failure in the wait form or
    ''' in Excel_Load to L0. Both the error and the success path close the wait form there; only a
    ''' nonzero Err.Number puts its description on the action bar.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Me.BefSave(1) = False Then Exit Sub

        Me.tabDetail.SelectedTabPage = Me.pageDetail
        Me.flpTools.Options.CloseOnOuterClick = False

        With New Libs.AP_ImportExcel
            .Excel = Me.MenuAllow.MenuID & ".xlsx"
            If .ShowDialog = DialogResult.OK Then
                On Error GoTo L0
                Libs.JS_Funs.JS_WaitFormShow()
                List.Excel_Load()
                Me.dgcDetail.DataSource = List.DetailData
L0:
                Libs.JS_Funs.JS_WaitFormClose()
                If Err.Number <> 0 Then Me.JS_ActionBar1.MsgSet = Err.Description

            End If
        End With
        Me.flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region

End Class
