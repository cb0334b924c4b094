' Sets up the lower item grid (dgvImp) and handles editing on both item grids of this form.
' GridImp applies the saved layout, the editing options and the column rules, and binds every
' lookup editor to its filtered list. The event handlers then lock key columns on rows that are
' locked or already have an identity, and narrow lookups to the focused row. They also fill a row
' from the chosen item or from the lot, identity and SO pickers, and recalculate quantities or
' amounts through CalcIM. The handlers share iStatus, List.ItemData and the CalcIM.IsCalculating
' flag, and most of them end by calling ImpAddRow to keep a blank row at the bottom. Option
' Compare Text makes the column-name Select Case matches case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.SS
Imports Welvotro.AP

Partial Public Class IM_frmAlter
    Inherits JS_Form

#Region "Form Declare"
#End Region
#Region "dgvExp - Event"
    ''' <summary>
    ''' A row counts as fixed when IdentityID is anything but an empty string, including DBNull, or
    ''' iLocked is above zero. On such a row item, colour and size can never be edited, and
    ''' quantities are blocked only for scale items. Every other column opens normally, but without
    ''' the lookup filters set further down.
    ''' </summary>
    Private Sub dgvExp_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgvExp.ShowingEditor
        Dim oRow As DataRow = Me.dgvExp.GetDataRow(Me.dgvExp.FocusedRowHandle)
        If IsNothing(oRow) Then Return
        If Not oRow.Item("IdentityID").Equals("") OrElse oRow.Item("iLocked") > 0 Then
            Select Case Me.dgvExp.FocusedColumn.Name
                Case "ItemID", "ColorID", "SizeID" : e.Cancel = True
                Case "QtyUM1", "QtyUM2", "QtyUM3"
                    If oRow.Item("IsScale") Then e.Cancel = True
            End Select
            Return
        End If

        Select Case Me.dgvExp.FocusedColumn.Name
            Case "LocalID"
                Dim ColEdit As JS_SearchX = TryCast(Me.dgvExp.Columns("LocalID").ColumnEdit, JS_SearchX)
                ' The filter is rebuilt each time the editor opens, so the local list always
                ' follows the focused row's current StoreID rather than the store of the first row
                ' edited.
                ColEdit.Filter = New InOperator("StoreID", {CStr(oRow.Item("StoreID"))})
            Case "AbcID"
                Dim ColEdit As JS_SearchX = TryCast(Me.dgvExp.Columns("AbcID").ColumnEdit, JS_SearchX)
                ColEdit.Filter = New InOperator("ItemID", {CStr(oRow.Item("ItemID"))})
        End Select

    End Sub
    ''' <summary>
    ''' Horizontal scrolling is mirrored one way only, from dgvExp to dgvImp. The comparison skips
    ''' the assignment when both grids are already aligned.
    ''' </summary>
    Private Sub dgvExp_LeftCoordChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvExp.LeftCoordChanged
        If Me.dgvImp.LeftCoord <> Me.dgvExp.LeftCoord Then
            Me.dgvImp.LeftCoord = Me.dgvExp.LeftCoord
        End If
    End Sub
#End Region
#Region "dgvImp - Fun"
    Private Sub GridImp()
        With Me.dgcImp
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint" : .CellHintCol2 = "ItemName1"
        End With

        Dim oLayout As New JS_GridLayout
        With oLayout
            ' The saved layout is loaded under the menu ID plus "D" before the option and column
            ' settings below, so those assignments are the last ones made to the view here.
            .GridID = Me.MenuAllow.MenuID & "D" : .GridView = Me.dgvImp : .Layout()
        End With

        With Me.dgvImp
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            .Columns("IdentityID").Visible = AP_Shared.SetupIM.IsStoredSS
            .Columns("UMID3").Fixed = FixedStyle.Right
            .Columns("UMID2").Fixed = FixedStyle.Right
            .Columns("UMID1").Fixed = FixedStyle.Right

            ' In quantity-only mode the three cost columns are hidden but stay in the view, so the
            ' cost calculations below still run on them.
            If AP_Shared.DefaultIM.IsOnlyQty Then
                .Columns("CostUM1").Visible = False
                .Columns("CostUM2").Visible = False
                .Columns("CostAmt").Visible = False
            End If
        End With

        Dim oCls As CL_cmbAccountList
        Dim oCmb As JS_ComboX
        Dim RowsAs As EnumerableRowCollection(Of DataRow)
        oCls = New CL_cmbAccountList
        oCmb = TryCast(Me.dgvImp.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
        ' Inventory accounts are limited to rows whose iAccount byte is 0 or 5. Field(Of Byte)
        ' throws if any account row has a null iAccount.
        RowsAs = From row In JS_Common.JS_dtAcct Where {0, 5}.Contains(row.Field(Of Byte)("iAccount")) Select row
        With oCls
            .ComboX = oCmb : .DataSet(JS_Data.JS_Linq2Table(RowsAs, JS_Common.JS_dtAcct))
        End With

        oCls = New CL_cmbAccountList
        oCmb = TryCast(Me.dgvImp.Columns("OffAcctID").ColumnEdit, JS_ComboX)
        ' Offset accounts allow iAccount 0, 7 or 8, but drop any AccountID that begins with "622".
        RowsAs = From row In JS_Common.JS_dtAcct Where {0, 7, 8}.Contains(row.Field(Of Byte)("iAccount")) AndAlso Not row.Field(Of String)("AccountID").StartsWith("622") Select row
        With oCls
            .ComboX = oCmb : .DataSet(JS_Data.JS_Linq2Table(RowsAs, JS_Common.JS_dtAcct))
        End With

        Dim oSelX As JS_SearchX
        oSelX = TryCast(Me.dgvImp.Columns("ProjID").ColumnEdit, JS_SearchX)
        Dim oProj As New CL_slkProjList
        With oProj
            ' Each search editor gets its own copy of the shared table, so whatever the lookup
            ' does to its data leaves JS_Common's tables as they are.
            .SearchX = oSelX : .DataSet(JS_Common.JS_dtProj.Copy)
        End With
        oSelX = TryCast(Me.dgvImp.Columns("JobID").ColumnEdit, JS_SearchX)
        Dim oJob As New CL_slkJobList
        With oJob
            .SearchX = oSelX : .DataSet(JS_Common.JS_dtJob.Copy)
        End With
        oSelX = TryCast(Me.dgvImp.Columns("CostID").ColumnEdit, JS_SearchX)
        Dim oCost As New CL_slkCostList
        With oCost
            .SearchX = oSelX : .DataSet(JS_Common.JS_dtCost.Copy)
        End With

        Dim oClsSt As New CL_cmbStoreList
        Dim oCmbobx As JS_ComboX = TryCast(Me.dgvImp.Columns("StoreID").ColumnEdit, JS_ComboX)
        ' Stores whose iStore type is 2, 3, 4 or 9 are left out of the store combo.
        Dim RowStore As EnumerableRowCollection(Of DataRow) = From row In JS_Common.JS_dtStore Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore")) Select row
        With oClsSt
            .IsAllow = True : .ComboX = oCmbobx : .DataSet(JS_Data.JS_Linq2Table(RowStore, JS_Common.JS_dtStore))
        End With

        Dim oSlkMac As JS_SearchX = TryCast(Me.dgvImp.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim clsMac As New EM_slkMachine
        With clsMac
            ' The machine and spot lists are loaded by their own classes with an IsLocked=0
            ' condition, instead of from the in-memory tables used above.
            .SearchX = oSlkMac : .Where = " WHERE (IsLocked=0)" : .DataLoad()
        End With

        Dim oCmbSpot As JS_ComboX = TryCast(Me.dgvImp.Columns("SpotID").ColumnEdit, JS_ComboX)
        Dim clsSpot As New EM_cmbSpot
        With clsSpot
            .ComboX = oCmbSpot : .Where = " WHERE (IsLocked=0)" : .DataLoad()
        End With
    End Sub
    Private Sub ImpAddRow()
        ' A blank row is appended only when the form status is above 1, no grid filter is active
        ' and item data exists. If the grid has rows, the focus must also be on the last row and
        ' that row must already have an ItemID.
        If Me.iStatus <= 1 Then Exit Sub
        If Me.dgvImp.ActiveFilter.Count > 0 Then Exit Sub

        If Me.List.ItemData Is Nothing Then Exit Sub
        ' AcceptChanges marks every pending row in ItemData as unchanged before the count and
        ' summary are read.
        Me.List.ItemData.AcceptChanges()
        Me.dgvImp.UpdateTotalSummary()
        If Me.dgvImp.RowCount > 0 Then
            ' Example: with 5 rows, focus on handle 4 with an ItemID filled in adds a row, while
            ' focus on handle 3 does nothing. A DBNull ItemID is not equal to "", so it does not
            ' block the add.
            If Me.dgvImp.FocusedRowHandle < (Me.dgvImp.RowCount - 1) Then Exit Sub
            If Me.dgvImp.GetRowCellValue(Me.dgvImp.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
        End If

        Call Me.ItemAddRow(True)
    End Sub
#End Region
#Region "dgvImp - Event"
    Private Sub dgvImp_ButtonEditClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles dgvImp.ButtonEditClick
        Dim oRow As DataRow = Me.dgvImp.GetDataRow(Me.dgvImp.FocusedRowHandle)
        If IsNothing(oRow) Then Exit Sub
        ' Every picker below is scoped by the row's item, so rows without an ItemID ignore button
        ' clicks.
        If oRow.Item("ItemID").Equals("") Then Exit Sub

        Select Case Me.dgvImp.FocusedColumn.Name
            Case "LotNo"
                Dim oList As New AP_frmLotBal
                With oList
                    .List.IsBal = True
                    ' CByte throws if the data-type combo text is not a number from 0 to 255.
                    .List.BranchID = Me.cmbBranchID.Text : .List.iData = CByte(Me.cmbiData.Text) : .List.ItemID = CStr(oRow.Item("ItemID"))
                    .ItemName1 = CStr(oRow.Item("ItemName1")) : .UMID1 = CStr(oRow.Item("UMID1")) : .UMID2 = CStr(oRow.Item("UMID2"))
                    If .ShowDialog = DialogResult.OK Then
                        Dim oSave As DataRow = .SelectedRow
                        If IsNothing(oSave) Then Exit Sub
                        oRow.Item("LotID") = oSave.Item("LotID") : oRow.Item("LotNo") = oSave.Item("LotNo") : Me.dgvImp.SetFocusedCell()
                    End If
                End With
            Case "IdentityID"
                ' The Delete button clears only IdentityID. The Search button opens the identity
                ' balance finder, limited to the row's item, colour, size and store.
                If e.Button.Tag.Equals("Delete") Then oRow.Item("IdentityID") = ""
                If e.Button.Tag.Equals("Search") Then
                    Dim oList As New SS_frmIdentityBal_Find
                    With oList
                        .ItemID = CStr(oRow.Item("ItemID")) : .ColorID = CStr(oRow.Item("ColorID")) : .SizeID = CStr(oRow.Item("SizeID")) : .StoreID = CStr(oRow.Item("StoreID"))
                        If .ShowDialog = DialogResult.OK Then
                            Dim oSave As DataRow = .SelectedRow
                            If IsNothing(oSave) Then Exit Sub
                            oRow.Item("IdentityID") = oSave.Item("IdentityID")
                            oRow.Item("AbcID") = oSave.Item("AbcID")
                            ' Store, local, account, SO and the three quantities are copied only
                            ' when the chosen identity carries a store. Otherwise only IdentityID
                            ' and AbcID change.
                            If Not oSave.Item("StoreID").Equals("") Then
                                oRow.Item("IvmAcctID") = oSave.Item("IvmAcctID")
                                oRow.Item("StoreID") = oSave.Item("StoreID") : oRow.Item("LocalID") = oSave.Item("LocalID")
                                oRow.Item("SOmRowID") = oSave.Item("SOmRowID") : oRow.Item("SOID") = oSave.Item("SOID")
                                oRow.Item("QtyUM1") = oSave.Item("QtyUM1") : oRow.Item("QtyUM2") = oSave.Item("QtyUM2") : oRow.Item("QtyUM3") = oSave.Item("QtyUM3")
                            End If
                            Me.dgvImp.SetFocusedCell()
                        End If
                    End With
                End If
            Case "SOID"
                If e.Button.Tag.Equals("Delete") Then
                    oRow.Item("SOmRowID") = "" : oRow.Item("SOID") = ""
                Else
                    'Chon SO
                    Dim oList As New AP_frmPrintList
                    With oList
                        ' Each opening of the picker gets a fresh session ID. Only the first
                        ' returned row is used, mapping MRowID to SOmRowID and PrintID to SOID.
                        .Listed.SessionID = JS_Funs.JS_NewID
                        .Listed.MenuID = Me.MenuAllow.MenuID
                        .Listed.ListID = "SO"
                        .Listed.FilterID = "SO"
                        .Listed.Except = ""
                        .Listed.IsMultiSelect = False
                        If .ShowDialog = DialogResult.OK Then
                            Dim oSaveAs As DataTable = .Listed.DataSaved
                            If Not IsNothing(oSaveAs) Then
                                If oSaveAs.Rows.Count > 0 Then
                                    Dim oSave As DataRow = oSaveAs.Rows(0)
                                    oRow.Item("SOmRowID") = oSave.Item("MRowID") : oRow.Item("SOID") = oSave.Item("PrintID") : Me.dgvImp.SetFocusedCell()
                                End If
                            End If
                        End If
                    End With
                End If
            ' Any other button column is edited as free text in a remark dialog. The new text goes
            ' both to the editor and to the DataRow so the two agree.
            Case Else
                Dim oList As New AP_Remark
                With oList
                    .Remark = CStr(oRow.Item(Me.dgvImp.FocusedColumn.Name))
                    If .ShowDialog = DialogResult.OK Then
                        Me.dgvImp.SetFocusedValue(.Remark)
                        oRow.Item(Me.dgvImp.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select

    End Sub
    Private Sub dgvImp_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvImp.CellValueChanged
        ' Nothing is recalculated or filled in while the form status is 1 or below.
        If Me.iStatus <= 1 Then Exit Sub

        Dim oRow As DataRow = Me.dgvImp.GetDataRow(e.RowHandle)
        If IsNothing(oRow) Then Exit Sub

        Select Case e.Column.Name
            Case "ItemID" : Dim oSlk As JS_SearchX = TryCast(Me.dgvImp.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If IsNothing(oSlk) Then GoTo ReturnCalc
                Dim ItemID As String = CStr(JS_Funs.JS_IsNull(Me.dgvImp.GetRowCellValue(e.RowHandle, e.Column.Name), ""))
                ' The item is looked up in the search editor's own data, so an ItemID missing from
                ' that list leaves the row untouched.
                Dim ItemRow As Object = oSlk.GetRowByKeyValue(ItemID)
                If IsNothing(ItemRow) Then GoTo ReturnCalc
                Select Case e.Column.Name
                    Case "ItemID" : With oRow
                            .Item("ItemName1") = ItemRow.Item("ItemName1")
                            .Item("StoreID") = ItemRow.Item("StoreID")
                            .Item("IvmAcctID") = ItemRow.Item("IvmAcctID")
                            .Item("UMID1") = ItemRow.Item("UMID1")
                            .Item("UMID2") = ItemRow.Item("UMID2")
                            .Item("UMID3") = ItemRow.Item("UMID3")
                            .Item("iDecUM1") = ItemRow.Item("iDecUM1")
                            .Item("iDecUM2") = ItemRow.Item("iDecUM2")
                            .Item("iDecUM3") = ItemRow.Item("iDecUM3")
                            .Item("Factor1") = ItemRow.Item("Factor1")
                            .Item("Factor3") = ItemRow.Item("Factor3")
                            ' The lot is cleared because it belonged to the previous item.
                            ' OffAcctID is filled only when empty, so an offset account already
                            ' chosen is kept.
                            .Item("LotID") = "" : .Item("LotNo") = ""
                            If .Item("OffAcctID").Equals("") Then .Item("OffAcctID") = ItemRow.Item("OffAcctID")
                        End With
                        Call Me.ImpAddRow()
                End Select
            ' Any runtime error during the calculation jumps to ReturnCalc. If CalcIM is already
            ' marked as calculating, the change is skipped. Scale items recompute amounts from the
            ' edited column, and all other items recompute quantities.
            Case "Factor1", "QtyUM1", "QtyUM2", "QtyUM3" : On Error GoTo ReturnCalc
                With Me.CalcIM
                    If .IsCalculating = True Then GoTo ReturnCalc
                    If CBool(oRow.Item("IsScale")) Then .CalcAmt(oRow, e.Column.Name) Else .CalcQty(oRow, e.Column.Name)
                End With
                Call Me.ImpAddRow()
                Me.dgvImp.UpdateSummary()
            ' Cost edits always go through CalcQty, whether or not the item is a scale item.
            Case "CostUM1", "CostUM2", "CostAmt" : On Error GoTo ReturnCalc
                With Me.CalcIM
                    If .IsCalculating = True Then GoTo ReturnCalc
                    .CalcQty(oRow, e.Column.Name)
                End With
                Call Me.ImpAddRow() : Me.dgvImp.UpdateSummary()
        End Select

' Every path reaches this label, including normal fall-through, the guard skips and errors, so
' IsCalculating is always reset to False when the handler ends.
ReturnCalc:
        Me.CalcIM.IsCalculating = False

    End Sub

    ''' <summary>
    ''' RowID is cleared so the copy is saved as a new row. Rows with an IRSRowID return early,
    ''' keeping their copied iLocked value and leaving the edit open. Other rows are unlocked and
    ''' their edit is ended.
    ''' </summary>
    Private Sub dgvImp_RowCopied(ByVal sender As Object, ByVal e As EventArgs) Handles dgvImp.RowCopied
        Dim oRow As DataRow = TryCast(sender, DataRow)
        With oRow
            .Item("RowID") = "" : If Not JS_Funs.JS_IsNull(.Item("IRSRowID"), "").Equals("") Then Return
            .Item("iLocked") = 0 : .EndEdit()
        End With
    End Sub
#End Region

End Class
