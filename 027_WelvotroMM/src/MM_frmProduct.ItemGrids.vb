' Sets up and handles the F, S and M item grids of the product form. GridS and GridM restore each
' grid's layout, set its editing options and fill its lookup combos. Button clicks open a
' lot-balance picker or a remark editor and write the choice back to the DataRow. Quantity edits
' in F and S go through the shared QtyCalc object, whose IsCalculating flag blocks nested
' recalculation. IsCheckItemS and IsCheckItemM mark missing values as DataRow errors and return
' False so the caller can stop. Option Compare Text makes = and Like string comparisons
' case-insensitive in this file, but .Equals calls are unaffected.
Option Compare Text

Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.AP.AP_Shared
Imports Welvotro.Libs.JS_Function

Partial Public Class MM_frmProduct
    Inherits Libs.JS_Form

#Region "Private Varigrid"

#End Region


#Region "Private Grid Item"

    ''' <summary>
    ''' For the focused F row, the LotNo column opens a lot-balance picker and writes the chosen lot
    ''' back; any other button column edits that column's text in a remark dialog. Nothing happens
    ''' when GetDataRow returns Nothing for the focused handle.
    ''' </summary>
    Private Sub dgvItemF_ButtonEditClick() Handles dgvItemF.ButtonEditClick

        Dim drH As DataRow
        drH = dgvItemF.GetDataRow(dgvItemF.FocusedRowHandle)
        If drH Is Nothing Then Return

        ' The column is matched by its Name, not its field name, so renaming the column sends
        ' LotNo clicks to the remark branch.
        If dgvItemF.FocusedColumn.Name.Equals("LotNo") Then
            Dim ItemID As String = CType(drH("FItemID"), String)
            Dim IvmAcctID As String = CType(drH("IvmAcctID"), String)
            ' A lot cannot be looked up without an item and an inventory account, so an empty
            ' value in either ends the click silently.
            If ItemID.Equals("") Then Return
            If IvmAcctID.Equals("") Then Return

            ' The wait cursor is reset right after the dialog closes and again at the end of the
            ' block.
            Me.Cursor = Cursors.WaitCursor
            Using Frm As New Welvotro.AP.AP_frmLotBal
            With Frm
                ' Branch and data set come from the header combos; CByte throws unless
                ' cmbiData.Text converts to a value from 0 to 255.
                .List.BranchID = cmbBranchID.Text
                .List.iData = CByte(cmbiData.Text)
                .List.ItemID = ItemID
                .List.IsBal = True
                .IvmAcctID = IvmAcctID

                .StoreID = CType(drH("StoreID"), String)
                .ItemName = CType(drH("ItemName1"), String)
                .ColorID = CType(drH("FColorID"), String)
                .SizeID = CType(drH("FSizeID"), String)
                .UMID1 = CType(drH("UMID1"), String)
                .UMID2 = CType(drH("UMID2"), String)
                ' The DialogResult is converted to Boolean here, so any result other than None
                ' enters this branch, and the picker's SelectedRow decides whether anything is
                ' written.
                If .ShowDialog Then
                    ' The cursor is restored before the early Return below, which would otherwise
                    ' skip the reset after End If.
                    Me.Cursor = Cursors.Default
                    Dim _dr As DataRow = .SelectedRow
                    If _dr Is Nothing Then Return
                    ' Both the lot key and its number go into the DataRow; SetFocusedValue then
                    ' puts the number into the focused cell so the editor shows it at once.
                    drH("LotID") = _dr("LotID")
                    drH("LotNo") = _dr("LotNo")
                    dgvItemF.SetFocusedValue(_dr("LotNo"))
                End If
                Me.Cursor = Cursors.Default
            End With
            End Using
        Else
            Using Frm As New AP.AP_frmRemark
            With Frm
                ' The focused column's Name is also used as the DataRow column name, so every
                ' button column other than LotNo needs a table column with exactly that name.
                .Remark = CType(drH(dgvItemF.FocusedColumn.Name), String)
                ' Only OK writes back, to both the grid cell and the DataRow.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgvItemF.SetFocusedValue(.Remark)
                    drH(dgvItemF.FocusedColumn.Name) = .Remark
                End If
            End With
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Recalculates an F row's related quantities when one of its three quantity cells changes,
    ''' refreshes the footer totals and raises List.IsChangeF. Nothing happens while iStatus is 1 or
    ''' lower.
    ''' </summary>
    Private Sub dgvItemF_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) _
    Handles dgvItemF.CellValueChanged
        If iStatus <= 1 Then Return
        Dim drH As DataRow
        drH = dgvItemF.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' An error inside the calculation jumps to EndSub, so the IsCalculating flag is
                ' still cleared and the change flag still set.
                On Error GoTo EndSub
                With QtyCalc
                    ' QtyCalc is shared with the S grid; a change event raised while a calculation
                    ' runs returns here without touching the flag the running call owns.
                    If .IsCalculating Then Return
                    ' The third quantity column's name is assigned on every call before CalcQty
                    ' runs.
                    .QtyUM3 = "QtyUM3"
                    .IsCalculating = True
                    .CalcQty(drH, e.Column.Name)
                End With
                ' Footer totals must be current because IsCheckItemM reads this grid's QtyUM1
                ' summary.
                dgvItemF.UpdateSummary()
EndSub:
                QtyCalc.IsCalculating = False
                List.IsChangeF = True
        End Select
    End Sub

    ''' <summary>
    ''' Cancels editing of quantity cells on rows whose iLocked is above 1, following
    ''' SetupIM.IsLockIR. QtyUM1 always follows the setting; QtyUM2 and QtyUM3 follow it only when
    ''' their unit equals UMID1. Example: UMID1 "KG", UMID2 "KG", IsLockIR True cancels the QtyUM2
    ''' editor; with UMID2 "BOX" it stays editable.
    ''' </summary>
    Private Sub dgvItemF_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvItemF.ShowingEditor
        Dim drH As DataRow = dgvItemF.GetDataRow(dgvItemF.FocusedRowHandle)
        If drH Is Nothing Then Return
        ' Rows with iLocked 0 or 1, including copies reset by RowCopied, skip every lock rule.
        If drH("iLocked") <= 1 Then Return

        Select Case dgvItemF.FocusedColumn.Name
            Case "QtyUM1"
                e.Cancel = SetupIM.IsLockIR
            Case "QtyUM2"
                ' Object.Equals compares values without Option Compare Text, so "kg" and "KG"
                ' count as different units.
                If drH("UMID1").Equals(drH("UMID2")) Then e.Cancel = SetupIM.IsLockIR
            Case "QtyUM3"
                If drH("UMID1").Equals(drH("UMID3")) Then e.Cancel = SetupIM.IsLockIR
        End Select
    End Sub

    ''' <summary>
    ''' On a copied F row, RowID is cleared and iLocked reset to 0, so the copy has no row key and
    ''' is free of the editor locks. The sender is cast to the DataRow; F data is then marked
    ''' changed.
    ''' </summary>
    Private Sub dgvItemF_RowCopied(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvItemF.RowCopied
        Dim DR As System.Data.DataRow = TryCast(sender, System.Data.DataRow)
        With DR
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
        List.IsChangeF = True
    End Sub

    ''' <summary>
    ''' The grid removes the row itself; only the change flag is raised here.
    ''' </summary>
    Private Sub dgvItemF_RowDeleted(ByVal sender As Object, ByVal e As DevExpress.Data.RowDeletedEventArgs) Handles dgvItemF.RowDeleted
        List.IsChangeF = True
    End Sub

#End Region


#Region "Private Grid S"

    ''' <summary>
    ''' Prepares the S grid: it fills its container, restores its saved layout, allows in-place
    ''' adding, deleting and multi-cell selection without user sorting, then fills each lookup
    ''' column's combo.
    ''' </summary>
    Private Sub GridS()
        dgcItemS.Dock = DockStyle.Fill

        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            ' The layout key is the menu ID plus "S", keeping this grid's saved layout apart from
            ' the M grid's.
            .GridID = MenuAllow.MenuID & "S"
            .GridView = dgvItemS
            .GridLayout()
        End With

        With dgvItemS
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
        End With

        'LoadData
        Dim lueStore As Libs.JS_ComboX
        Dim cmbStore As CL.CL_cmbStoreList
        Dim lueAbc As Libs.JS_ComboX
        Dim cmbAbc As CL.CL_cmbItemAbc
        Dim lueIvm As Libs.JS_ComboX
        Dim cmbIvm As CL.CL_cmbAccountList
        Dim lueOff As Libs.JS_ComboX
        Dim cmbOff As CL.CL_cmbAccountList
        Dim lueProj As Libs.JS_ComboX
        Dim cmbProj As CL.CL_cmbProjectList
        Dim lueJob As Libs.JS_ComboX
        Dim cmbJob As CL.CL_cmbJobList
        Dim lueCost As Libs.JS_ComboX
        Dim cmbCost As CL.CL_cmbCostList
        Dim lueLocal As Libs.JS_ComboX
        Dim cmbLocal As CL.CL_cmbLocalList

        ' Each column editor is cast to JS_ComboX and passed to a list loader. The store list uses
        ' DataGet with a bare condition, while the others use DataLoad with a condition that
        ' starts with WHERE, so keep each filter in its method's format.
        lueStore = TryCast(dgvItemS.Columns("StoreID").ColumnEdit, Libs.JS_ComboX)
        cmbStore = New CL.CL_cmbStoreList
        With cmbStore
            .ComboX = lueStore
            ' This store filter differs from the M grid's only in the iStore value.
            .Where = "((IsLocked=0) AND (iStore IN (0)))"
            .DataGet()
        End With

        lueAbc = TryCast(dgvItemS.Columns("AbcID").ColumnEdit, Libs.JS_ComboX)
        cmbAbc = New CL.CL_cmbItemAbc
        With cmbAbc
            .ComboX = lueAbc
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        lueIvm = TryCast(dgvItemS.Columns("IvmAcctID").ColumnEdit, Libs.JS_ComboX)
        cmbIvm = New CL.CL_cmbAccountList
        With cmbIvm
            .ComboX = lueIvm
            ' Inventory accounts here are limited to iAccount 5, while the M grid also accepts 0.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=5))"
            .DataLoad()
        End With

        lueOff = TryCast(dgvItemS.Columns("OffAcctID").ColumnEdit, Libs.JS_ComboX)
        cmbOff = New CL.CL_cmbAccountList
        With cmbOff
            .ComboX = lueOff
            ' Offset accounts must be unlocked, non-parent and start with 621, the same as in the
            ' M grid.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '621%'))"
            .DataLoad()
        End With

        lueProj = TryCast(dgvItemS.Columns("ProjID").ColumnEdit, Libs.JS_ComboX)
        cmbProj = New CL.CL_cmbProjectList
        With cmbProj
            .ComboX = lueProj
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        lueJob = TryCast(dgvItemS.Columns("JobID").ColumnEdit, Libs.JS_ComboX)
        cmbJob = New CL.CL_cmbJobList
        With cmbJob
            .ComboX = lueJob
            .Where = " WHERE ((IsLocked=0) AND (IsProduct=1))"
            .DataLoad()
        End With

        lueCost = TryCast(dgvItemS.Columns("CostID").ColumnEdit, Libs.JS_ComboX)
        cmbCost = New CL.CL_cmbCostList
        With cmbCost
            .ComboX = lueCost
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        lueLocal = TryCast(dgvItemS.Columns("LocalID").ColumnEdit, Libs.JS_ComboX)
        cmbLocal = New CL.CL_cmbLocalList
        With cmbLocal
            .ComboX = lueLocal
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Checks rows of List.ItemFData whose IsScrap flag is set, requiring StoreID, IvmAcctID and
    ''' OffAcctID. It marks errors on the DataRows and returns False after switching to pageS when
    ''' any row has errors.
    ''' </summary>
    Private Function IsCheckItemS() As Boolean
        dgvItemS.ErrorReset()
        Dim IsOK As Boolean = True

        With List.ItemFData
            For r As Int32 = 0 To .Rows.Count - 1
                ' Errors are cleared before the IsScrap test, so a row no longer marked as scrap
                ' loses marks from an earlier check.
                .Rows(r).ClearErrors()
                If Not .Rows(r)("IsScrap") Then Continue For

                If .Rows(r)("StoreID").Equals("") Then
                    .Rows(r).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    ' A missing value makes its column visible so the error mark shows even if the
                    ' user had hidden the column.
                    dgvItemS.Columns("StoreID").Visible = True
                End If
                If .Rows(r)("IvmAcctID").Equals("") Then
                    .Rows(r).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemS.Columns("IvmAcctID").Visible = True
                End If
                If .Rows(r)("OffAcctID").Equals("") Then
                    .Rows(r).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemS.Columns("OffAcctID").Visible = True
                End If

                ' Example: a scrap row with empty StoreID and OffAcctID gets two cell errors plus
                ' this row message, so the table HasErrors and the function returns False.
                If .Rows(r).HasErrors Then .Rows(r).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors Then
                tabDetail.SelectedTabPage = pageS
                IsOK = False
            End If
        End With
        Return IsOK
    End Function

    ''' <summary>
    ''' Opens the lot-balance picker for the focused S row whichever button column was clicked,
    ''' reading FItemID, FColorID and FSizeID like the F grid.
    ''' </summary>
    Private Sub dgvItemS_ButtonEditClick() Handles dgvItemS.ButtonEditClick
        Dim drH As DataRow
        drH = dgvItemS.GetDataRow(dgvItemS.FocusedRowHandle)
        If drH Is Nothing Then Return

        Dim ItemID As String = CType(drH("FItemID"), String)
        Dim IvmAcctID As String = CType(drH("IvmAcctID"), String)
        If ItemID.Equals("") Then Return
        If IvmAcctID.Equals("") Then Return

        Me.Cursor = Cursors.WaitCursor
        Using Frm As New AP.AP_frmLotBal
        With Frm
            .List.BranchID = cmbBranchID.Text
            .List.iData = CByte(cmbiData.Text)
            .List.ItemID = ItemID
            .List.IsBal = True
            .IvmAcctID = IvmAcctID

            .StoreID = CType(drH("StoreID"), String)
            .ItemName = CType(drH("ItemName1"), String)
            .ColorID = CType(drH("FColorID"), String)
            .SizeID = CType(drH("FSizeID"), String)
            .UMID1 = CType(drH("UMID1"), String)
            .UMID2 = CType(drH("UMID2"), String)
            ' Same Boolean conversion of the dialog result; the cursor is reset before the early
            ' Return.
            If .ShowDialog Then
                Me.Cursor = Cursors.Default
                Dim _dr As DataRow = .SelectedRow
                If _dr Is Nothing Then Return
                drH("LotID") = _dr("LotID")
                drH("LotNo") = _dr("LotNo")
                dgvItemS.SetFocusedValue(_dr("LotNo"))
            End If
            Me.Cursor = Cursors.Default
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Runs the same recalculation as the F grid and shares its QtyCalc flag, but does not raise
    ''' List.IsChangeF.
    ''' </summary>
    Private Sub dgvItemS_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) _
        Handles dgvItemS.CellValueChanged
        If iStatus <= 1 Then Return
        Dim drH As DataRow
        drH = dgvItemS.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                On Error GoTo EndSub
                With QtyCalc
                    If .IsCalculating Then Return
                    .QtyUM3 = "QtyUM3"
                    .IsCalculating = True
                    .CalcQty(drH, e.Column.Name)
                End With
                dgvItemS.UpdateSummary()
EndSub:
                QtyCalc.IsCalculating = False
        End Select
    End Sub

    ''' <summary>
    ''' Clears RowID and iLocked on a copied S row; unlike the F handler, it leaves the change flag
    ''' alone.
    ''' </summary>
    Private Sub dgvItemS_RowCopied(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvItemS.RowCopied
        Dim DR As System.Data.DataRow = TryCast(sender, System.Data.DataRow)
        With DR
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub

#End Region


#Region "Private Grid M"

    ''' <summary>
    ''' Does the same setup as GridS for the M grid, with its own layout key, a grid MenuID of
    ''' "MFM", and its own store and inventory-account filters.
    ''' </summary>
    Private Sub GridM()
        dgcItemM.Dock = DockStyle.Fill
        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID & "M"
            .GridView = dgvItemM
            .GridLayout()
        End With

        With dgvItemM
            .MenuID = "MFM"
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
        End With

        'LoadData
        Dim lueStore As Libs.JS_ComboX
        Dim cmbStore As CL.CL_cmbStoreList
        Dim lueAbc As Libs.JS_ComboX
        Dim cmbAbc As CL.CL_cmbItemAbc
        Dim lueIvm As Libs.JS_ComboX
        Dim cmbIvm As CL.CL_cmbAccountList
        Dim lueOff As Libs.JS_ComboX
        Dim cmbOff As CL.CL_cmbAccountList
        Dim lueProj As Libs.JS_ComboX
        Dim cmbProj As CL.CL_cmbProjectList
        Dim lueJob As Libs.JS_ComboX
        Dim cmbJob As CL.CL_cmbJobList
        Dim lueCost As Libs.JS_ComboX
        Dim cmbCost As CL.CL_cmbCostList
        Dim lueLocal As Libs.JS_ComboX
        Dim cmbLocal As CL.CL_cmbLocalList

        lueStore = TryCast(dgvItemM.Columns("StoreID").ColumnEdit, Libs.JS_ComboX)
        cmbStore = New CL.CL_cmbStoreList
        With cmbStore
            .ComboX = lueStore
            .Where = "((IsLocked=0) AND (iStore IN (3)))"
            .DataGet()
        End With

        lueAbc = TryCast(dgvItemM.Columns("AbcID").ColumnEdit, Libs.JS_ComboX)
        cmbAbc = New CL.CL_cmbItemAbc
        With cmbAbc
            .ComboX = lueAbc
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        lueIvm = TryCast(dgvItemM.Columns("IvmAcctID").ColumnEdit, Libs.JS_ComboX)
        cmbIvm = New CL.CL_cmbAccountList
        With cmbIvm
            .ComboX = lueIvm
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,5)))"
            .DataLoad()
        End With

        lueOff = TryCast(dgvItemM.Columns("OffAcctID").ColumnEdit, Libs.JS_ComboX)
        cmbOff = New CL.CL_cmbAccountList
        With cmbOff
            .ComboX = lueOff
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '621%'))"
            .DataLoad()
        End With

        lueProj = TryCast(dgvItemM.Columns("ProjID").ColumnEdit, Libs.JS_ComboX)
        cmbProj = New CL.CL_cmbProjectList
        With cmbProj
            .ComboX = lueProj
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        lueJob = TryCast(dgvItemM.Columns("JobID").ColumnEdit, Libs.JS_ComboX)
        cmbJob = New CL.CL_cmbJobList
        With cmbJob
            .ComboX = lueJob
            .Where = " WHERE ((IsLocked=0) AND (IsProduct=1))"
            .DataLoad()
        End With

        lueCost = TryCast(dgvItemM.Columns("CostID").ColumnEdit, Libs.JS_ComboX)
        cmbCost = New CL.CL_cmbCostList
        With cmbCost
            .ComboX = lueCost
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        lueLocal = TryCast(dgvItemM.Columns("LocalID").ColumnEdit, Libs.JS_ComboX)
        cmbLocal = New CL.CL_cmbLocalList
        With cmbLocal
            .ComboX = lueLocal
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Checks every row of List.ItemMData for StoreID, IvmAcctID and OffAcctID, and for positive
    ''' QtyUM1 and QtyUM2 when the quantity check applies. Returns False after switching to pageM
    ''' when any row has errors.
    ''' </summary>
    Private Function IsCheckItemM() As Boolean
        dgvItemM.ErrorReset()
        ' AcceptChanges commits pending edits before the check, making every row Unchanged and
        ' removing rows marked Deleted.
        List.ItemMData.AcceptChanges()
        Dim IsOK As Boolean = True
        Dim IsCheck As Boolean = True

        ' Quantities are checked unless both the F and the M QtyUM1 totals are zero. Example: F
        ' total 10 and M total 0 sets IsCheck, so an M row with QtyUM1 0 is flagged; with both
        ' totals at 0, rows need only a store and accounts.
        If CDec(dgvItemF.Columns("QtyUM1").SummaryItem.SummaryValue) = Decimal.Zero And CDec(dgvItemM.Columns("QtyUM1").SummaryItem.SummaryValue) = Decimal.Zero Then
            IsCheck = False
        End If

        With List.ItemMData
            For r As Int32 = 0 To .Rows.Count - 1
                .Rows(r).ClearErrors()
                If .Rows(r)("StoreID").Equals("") Then
                    .Rows(r).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("StoreID").Visible = True
                End If
                If .Rows(r)("IvmAcctID").Equals("") Then
                    .Rows(r).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("IvmAcctID").Visible = True
                End If
                If .Rows(r)("OffAcctID").Equals("") Then
                    .Rows(r).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItemM.Columns("OffAcctID").Visible = True
                End If
                If IsCheck Then
                    ' Both quantities must be above zero; a zero or negative value gets a cell
                    ' error.
                    If .Rows(r)("QtyUM1") <= 0 Then .Rows(r).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    If .Rows(r)("QtyUM2") <= 0 Then .Rows(r).SetColumnError("QtyUM2", "Ô (Cell) này bắt buộc nhập.")
                End If
                If .Rows(r).HasErrors Then .Rows(r).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors Then
                tabDetail.SelectedTabPage = pageM
                IsOK = False
            End If
        End With
        Return IsOK
    End Function

    ''' <summary>
    ''' Opens the lot picker for the focused M row using MItemID, MColorID and MSizeID instead of
    ''' the F columns; otherwise it follows the S grid's flow.
    ''' </summary>
    Private Sub dgvItemM_ButtonEditClick() Handles dgvItemM.ButtonEditClick
        Dim drH As DataRow
        drH = dgvItemM.GetDataRow(dgvItemM.FocusedRowHandle)
        If drH Is Nothing Then Return

        Dim ItemID As String = CType(drH("MItemID"), String)
        Dim IvmAcctID As String = CType(drH("IvmAcctID"), String)
        If ItemID.Equals("") Then Return
        If IvmAcctID.Equals("") Then Return

        Me.Cursor = Cursors.WaitCursor
        Using Frm As New AP.AP_frmLotBal
        With Frm
            .List.BranchID = cmbBranchID.Text
            .List.iData = CByte(cmbiData.Text)
            .List.ItemID = ItemID
            .List.IsBal = True
            .IvmAcctID = IvmAcctID

            .StoreID = CType(drH("StoreID"), String)
            .ItemName = CType(drH("ItemName1"), String)
            .ColorID = CType(drH("MColorID"), String)
            .SizeID = CType(drH("MSizeID"), String)
            .UMID1 = CType(drH("UMID1"), String)
            .UMID2 = CType(drH("UMID2"), String)
            ' Same Boolean conversion of the dialog result; the cursor is restored before the
            ' early Return below.
            If .ShowDialog Then
                Me.Cursor = Cursors.Default
                Dim _dr As DataRow = .SelectedRow
                If _dr Is Nothing Then Return
                drH("LotID") = _dr("LotID")
                drH("LotNo") = _dr("LotNo")
                dgvItemM.SetFocusedValue(_dr("LotNo"))
            End If
            Me.Cursor = Cursors.Default
        End With
        End Using
    End Sub

#End Region

End Class
