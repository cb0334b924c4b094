' Maintains the item capacities of a machine model: a top grid lists the models, and a detail grid
' lists the items each model can run, with a capacity per item. Changing the current model
' rewrites txtModelID through its binding, which reloads the details and returns the form to view
' mode. iStatus drives every button and grid: values up to 1 mean browsing, and values above 1
' mean the details are being edited. Saving validates the detail rows, stamps a new SessionID,
' then calls TmpSave before CapSave.
Option Compare Text

Imports System.ComponentModel
Imports System.Windows.Forms
Imports Welvotro.Libs

Public Class MM_frmCapModel
    ''' <summary>
    ''' Holds the model list and the capacity table that every handler reads and refreshes.
    ''' </summary>
    Dim _List As New MM_clsCapModel
    Private Property List As MM_clsCapModel
        Get
            Return _List
        End Get
        Set(value As MM_clsCapModel)
            _List = value
        End Set
    End Property

    Private Sub IniGrid()
        ' Both grids get their layout from the menu ID, and the detail grid adds "D" to it so the
        ' two layouts stay apart.
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        '
        dgvList.IsCustomSelection = True

        '
        Dim GridLayoutD As New JS_GridLayout
        With GridLayoutD
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
        '
        Dim SearchX1 As JS_SearchX = TryCast(dgvDetail.Columns("ItemPlanID").ColumnEdit, JS_SearchX)

        '
        Dim SlkItemPlan As New CL.CL_slkItemPlan
        ' Fills the item-plan lookup of the detail grid with unlocked plans only. The per-model
        ' category filter is added later, in dgvDetail_ShowingEditor.
        With SlkItemPlan
            .SearchX = SearchX1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

    End Sub
    Private Sub DataBind()
        '
        txtMacCateID.DataBindings.Add(New Binding("Text", List.BindModel, "MacCateID", True))
        txtMacCateName.DataBindings.Add(New Binding("Text", List.BindModel, "MacCateName1", True))
        '
        txtModelID.DataBindings.Add(New Binding("Text", List.BindModel, "ModelID", True))
        nudMacCount.DataBindings.Add(New Binding("Value", List.BindModel, "MacCount", True))
        nudShiftEmp.DataBindings.Add(New Binding("Value", List.BindModel, "ShiftEmp", True))
        nudWorkShift.DataBindings.Add(New Binding("Value", List.BindModel, "WorkShift", True))
        nudShiftHour.DataBindings.Add(New Binding("Value", List.BindModel, "ShiftHour", True))
        nudWorkDay.DataBindings.Add(New Binding("Value", List.BindModel, "WorkDay", True))

    End Sub
    Private Sub ListLoad()
        List.ModelLoad()
        dgcList.DataSource = List.BindModel
        JS_ActionBar1.DataSource = List.BindModel

        ' The tools popup is reachable only when at least one model was loaded.
        btnTools.Enabled = List.BindModel.Count > 0
    End Sub
    Private Sub DetailLoad()
        List.CapLoad()
        dgcItem.DataSource = List.DataCap
    End Sub
    Private Function BefSave() As Boolean
        Dim IsValue As Boolean = True

        '
        JS_ActionBar1.MsgClear()
        JS_Common.JS_ErrorPro.Clear()
        dgvDetail.ErrorReset()

        '
        List.DataCap.AcceptChanges()

        '
        If List.DataCap.Rows.Count <= 0 Then
            ' Stops saving when the model has no item rows at all.
            JS_ActionBar1.MsgSet = "Anh/Chị phải chọn danh sách Mặt hàng của máy có thể được chạy."
            Return False
        End If

        '
        For Each Row As DataRow In List.DataCap.Rows
            With Row
                .ClearErrors()
                ' A null capacity or one of 0 or less is flagged. For example, 0 marks the cell,
                ' while 1.5 passes.
                If IsDBNull(.Item("Cap1Mac1h")) OrElse .Item("Cap1Mac1h") <= 0 Then
                    .SetColumnError("Cap1Mac1h", "Ô (Cell) này bắt buộc nhập.")
                End If
                If IsDBNull(.Item("ItemPlanID")) OrElse .Item("ItemPlanID").Equals("") Then
                    .SetColumnError("ItemPlanID", "Ô (Cell) này bắt buộc nhập.")
                End If
                '---
                If .HasErrors Then
                    .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                    IsValue = False
                End If

            End With
        Next

        '
        Return IsValue
    End Function
    '
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID

        '
        IniGrid()
        ' ListLoad must run before DataBind, so the bindings attach to a BindModel that already
        ' holds data.
        ListLoad()
        DataBind()
    End Sub
    '
    Private Sub btnTools_Click(sender As Object, e As EventArgs) Handles btnTools.Click
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()

            '
            btnCopy1.Enabled = iStatus > 1
            btnItemPlan.Enabled = iStatus > 1
            btnReload.Enabled = iStatus <= 1

        End If
    End Sub
    Private Sub btnItemPlan_Click(sender As Object, e As EventArgs) Handles btnItemPlan.Click
        '
        If iStatus <= 1 Then Exit Sub   ' Không thêm -> Thoát

        '
        List.CapGet()
        dgcItem.DataSource = List.DataCap
    End Sub
    '
    Private Sub btnCopy1_Click(sender As Object, e As EventArgs) Handles btnCopy1.Click
        '
        Dim Filter As New AP.CZ_clsPrintList
        With Filter
            .SessionID = JS_Funs.JS_NewID()
            .MenuID = MenuAllow.MenuID
            .ListID = "EML"
            .FilterID = "EML"
            ' The picker only offers source models that are unlocked and have a machine count
            ' above 0.
            .Except = "(M.IsLocked=0) AND (M.MacCount>0)"
        End With

        'Nhập điều kiện lọc
        Using Form1 As New AP.AP_frmPrintList
        With Form1
            .Listed = Filter
            .Listed.IsMultiSelect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' If nothing was picked, the method leaves without copying anything.
                If .EntryID.Equals("") Then Exit Sub

                '
                List.CapCopy(.EntryID)
                dgcItem.DataSource = List.DataCap
            End If

        End With
        End Using

    End Sub
    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        '
        If iStatus > 1 Then Exit Sub   ' Đang sửa -> Thoát

        '
        ListLoad()
    End Sub
    '
    Private Sub txtModelID_TextChanged(sender As Object, e As EventArgs) Handles txtModelID.TextChanged
        DetailLoad()
        ' Any model change drops back to view mode, which discards the edit state of the last
        ' model.
        iStatus = 1
    End Sub
    '
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Gives 1 when models exist and 0 when the list is empty.
        iStatus = IIf(List.DataModel.Rows.Count > 0, 1, 0)
    End Sub
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub   ' Không thêm -> Thoát

        '
        Dim Row As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        If Row Is Nothing Then Exit Sub

        '
        Select Case e.Column.Name
            Case "ItemPlanID"
                Dim SearchX As JS_SearchX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If SearchX Is Nothing Then Exit Sub

                '
                Dim ItemPlanID As String = Convert.ToString(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim rItem As Object = SearchX.GetRowByKeyValue(ItemPlanID)
                If rItem Is Nothing Then Exit Sub

                '
                With Row
                    .Item("ItemPlanName1") = rItem.Item("ItemPlanName1")
                    .Item("UMID") = rItem.Item("UMID")
                End With

        End Select

    End Sub
    Private Sub dgvDetail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvDetail.ShowingEditor
        Select Case dgvDetail.FocusedColumn.Name
            Case "ItemPlanID"
                Dim SearchX As JS_SearchX = TryCast(dgvDetail.Columns("ItemPlanID").ColumnEdit, JS_SearchX)
                ' Limits the item choices to the category of the current model, read from the
                ' bound text box.
                SearchX.Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("MacCateID = ?", txtMacCateID.Text)
            Case Else

        End Select

    End Sub
    '
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        'Kiểm tra điều kiện trước
        JS_Common.JS_ErrorPro.Clear()
        ' Editing is refused until the model's shift hours are set, and the error is shown on that
        ' box.
        If nudShiftHour.Value = 0 Then
            JS_Common.JS_ErrorPro.SetError(nudShiftHour, "Anh/Chị phải khai báo Thông số của kiểu máy trước.")
            Exit Sub
        End If

        '
        iStatus = 3

    End Sub
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloads the stored details, which throws away unsaved grid edits.
        iStatus = 1
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The grid is reloaded only when the delete reports success.
        If List.CapDel() Then
            DetailLoad()
        End If

    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        '
        If Not BefSave() Then Exit Sub

        '
        With List
            ' A new session ID for each save attempt keeps the temporary rows of TmpSave separate.
            .SessionID = JS_Funs.JS_NewID()

            '
            If Not .TmpSave() Then Exit Sub
            If .CapSave() Then
                iStatus = 1
                DetailLoad()
            End If

        End With
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()

        ' The model grid and sorting are enabled only when CanClose is true.
        dgcList.Enabled = CanClose
        With dgvDetail
            ' The detail grid is read-only unless iStatus is above 1. Rows can never be added or
            ' deleted by hand.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            ' The filter and sort are reset on every status change, so no hidden rows carry over
            ' between modes.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        nudShiftEmp.Focus()
    End Sub

End Class
