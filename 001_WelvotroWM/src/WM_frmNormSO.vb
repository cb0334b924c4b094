' Lets the user view and edit the item rows of the record keyed by SOMRowID, using WM_clsNormSO
' for loading, calculation, saving and deleting, and AP_QtyCalc for quantity and amount
' arithmetic. On load, the header values are shown, the grid and its lookup combos are set up, and
' the rows are bound to both the grid and the action bar. The grid recalculates on cell edits only
' while iStatus is above 1, which the Edit action sets. Save validates every row, then calls
' ItemSave, ItemChk and ListSave in that order, stops at the first failure, and reloads on
' success.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Public Class WM_frmNormSO : Inherits JS_Form
#Region "Properties"
    ''' <summary>
    ''' ItemLoad reads SOMRowID, so it must be set before the form loads; SOID, SODate and
    ''' ObjectName are only copied into the header controls.
    ''' </summary>
    Public Property SOMRowID As String
    Public Property SOID As String
    Public Property SODate As DateTime
    Public Property ObjectName As String

    ''' <summary>
    ''' A single QtyCalc serves both grid edits and the Norm button, so its IsCalculating flag is
    ''' shared between them.
    ''' </summary>
    Private Property List As New WM_clsNormSO
    Private Property QtyCalc As New AP_QtyCalc
#End Region
#Region "Init"
    Private Sub Grid()
        dgcItem.Dock = DockStyle.Fill

        Dim GridLayout As New JS_GridLayout
        With GridLayout
            ' Appending "I" to the menu ID gives this grid its own layout ID for each menu.
            .GridID = Me.MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .GridLayout()
        End With

        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace

            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
        End With

        ' Each lookup column's editor is cast to JS_ComboX and filled with unlocked rows; the item
        ' list is further limited by the iItem filter.
        Dim cmb1 As JS_ComboX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_ComboX)
        Dim ItemList As New CL_cmbItemList
        With ItemList
            .ComboX = cmb1
            .Where = " WHERE (IsLocked=0) AND (iItem IN (2,7,9))"
            .DataLoad()
        End With

        Dim cmb2 As JS_ComboX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_ComboX)
        Dim ItemColor As New CL_cmbItemColor
        With ItemColor
            .ComboX = cmb2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmb3 As JS_ComboX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_ComboX)
        Dim ItemSize As New CL_cmbItemSize
        With ItemSize
            .ComboX = cmb3
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmb4 As JS_ComboX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_ComboX)
        Dim ItemAbc As New CL_cmbItemAbc
        With ItemAbc
            .ComboX = cmb4
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub ItemLoad()
        With List
            .SOMRowID = SOMRowID
            .ItemLoad()
            dgcItem.DataSource = .ItemBind
            ' iStatus becomes 1 when rows exist and 0 otherwise; both values keep CellValueChanged
            ' recalculation off until Edit sets 3.
            iStatus = IIf(dgvItem.RowCount > 0, 1, 0)
        End With

        With JS_ActionBar1
            ' The action bar shares the grid's binding, so its save, undo and delete work on the
            ' same rows.
            .DataSource = List.ItemBind
            .EditEnable = Me.MenuAllow.IsEdit
        End With
    End Sub
    Private Function IsCheckDetail() As Boolean
        Dim blnValid As Boolean = True
        dgvItem.ErrorReset()
        ' AcceptChanges runs before the checks, so every remaining row's RowState becomes
        ' Unchanged before ItemSave is called.
        List.ItemData.AcceptChanges()

        For Each row As DataRow In List.ItemData.Rows
            With row
                .ClearErrors()
                ' A missing required value sets a column error and unhides that column so the
                ' error marker can be seen.
                If .Item("ItemID").Equals("") Then
                    .SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("ItemID").Visible = True
                End If
                ' Colour, size and ABC values are required only when the item's flags, copied in
                ' when ItemID is chosen, ask for them.
                If CBool(.Item("IsColor")) Then
                    If JS_IsNull(.Item("ColorID"), "").Equals("") Then
                        .SetColumnError("ColorID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("ColorID").Visible = True
                    End If
                End If
                If CBool(.Item("IsSize")) Then
                    If JS_IsNull(.Item("SizeID"), "").Equals("") Then
                        .SetColumnError("SizeID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("SizeID").Visible = True
                    End If
                End If
                If CBool(.Item("IsAbc")) Then
                    If JS_IsNull(.Item("AbcID"), "").Equals("") Then
                        .SetColumnError("AbcID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("AbcID").Visible = True
                    End If
                End If
                ' Both quantities must be positive; for example, 0 or -2 in QtyUM1 is flagged.
                If .Item("QtyUM1") <= 0 Then
                    .SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("QtyUM1").Visible = True
                End If
                If .Item("QtyUM2") <= 0 Then
                    .SetColumnError("QtyUM2", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("QtyUM2").Visible = True
                End If
                ' A row-level message is added whenever any cell in the row has an error.
                If .HasErrors Then
                    .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End With
        Next

        ' The table reports errors if any row has one, so one bad cell blocks the whole save.
        If List.ItemData.HasErrors Then blnValid = False

        Return blnValid
    End Function
#End Region
#Region "Main Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtSOID.Text = SOID
        cldSODate.DateTime = SODate
        txtObjectName.Text = ObjectName
        Grid()
        ItemLoad()
    End Sub
    Private Sub btnNorm_Click(sender As Object, e As EventArgs) Handles btnNorm.Click
        With flpTools
            ' The tools popup is kept open while Norm runs and closes on outer click again
            ' afterwards.
            .Options.CloseOnOuterClick = False
        End With
        With List
            ' ItemCalc recomputes the rows; then each row is passed through CalcQty and CalcAmt as
            ' if QtyUM1 had been edited.
            .ItemCalc()
            For Each row As DataRow In .ItemData.Rows
                With QtyCalc
                    ' With IsCalculating set, grid handlers that fire from these writes return at
                    ' once instead of recalculating again.
                    .IsCalculating = True
                    .QtyUM3 = ""
                    .CalcQty(row, "QtyUM1")
                    .CalcAmt(row, "QtyUM1")
                    .IsCalculating = False
                End With
            Next
            ' Rebinding makes the grid show the recomputed data.
            dgcItem.DataSource = .ItemBind
        End With
        With flpTools
            .Options.CloseOnOuterClick = True
        End With
    End Sub

#End Region
#Region "Grid Events"
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' Recalculation is skipped unless the form is in edit mode (iStatus greater than 1).
        If iStatus <= 1 Then Return
        With dgvItem
            Dim Row As DataRow = .GetDataRow(e.RowHandle)
            Select Case e.Column.Name
                Case "ItemID"
                    Dim cmb As JS_ComboX = TryCast(.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                    If cmb Is Nothing Then Return

                    Dim strValue As String = .GetRowCellValue(e.RowHandle, e.Column.Name)
                    ' The chosen key is looked up in the combo's data source; if nothing matches,
                    ' the row is left unchanged.
                    Dim objValue As Object = cmb.GetDataSourceRowByKeyValue(strValue)

                    If objValue Is Nothing Then Return
                    With Row
                        ' Copies the item's units, decimal counts, factor and the IsColor, IsSize
                        ' and IsAbc flags that IsCheckDetail checks.
                        .Item("ItemName1") = objValue.Item("ItemName1")
                        .Item("UMID1") = objValue.Item("UMID1")
                        .Item("UMID2") = objValue.Item("UMID2")
                        .Item("iDecUM1") = objValue.Item("iDecUM1")
                        .Item("iDecUM2") = objValue.Item("iDecUM2")
                        .Item("IsColor") = objValue.Item("IsColor")
                        .Item("IsSize") = objValue.Item("IsSize")
                        .Item("IsAbc") = objValue.Item("IsAbc")
                        .Item("Factor1") = objValue.Item("Factor1")
                    End With

                ' Editing a factor or quantity recalculates the quantities and then the amounts,
                ' with the edited column name telling QtyCalc which value drives the others.
                Case "Factor1", "QtyUM1", "QtyUM2"
                    With QtyCalc
                        ' This guard stops recursion when CalcQty or CalcAmt writes cells that
                        ' raise this event again.
                        If .IsCalculating Then Return
                        .IsCalculating = True
                        .QtyUM3 = ""
                        .CalcQty(Row, e.Column.Name)
                        .CalcAmt(Row, e.Column.Name)
                        .IsCalculating = False
                    End With
                ' Editing a cost column recalculates only the amounts.
                Case "CostUM1", "CostUM2", "CostAmt"
                    With QtyCalc
                        If .IsCalculating Then Return
                        .IsCalculating = True
                        .QtyUM3 = ""
                        .CalcAmt(Row, e.Column.Name)
                        .IsCalculating = False
                    End With
            End Select
        End With
    End Sub
#End Region
#Region "ActionBar Events"
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Setting iStatus to 3 makes the grid editable and turns on recalculation and the Norm
        ' button.
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvItem
            ' On each status change the grid becomes read-only unless iStatus is above 1, and
            ' filters and sorting are cleared.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub
    Private Sub btnTool_Click(sender As Object, e As EventArgs) Handles btnTool.Click
        With flpTools
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            If .IsPopupOpen Then
                .HidePopup()
            Else
                .ShowPopup()

                ' Norm can only be run while editing.
                btnNorm.Enabled = iStatus > 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not IsCheckDetail() Then Exit Sub
        With List
            ' Each save gets a fresh session ID, which ItemSave, ItemChk and ListSave then use.
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            If Not .ItemChk() Then Exit Sub

            If Not .ListSave() Then Exit Sub
            ' Reloading resets iStatus to 0 or 1, which ends edit mode.
            ItemLoad()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo reloads from storage, which drops unsaved grid edits.
        ItemLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The rows are reloaded only when the delete reports success.
        If List.ListDel() Then
            ItemLoad()
        End If
    End Sub
#End Region
End Class
