' Maintains machine capacity: a master grid of machines bound to List.ListBind, and a detail grid
' (List.CapData) of the item plans each machine can run, with an hourly quantity and a standard
' ratio. Me_Load calls Grid, then ListLoad, then DataBind, so the bindings attach to an
' already-filled list. When the bound machine ID changes, the detail reloads. Saving validates
' through BefSave, then runs CapSave before ListSave. The status value (iAdd for browsing,
' anything higher for editing) decides whether the detail is read-only and which tool buttons are
' enabled.
Option Compare Text
Imports Welvotro.Libs.JS_Common
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports DevExpress.XtraGrid.Views.Base

Public Class MM_frmCapacity
    Inherits JS_Form
    ''' <summary>
    ''' Holds the master binding list, the detail table CapData and every load, save and delete
    ''' operation used by the form.
    ''' </summary>
    Private Property List As New MM_clsCapacity

#Region "Load"
    Private Sub Grid()
        Dim zGrid As New JS_GridLayout With {.GridID = MenuAllow.MenuID, .GridView = dgvList}
        zGrid.GridLayout()
        With dgvList
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
        End With
        ' Appending "D" to the menu ID keeps the detail grid's layout separate from the master
        ' grid's.
        Dim zGridD As New JS_GridLayout With {.GridID = MenuAllow.MenuID & "D", .GridView = dgvDetail}
        zGridD.GridLayout()
        '_____________________ GridLookUpEditData -> Combobox
        Dim zCombo As JS_ComboX = TryCast(dgvDetail.Columns("ItemPlanID").ColumnEdit, JS_ComboX)
        ' Fills the ItemPlanID column's combo with unlocked item plans only;
        ' dgvDetail_CellValueChanged later looks up rows in this same source.
        Dim zItemPlan As New CL_cmbItemPlan With {.ComboX = zCombo, .Where = " WHERE (IsLocked=0)"}
        zItemPlan.DataLoad()
    End Sub
    Private Sub DataBind()
        ' The True argument turns on formatting, so null database values can be shown in the bound
        ' editors.
        txtMacCateID.DataBindings.Add(New Binding("Text", List.ListBind, "MacCateID", True))
        txtItemPlanID.DataBindings.Add(New Binding("Text", List.ListBind, "ItemPlanID", True))
        txtUMID.DataBindings.Add(New Binding("Text", List.ListBind, "UMID", True))
        nudPlanHourStd.DataBindings.Add(New Binding("Value", List.ListBind, "PlanHourStd", True))

        txtMachineID.DataBindings.Add(New Binding("Text", List.ListBind, "MachineID", True))
        nudShiftEmp.DataBindings.Add(New Binding("Value", List.ListBind, "ShiftEmp", True))
        nudShiftDay.DataBindings.Add(New Binding("Value", List.ListBind, "ShiftDay", True))
        nudShiftHour.DataBindings.Add(New Binding("Value", List.ListBind, "ShiftHour", True))
        nudHourStd.DataBindings.Add(New Binding("Value", List.ListBind, "HourStd", True))
        nudDayMax.DataBindings.Add(New Binding("Value", List.ListBind, "DayMax", True))
    End Sub
    Private Sub ListLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        dgvList.BestFitColumns()
        JS_ActionBar1.DataSource = List.ListBind
        ' Every reload returns the form to browsing, and the tools button stays off while the list
        ' is empty.
        iStatus = JS_Statused.iAdd
        btnTools.Enabled = (List.ListBind.Count > 0)
    End Sub
    Private Sub DetailLoad()
        List.CapLoad()
        dgcItem.DataSource = List.CapData
        dgvDetail.BestFitColumns()
    End Sub
#End Region

#Region " Class Save Delete Function "
    Private Function BefSave() As Boolean
        '_____Thanh error
        Dim bolCheck As Boolean = False
        JS_ActionBar1.MsgClear()
        JS_ErrorPro.Clear()
        ' Pushes the editor values into the current list row before they are validated.
        List.BindWrite()
        ' VB's Or does not short-circuit, so all three shift fields are checked and marked even
        ' when an earlier one fails.
        If JS_ErrorValidate(nudShiftEmp, "") Or _
            JS_ErrorValidate(nudShiftDay, "") Or _
            JS_ErrorValidate(nudShiftHour, "") Then
        Else
            ' A detail failure returns without the alert panel; IsCheckDetail reports through the
            ' action bar message and row errors instead.
            If Not IsCheckDetail() Then Return False
            bolCheck = True
        End If
        If Not bolCheck Then
            AP_ShowAlertPanel("ErrorSave")
        End If
        Return bolCheck
    End Function
    Private Function IsCheckDetail() As Boolean
        Dim zIsWrite As Boolean = True
        '_____Thanh error
        dgvDetail.ErrorReset()
        ' AcceptChanges commits pending grid edits and drops rows deleted in the grid, so the
        ' count below covers only remaining rows.
        List.CapData.AcceptChanges()
        If List.CapData.Rows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị phải chọn danh sách Mặt hàng của máy có thể được chạy."
            Return False
        End If
        For Each zRow As DataRow In List.CapData.Rows
            With zRow
                .ClearErrors()
                ' An HourQty of zero or less is treated as not entered; the column is made visible
                ' in case the layout has hidden it.
                If .Item("HourQty") <= 0 Then
                    .SetColumnError("HourQty", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("HourQty").Visible = True
                End If
                ' The loop keeps going after a bad row so that every failing row gets marked in
                ' one pass.
                If .HasErrors Then
                    .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                    zIsWrite = False
                End If
            End With
        Next
        Return zIsWrite
    End Function
#End Region

#Region "DataDisplay"
#End Region

#Region "Voucher"
#End Region

#Region "Events Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        '____________ Load Grid
        Grid()
        '____________ ListLoad DataSource Control
        ListLoad()
        DataBind()
    End Sub
    ''' <summary>
    ''' Fires when the focused master row changes the bound machine ID; the detail follows and the
    ''' form goes back to browsing.
    ''' </summary>
    Private Sub txtMachineID_TextChanged(sender As Object, e As EventArgs) Handles txtMachineID.TextChanged
        DetailLoad()
        iStatus = JS_Statused.iAdd
    End Sub
    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        ListLoad()
    End Sub

    Private Sub btnTools_Click(sender As Object, e As EventArgs) Handles btnTools.Click
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Category maintenance and copy are offered only while browsing; rebuilding the item
            ' list is offered only while editing.
            btnMacCate.Enabled = iStatus = JS_Statused.iAdd
            btnItemPlan.Enabled = iStatus > JS_Statused.iAdd
            btnCopy2.Enabled = btnMacCate.Enabled
        End If
    End Sub
    Private Sub btnMacCate_Click(sender As Object, e As EventArgs) Handles btnMacCate.Click
        Dim frm As New MM_frmCapacityCate With {.MenuAllow = MenuAllow.Clone}
        frm.ShowDialog(Me)
    End Sub
    Private Sub btnItemPlan_Click(sender As Object, e As EventArgs) Handles btnItemPlan.Click
        ' CapGet rebuilds CapData, so the grid is rebound to the new table.
        List.CapGet()
        dgcItem.DataSource = List.CapData
        dgvDetail.BestFitColumns()
    End Sub
    Private Sub btnCopy2_Click(sender As Object, e As EventArgs) Handles btnCopy2.Click
        If Not dgvDetail.RowCount > 0 Then Exit Sub
        If Not MenuAllow.IsAdd Then Exit Sub
        ' The copy dialog takes the focused master row's category, machine and name as its source.
        Dim zfrm As New MM_frmCapacityCopy With {.MenuAllow = MenuAllow.Clone,
            .MacCateID = txtMacCateID.Text,
            .MachineID = txtMachineID.Text, .MachineName = dgvList.GetFocusedDataRow.Item("MachineName1")}
        If zfrm.ShowDialog = DialogResult.OK Then
            ListLoad()
        End If
    End Sub
#End Region

#Region "Events Control"
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' Changes are ignored while browsing, so only user edits in edit mode fill in dependent
        ' cells.
        If iStatus <= JS_Statused.iAdd Then Exit Sub
        Dim zRowFo As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "ItemPlanID"
                Dim zCombo As JS_ComboX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If zCombo Is Nothing Then Exit Sub
                Dim zTemplateID As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' Finds the chosen item plan in the combo's source and copies its name and unit
                ' into the detail row.
                Dim zRow As Object = zCombo.GetDataSourceRowByKeyValue(zTemplateID)
                If zRow Is Nothing Then Exit Sub
                With zRowFo
                    .Item("ItemPlanName1") = zRow.Item("ItemPlanName1")
                    .Item("UMID") = zRow.Item("UMID")
                End With

            Case "RatioStd"
                ' Keeps HourQty = RatioStd × PlanHourStd; for example, a ratio of 1.5 with 40 plan
                ' hours gives an HourQty of 60.
                zRowFo.Item("HourQty") = zRowFo.Item("RatioStd") * nudPlanHourStd.Value
            Case "HourQty"
                If nudPlanHourStd.Value > 0 Then
                    ' This is the inverse: an HourQty of 60 with 40 plan hours gives a ratio of
                    ' 1.5. A plan-hour value of zero sets the ratio to 0 instead of dividing by
                    ' zero.
                    zRowFo.Item("RatioStd") = zRowFo.Item("HourQty") / nudPlanHourStd.Value
                Else
                    zRowFo.Item("RatioStd") = 0
                End If
        End Select
    End Sub
#End Region

#Region "Action Bar"
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = JS_Statused.iEdit
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        iStatus = JS_Statused.iAdd
        ' Undo throws away detail edits by reloading the machine's rows.
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            ListLoad()
            DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            ' A new session ID is set before both saves. If CapSave fails, ListSave is skipped and
            ' the form stays in edit mode.
            .SessionID = JS_NewID()
            If Not .CapSave Then Exit Sub
            If .ListSave Then
                iStatus = JS_Statused.iAdd
                DetailLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        ' The master grid is locked while CanClose is false, so the user cannot leave the record
        ' being edited.
        dgcList.Enabled = CanClose
        '_______________ detail
        With dgvDetail
            ' The detail is editable only above iAdd. Rows cannot be added in the grid itself,
            ' only through the item plan button, but they can be deleted.
            .OptionsBehavior.ReadOnly = IIf(iStatus > JS_Statused.iAdd, False, True)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Filters and sorting are cleared on every status change.
            .ActiveFilter.Clear() : .ClearSorting()
        End With
        nudShiftEmp.Focus()
    End Sub
#End Region

End Class
