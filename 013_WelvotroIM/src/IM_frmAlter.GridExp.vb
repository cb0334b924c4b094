' Sets up the detail grid dgvExp and its lookup editors, then reacts to edits in it by filling
' item data, recalculating quantities and costs, and appending a blank row when needed. GridExp
' binds every column editor to its lookup data, so it must run before the grid is edited. Each
' request for a new row, whether from a click, the SetAddRow event, a cell change or the memo box,
' passes through ExpAddRow. ExpAddRow checks its guards and then calls ItemAddRow, which seeds the
' row from the slkIEmodeID1 or slkIEmodeID2 lookup. Option Compare Text makes the = operator on
' strings case-insensitive here, but the .Equals calls used below are not affected.
Option Compare Text
Imports Welvotro.AP.AP_Shared
Imports Welvotro.CL
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class IM_frmAlter
    Inherits Welvotro.Libs.JS_Form

#Region "Grid"
    Private Sub GridExp()
        With dgcExp
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            ' The saved layout is keyed by the menu ID with "D" appended, so for example menu
            ' "IM01" loads layout "IM01D".
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvExp
            .Layout()
        End With
        With dgvExp
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            ' These unit columns are pinned to the right edge so they stay visible while the other
            ' columns scroll.
            .Columns("UMID3").Fixed = FixedStyle.Right
            .Columns("UMID2").Fixed = FixedStyle.Right
            .Columns("UMID1").Fixed = FixedStyle.Right
            ' The IdentityID column is shown only when SetupIM.IsStoredSS is true.
            .Columns("IdentityID").Visible = SetupIM.IsStoredSS
            ' The cost columns are only hidden in quantity-only mode, and the cost branch of
            ' dgvExp_CellValueChanged still handles them.
            If DefaultIM.IsOnlyQty Then
                .Columns("CostUM1").Visible = False
                .Columns("CostUM2").Visible = False
                .Columns("CostAmt").Visible = False
            End If
        End With
        'IvmAcctID
        Dim slk As New CL_cmbAccountList
        Dim cbx = TryCast(dgvExp.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
        With slk
            .ComboX = cbx
            ' Only accounts whose iAccount is 0 or 5 are offered. row.Field(Of Byte) requires that
            ' column to hold Byte values.
            .DataSet(JS_Data.JS_Linq2Table( _
                         (From row As DataRow In JS_Common.JS_dtAcct _
                         Where {0, 5}.Contains(row.Field(Of Byte)("iAccount")) _
                         Select row), JS_Common.JS_dtAcct))
        End With

        'OffAcctID
        slk = New CL_cmbAccountList
        cbx = TryCast(dgvExp.Columns("OffAcctID").ColumnEdit, JS_ComboX)
        With slk
            .ComboX = cbx
            ' Only accounts with iAccount 0 or 7 are offered, minus any AccountID starting with
            ' "622". A null AccountID would throw here, so every account row is assumed to have
            ' one.
            .DataSet(JS_Data.JS_Linq2Table( _
                 (From row As DataRow In JS_Common.JS_dtAcct _
                 Where {0, 7}.Contains(row.Field(Of Byte)("iAccount")) _
                           AndAlso Not row.Field(Of String)("AccountID").StartsWith("622") _
                 Select row), JS_Common.JS_dtAcct))
        End With

        'Single
        Dim SlkX = TryCast(dgvExp.Columns("ProjID").ColumnEdit, JS_SearchX)
        Dim ProjList As New CL_slkProjList
        With ProjList
            .SearchX = SlkX
            ' Each search editor gets its own Copy of the shared table, so its contents are
            ' separate from the JS_Common table.
            .DataSet(JS_Common.JS_dtProj.Copy)
        End With
        SlkX = TryCast(dgvExp.Columns("JobID").ColumnEdit, JS_SearchX)
        Dim JobList As New CL_slkJobList
        With JobList
            .SearchX = SlkX
            .DataSet(JS_Common.JS_dtJob.Copy)
        End With
        SlkX = TryCast(dgvExp.Columns("CostID").ColumnEdit, JS_SearchX)
        Dim CostList As New CL_slkCostList
        With CostList
            .SearchX = SlkX
            .DataSet(JS_Common.JS_dtCost.Copy)
        End With
        'StoreID
        Dim StoreList As New CL_cmbStoreList
        With StoreList
            .IsAllow = True
            .ComboX = TryCast(dgvExp.Columns("StoreID").ColumnEdit, JS_ComboX)
            ' Stores whose iStore is 2, 3, 4 or 9 are excluded from the store editor.
            .DataSet(JS_Data.JS_Linq2Table( _
         (From row As DataRow In JS_Common.JS_dtStore _
         Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore")) _
         Select row), JS_Common.JS_dtStore))
        End With
        'MachineID
        Dim MachineEdit = TryCast(dgvExp.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim MachineList As New EM_slkMachine
        With MachineList
            .SearchX = MachineEdit
            ' Machines and spots are loaded from their sources limited to unlocked entries
            ' (IsLocked=0).
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        'SpotID
        Dim SpotEdit = TryCast(dgvExp.Columns("SpotID").ColumnEdit, JS_ComboX)
        Dim SpotList As New EM_cmbSpot
        With SpotList
            .ComboX = SpotEdit
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Adds a blank row only while editing (iStatus above 1), with no filter active and item data
    ''' loaded. The grid must also be empty, or the focused row must be the last one and have an
    ''' ItemID. For example, with 3 rows and focus on handle 1 it exits, and with focus on handle 2
    ''' and ItemID "A01" it adds a row.
    ''' </summary>
    Private Sub ExpAddRow()
        If iStatus <= 1 Then Exit Sub
        ' With a filter active, the last visible row need not be the last row of the data, so no
        ' row is added.
        If dgvExp.ActiveFilter.Count > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' Commits pending edits in ItemData and resets their row states before the summary is
        ' recomputed.
        List.ItemData.AcceptChanges()
        dgvExp.UpdateTotalSummary()
        If dgvExp.RowCount > 0 Then
            If dgvExp.FocusedRowHandle < dgvExp.RowCount - 1 Then Exit Sub
            If dgvExp.GetRowCellValue(dgvExp.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
        End If
        ItemAddRow(False)
    End Sub
    ''' <summary>
    ''' Creates the row through List.ItemNew. If the lookup matching the mode has a selection
    ''' (slkIEmodeID2 when IsImp is true, slkIEmodeID1 otherwise), the row's OffAcctID, ProjID,
    ''' JobID and CostID are copied from it, with null becoming "". IsImp is written to the row only
    ''' in that case.
    ''' </summary>
    Private Function ItemAddRow(IsImp As Boolean) As DataRow
        Dim Row = List.ItemNew(IsImp)
        If IsImp Then
            If slkIEmodeID2.Text.Equals("") Then Return Row
            With Row
                !OffAcctID = JS_IsNull(slkIEmodeID2.GetColumnValue("OffAcctID", ""), "")
                !ProjID = JS_IsNull(slkIEmodeID2.GetColumnValue("ProjID", ""), "")
                !JobID = JS_IsNull(slkIEmodeID2.GetColumnValue("JobID", ""), "")
                !CostID = JS_IsNull(slkIEmodeID2.GetColumnValue("CostID", ""), "")
                !IsImp = IsImp
            End With
        Else
            If slkIEmodeID1.Text.Equals("") Then Return Row
            With Row
                !OffAcctID = JS_IsNull(slkIEmodeID1.GetColumnValue("OffAcctID", ""), "")
                !ProjID = JS_IsNull(slkIEmodeID1.GetColumnValue("ProjID", ""), "")
                !JobID = JS_IsNull(slkIEmodeID1.GetColumnValue("JobID", ""), "")
                !CostID = JS_IsNull(slkIEmodeID1.GetColumnValue("CostID", ""), "")
                !IsImp = IsImp
            End With
        End If
        Return Row
    End Function
    ''' <summary>
    ''' Opens a picker chosen by the focused column, and only for a row that already has an ItemID.
    ''' A cancelled dialog or an empty selection leaves the row unchanged.
    ''' </summary>
    Private Sub dgvExp_ButtonEditClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvExp.ButtonEditClick
        Dim Row As DataRow = dgvExp.GetDataRow(dgvExp.FocusedRowHandle)
        If Row Is Nothing Then Exit Sub
        If Row.Item("ItemID").Equals("") Then Exit Sub
        Select Case dgvExp.FocusedColumn.Name
            Case "LotNo"
                ' Lists lot balances for this branch, iData and item, and copies back the chosen
                ' LotID and LotNo.
                Dim Frm As New AP.AP_frmLotBal
                With Frm
                    .List.IsBal = True
                    .List.BranchID = cmbBranchID.Text
                    .List.iData = cmbiData.Text
                    .List.ItemID = Row.Item("ItemID")
                    .ItemName1 = Row.Item("ItemName1")
                    .UMID1 = Row.Item("UMID1")
                    .UMID2 = Row.Item("UMID2")
                    ' Any result other than OK stops here. OK goes on to the
                    ' SelectedRow check.
                    If .ShowDialog <> DialogResult.OK Then Exit Sub
                    Dim Ret = .SelectedRow
                    If Ret Is Nothing Then Exit Sub
                    Row.Item("LotID") = Ret.Item("LotID")
                    Row.Item("LotNo") = Ret.Item("LotNo")
                    dgvExp.SetFocusedCell()
                End With
            Case "IdentityID"
                ' A "Delete" button clears the identity, and a "Search" button opens the identity
                ' balance finder for the row's item, color, size and store.
                If e.Button.Tag.Equals("Delete") Then
                    Row!IdentityID = ""
                ElseIf e.Button.Tag.Equals("Search") Then
                    Dim Frm As New SS.SS_frmIdentityBal_Find
                    With Frm
                        .ItemID = Row.Item("ItemID")
                        .ColorID = Row.Item("ColorID")
                        .SizeID = Row.Item("SizeID")
                        .StoreID = Row.Item("StoreID")
                        If .ShowDialog <> DialogResult.OK Then Exit Sub
                        Dim Ret = .SelectedRow
                        If Ret Is Nothing Then Exit Sub
                        Row!IdentityID = Ret.Item("IdentityID")
                        Row!AbcID = Ret.Item("AbcID")
                        ' Store, account, location, order and quantity fields are taken from the
                        ' result only when it carries a StoreID. Otherwise just IdentityID and
                        ' AbcID change.
                        If Not Ret.Item("StoreID").Equals("") Then
                            Row!IvmAcctID = Ret.Item("IvmAcctID")
                            Row!StoreID = Ret.Item("StoreID")
                            Row!LocalID = Ret.Item("LocalID")
                            Row!SOmRowID = Ret.Item("SOmRowID")
                            Row!SOID = Ret.Item("SOID")
                            Row!QtyUM1 = Ret.Item("QtyUM1")
                            Row!QtyUM2 = Ret.Item("QtyUM2")
                            Row!QtyUM3 = Ret.Item("QtyUM3")
                        End If
                        dgvExp.SetFocusedCell()
                    End With
                End If
            Case "SOID"
                ' "Delete" clears both order fields. Any other button opens the order list limited
                ' to open orders (iClosed = 0), single-select, under a fresh session.
                If e.Button.Tag.Equals("Delete") Then
                    Row!SOmRowID = ""
                    Row!SOID = ""
                Else
                    Dim Find As New JS_Find
                    With Find
                        .DataField = "iClosed" : .DataFunc = "=" : .DataValue = 0
                    End With

                    Dim Frm As New AP.AP_frmPrintList
                    With Frm
                        .FindDefault.Add(Find)
                        With .Listed
                            .SessionID = JS_NewID()
                            .MenuID = MenuAllow.MenuID
                            .ListID = "SO"
                            .FilterID = "SO"
                            .Except = ""
                            .IsMultiSelect = False
                        End With
                        If .ShowDialog <> DialogResult.OK Then Exit Sub
                        Dim Dto = .Listed.DataSaved
                        If Dto Is Nothing OrElse Dto.Rows.Count < 1 Then Exit Sub
                        Dim DtoR = Dto.Rows(0)
                        ' The first saved row supplies the order: its MRowID becomes SOmRowID and
                        ' its PrintID becomes SOID.
                        Row!SOmRowID = DtoR.Item("MRowID")
                        Row!SOID = DtoR.Item("PrintID")
                        dgvExp.SetFocusedCell()
                    End With
                End If
            Case Else
                ' Any other button column edits its text through the remark dialog. The result is
                ' written both to the focused grid editor and to the DataRow.
                Dim Frm As New Libs.AP_Remark
                With Frm
                    .Remark = Row.Item(dgvExp.FocusedColumn.Name)
                    If .ShowDialog <> DialogResult.OK Then Exit Sub
                    dgvExp.SetFocusedValue(.Remark)
                    Row.Item(dgvExp.FocusedColumn.Name) = .Remark
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Ignored unless editing. An ItemID change fills the row from the item editor's lookup row,
    ''' and quantity or cost changes are recalculated through CalcIM. Every path ends at Exit1,
    ''' which clears CalcIM.IsCalculating.
    ''' </summary>
    Private Sub dgvExp_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvExp.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim Row = dgvExp.GetDataRow(e.RowHandle)
        If Row Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ItemID"
                Dim slk = TryCast(dgvExp.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slk Is Nothing Then GoTo Exit1
                Dim Value As String = JS_Funs.JS_IsNull(dgvExp.GetRowCellValue(e.RowHandle, e.Column.Name), "")
                ' The item is looked up in the editor's own data by the new key. An unknown key
                ' leaves the row as it is.
                Dim Row2 = slk.GetRowByKeyValue(Value)
                If Row2 Is Nothing Then GoTo Exit1
                Select Case e.Column.Name
                    Case "ItemID"
                        With Row
                            !ItemName1 = Row2.Item("ItemName1")
                            !StoreID = Row2.Item("StoreID")
                            !IvmAcctID = Row2.Item("IvmAcctID")
                            !UMID1 = Row2.Item("UMID1")
                            !UMID2 = Row2.Item("UMID2")
                            !UMID3 = Row2.Item("UMID3")
                            !iDecUM1 = Row2.Item("iDecUM1")
                            !iDecUM2 = Row2.Item("iDecUM2")
                            !iDecUM3 = Row2.Item("iDecUM3")
                            !Factor1 = Row2.Item("Factor1")
                            !Factor3 = Row2.Item("Factor3")
                            !LotID = ""
                            !LotNo = ""
                            ' OffAcctID is filled from the item only when empty, so a value
                            ' already set by the user or by ItemAddRow is kept.
                            If !OffAcctID.Equals("") Then
                                !OffAcctID = Row2.Item("OffAcctID")
                            End If
                        End With
                        ExpAddRow()
                End Select
            Case "Factor1", "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any runtime error during the calculation jumps to Exit1 instead of being raised.
                On Error GoTo Exit1
                With CalcIM
                    ' While a calculation is running, a nested change does not start another one.
                    If .IsCalculating Then GoTo Exit1
                    ' Rows flagged IsScale recalculate through CalcAmt, others through CalcQty.
                    If Row.Item("IsScale") Then
                        .CalcAmt(Row, e.Column.Name)
                    Else
                        .CalcQty(Row, e.Column.Name)
                    End If
                End With
                ExpAddRow()
                dgvExp.UpdateSummary()
            Case "CostUM1", "CostUM2", "CostAmt"
                On Error GoTo Exit1
                With CalcIM
                    If .IsCalculating Then GoTo Exit1
                    ' Cost columns always recalculate through CalcQty, whatever IsScale holds.
                    .CalcQty(Row, e.Column.Name)
                End With
                ExpAddRow()
                dgvExp.UpdateSummary()
        End Select
Exit1:
        CalcIM.IsCalculating = False
    End Sub
    Private Sub dgvExp_RowCopied(sender As Object, e As EventArgs) Handles dgvExp.RowCopied
        ' The copied DataRow arrives as the sender.
        Dim Row = TryCast(sender, DataRow)
        With Row
            !RowID = ""
            ' A copy linked by IRSRowID exits before the unlock and EndEdit, so it keeps its
            ' iLocked value.
            If Not JS_IsNull(!IRSRowID, "").Equals("") Then Exit Sub
            !iLocked = 0
            .EndEdit()
        End With
    End Sub

    ''' <summary>
    ''' Clicks and the grid's SetAddRow request both go through ExpAddRow, whose guards decide
    ''' whether a row is added.
    ''' </summary>
    Private Sub dgvExp_Click(sender As Object, e As EventArgs) Handles dgvExp.Click
        ExpAddRow()
    End Sub
    Private Sub dgcExp_SetAddRow() Handles dgcExp.SetAddRow
        ExpAddRow()
    End Sub
#End Region
#Region "txtMemo2"
    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            ' Tab or Enter moves into the grid, adding a first row if it has none. IsEnterFocus is
            ' set before SetFocus is called.
            Case Keys.Tab, Keys.Return
                If dgvExp.RowCount <= 0 Then ExpAddRow()
                dgvExp.IsEnterFocus = True
                dgcExp.SetFocus()
        End Select
    End Sub
#End Region
End Class
