' Drives a stock-receipt style document form with a document list tab and a document page whose
' detail grid holds item lines with store, lot, identity, sales-order link, quantities in three
' units and costs. Loading builds the grids, combos and bindings, and moving to the document page
' or to another record while browsing (iStatus 0 or 1) reloads the lines and button states. While
' editing (iStatus above 1), grid edits run CalcIM recalculations, pickers fill linked columns,
' and branch changes clear the lines. BefSave gates saving by checking the header, then the detail
' rows and the document ID.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.AP.AP_Shared
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.SS
Imports DevExpress.XtraGrid.Columns, DevExpress.XtraEditors.Controls, DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class IM_frmMoveIN
    Inherits JS_Form
#Region "Function, Sub use"

    ''' <summary>
    ''' Returns True only when every check for the given step passes; step 1 checks just the six
    ''' header pickers, any other step also checks the memo, the date, the detail rows and the
    ''' document ID, and every failure jumps to L0 to show one alert.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or rather than OrElse, so all six validators run even after one fails, not only the
        ' first.
        If _
            JS_Funs.JS_ErrorValidate(cmbiData, "") Or JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or
            JS_Funs.JS_ErrorValidate(cmbBranchID1, "") Or JS_Funs.JS_ErrorValidate(slkIEmodeID, "") Or
            JS_Funs.JS_ErrorValidate(slkObjectID, "") Or JS_Funs.JS_ErrorValidate(slkObjectID2, "") Then _
            GoTo L0
        If _Step <> 1 Then
            txtMemo2.Focus()
            If JS_Funs.JS_ErrorValidate(txtMemo1, "") Then GoTo L0
            ' Counts whole days from today; a date 8 days ahead gives 8 > 7 and is rejected, while
            ' exactly 7 days ahead or any past date passes.
            If DateDiff(DateInterval.Day, Today(), cldDocumentDate.DateTime) > 7 Then
                JS_Common.JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
                GoTo L0
            End If

            If Not IsCheckDetail() Then GoTo L0
            ' Check lại AutoID
            If (List.Trans.IsAuto AndAlso iStatus = 2) Then
                SetAutoID(False)
            ElseIf JS_Funs.JS_ErrorValidate(txtDocumentID, "") Then
                GoTo L0
            ElseIf List.ListExists() Then
                JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo L0
            End If
        End If
        BefSave = True
' Reached both when all checks pass, with BefSave True and no alert, and from every failing check.
L0:
        If Not BefSave Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function

    ''' <summary>
    ''' Both buttons start disabled and are re-enabled per status; status 1 requires the current
    ''' record's iClosed to be 0 plus branch rights (GetColumnValue falls back to 0), status 2
    ''' enables only AutoID, and status 3 or any other value leaves both off.
    ''' </summary>
    Private Sub LockControl()
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False
        Select Case iStatus
            Case 1
                Dim dr As DataRow = List.ListPosition
                btnAutoID.Enabled = (dr("iClosed") = 0 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0))
                btnWeigh.Enabled = (cmbBranchID.GetColumnValue("IsAdd", 0) OrElse cmbBranchID.GetColumnValue("IsEdit", 0))
            Case 2
                btnAutoID.Enabled = True
            Case 3
        End Select
    End Sub

    ''' <summary>
    ''' Sets up the detail grid; the saved band layout keyed by MenuID plus "D" is applied before
    ''' the column options below are set.
    ''' </summary>
    Private Sub GridDetail()
        ' Item grid
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        With New JS_BandLayout
            .GridID = MenuAllow.MenuID & "D"
            .BandGrid = dgbItem
            .Layout()
        End With

        With dgbItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            ' Chọn nhiều và ko cho sort
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            ' With quantity-only mode on, the three cost columns are hidden.
            If DefaultIM.IsOnlyQty Then
                .Columns("CostUM1").Visible = False
                .Columns("CostUM2").Visible = False
                .Columns("CostAmt").Visible = False
            End If

            .Columns("IdentityID").Visible = SetupIM.IsStoredSS
            ' Quantities are editable unless IsLockIN is set; admins can edit either way.
            .Columns("QtyUM1").OptionsColumn.AllowEdit = (Not SetupIM.IsLockIN) Or JS_Common.JS_IsAdmin
            .Columns("QtyUM2").OptionsColumn.AllowEdit = (Not SetupIM.IsLockIN) Or JS_Common.JS_IsAdmin
            .Columns("QtyUM3").OptionsColumn.AllowEdit = (Not SetupIM.IsLockIN) Or JS_Common.JS_IsAdmin
        End With
        ' Store combo
        With New CL.CL_cmbStoreList
            .IsAllow = True
            .ComboX = TryCast(dgbItem.Columns("StoreID2").ColumnEdit, JS_ComboX)
            ' The store dropdown lists JS_dtStore rows except those whose iStore is 2, 3, 4 or 9,
            ' rebuilt into a table with the JS_dtStore layout.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtStore
                                           Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore"))
                                           Select row), JS_Common.JS_dtStore))
        End With
    End Sub

    ''' <summary>
    ''' Binds the header item fields to List.ItemBind so they follow the current grid line; the
    ''' count check adds the bindings only once, since WinForms rejects a second binding on the same
    ''' property.
    ''' </summary>
    Private Sub ItemBind()
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown; otherwise loads the lines, ensures the item
    ''' bindings exist, then hands the same source to the grid.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If IsShowed = False Then Exit Sub
        List.ItemLoad(isTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
    End Sub

    ''' <summary>
    ''' Returns False with a message when the grid is empty, else marks each row that lacks a store
    ''' or has no positive QtyUM1, and fails if any row carries an error.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True

        With dgbItem
            .ErrorReset()
            If .RowCount <= 0 Then
                With JS_Common.JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                    .Msg2 = "Please input detail data"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                Return False
            End If

            'Reset Dirty
            List.ItemData.AcceptChanges()

            With List.ItemData

                For iRow As Integer = 0 To .Rows.Count - 1
                    .Rows(iRow).ClearErrors()

                    With .Rows(iRow)

                        If .Item("StoreID2").Equals("") Then
                            .SetColumnError("StoreID2", "Ô (Cell) này bắt buộc nhập.")
                            ' The column is forced visible so the user can see the flagged cell
                            ' even if the layout hid it.
                            dgbItem.Columns("StoreID2").Visible = True
                        End If

                        ' A quantity of 0 or any negative value counts as missing.
                        If .Item("QtyUM1") <= 0 Then
                            .SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                            dgbItem.Columns("QtyUM1").Visible = True
                        End If

                        If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"

                    End With
                Next

                If .HasErrors Then IsCheckDetail = False
            End With
        End With
    End Function

    ''' <summary>
    ''' Routes an editor button click by focused column; lines with an empty ItemID are ignored, and
    ''' each picker writes its choice straight into the line's DataRow.
    ''' </summary>
    Private Sub dgbItem_ButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgbItem.ButtonEditClick
        Dim row As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        If row.Item("ItemID").Equals("") Then Exit Sub

        Select Case dgbItem.FocusedColumn.Name
            Case "LotNo"
                ' Lot picker filtered by the current branch, iData and this item; only LotID and
                ' LotNo are copied back.
                With New AP_frmLotBal
                    .List.IsBal = True
                    .List.BranchID = cmbBranchID.Text
                    .List.iData = cmbiData.Text
                    .List.ItemID = row.Item("ItemID")
                    .ItemName1 = row.Item("ItemName1")
                    .UMID1 = row.Item("UMID1")
                    .UMID2 = row.Item("UMID2")
                    If .ShowDialog <> DialogResult.OK Then Exit Sub
                    Dim dr As DataRow = .SelectedRow
                    If dr Is Nothing Then Exit Sub
                    row.Item("LotID") = dr.Item("LotID")
                    row.Item("LotNo") = dr.Item("LotNo")
                    dgbItem.SetFocusedCell()
                End With
            Case "IdentityID"
                ' A button tagged Delete clears the identity without opening the picker.
                If e.Button.Tag.Equals("Delete") Then
                    row.Item("IdentityID") = ""
                    Exit Sub
                End If
                With New SS_frmIdentityBal_Find
                    .StoreID = row.Item("StoreID2")
                    .ItemID = row.Item("ItemID")
                    .ColorID = row.Item("ColorID")
                    .SizeID = row.Item("SizeID")
                    If Not .ShowDialog = Windows.Forms.DialogResult.OK Then Exit Sub
                    Dim drL As DataRow = .SelectedRow
                    If drL Is Nothing Then Exit Sub

                    row.Item("IdentityID") = drL.Item("IdentityID")
                    row.Item("AbcID") = drL.Item("AbcID")
                    ' When the chosen identity has a store, the line also takes its store,
                    ' location, account, sales-order link and all three quantities, overwriting
                    ' what was typed.
                    If Not drL.Item("StoreID").Equals("") Then
                        row.Item("IvmAcctID") = drL.Item("IvmAcctID")
                        row.Item("StoreID2") = drL.Item("StoreID")
                        row.Item("LocalID2") = drL.Item("LocalID")
                        row.Item("SOmRowID") = drL.Item("SOmRowID")
                        row.Item("SOID") = drL.Item("SOID")
                        row.Item("QtyUM1") = drL.Item("QtyUM1")
                        row.Item("QtyUM2") = drL.Item("QtyUM2")
                        row.Item("QtyUM3") = drL.Item("QtyUM3")
                    End If
                    dgbItem.SetFocusedCell()
                End With
            Case "SOID"
                ' Delete clears both the order row link and the order number together, so they
                ' never disagree.
                If e.Button.Tag.Equals("Delete") Then
                    row.Item("SOmRowID") = ""
                    row.Item("SOID") = ""
                    Exit Sub
                End If
                ' Single-select list of sales orders under a fresh session ID; only the first
                ' returned row is used, and an empty or missing result leaves the line unchanged.
                With New AP_frmPrintList
                    .Listed.SessionID = JS_Funs.JS_NewID
                    .Listed.MenuID = MenuAllow.MenuID
                    .Listed.ListID = "SO"
                    .Listed.FilterID = "SO"
                    .Listed.Except = ""
                    .Listed.IsMultiSelect = False
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim dt As DataTable = .Listed.DataSaved
                        If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Exit Sub
                        Dim drList As DataRow = dt.Rows(0)
                        row.Item("SOmRowID") = drList("MRowID")
                        row.Item("SOID") = drList("PrintID")
                        dgbItem.SetFocusedCell()
                    End If
                End With
            Case Else
                ' Any other button column opens a text editor seeded with the cell's value and
                ' writes the result to both the grid editor and the row.
                With New Welvotro.Libs.AP_Remark
                    .Remark = row.Item(dgbItem.FocusedColumn.Name)
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        dgbItem.SetFocusedValue(.Remark)
                        row.Item(dgbItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Recalculates a line only in edit states; IsCalculating being set skips the work, so cells
    ''' written by a calculation do not start another one.
    ''' </summary>
    Private Sub dgbItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        On Error GoTo L1
        Dim dr As DataRow = dgbItem.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                If CalcIM.IsCalculating Then Exit Sub
                ' Scale lines derive amounts from the edited quantity, other lines go through
                ' CalcQty; cost edits always use CalcQty.
                If dr.Item("IsScale") Then
                    CalcIM.CalcAmt(dr, e.Column.Name)
                Else
                    CalcIM.CalcQty(dr, e.Column.Name)
                End If
                dgbItem.UpdateSummary()
            Case "CostUM1", "CostUM2", "CostAmt"
                If CalcIM.IsCalculating Then Exit Sub
                CalcIM.CalcQty(dr, e.Column.Name)
                dgbItem.UpdateSummary()
        End Select
' Reached on success and through On Error, so an exception in the calculation
' can never leave IsCalculating stuck on.
L1:
        CalcIM.IsCalculating = False
    End Sub

    ''' <summary>
    ''' Blocks manual quantity entry on scale lines, narrows the location lookup to the line's
    ''' StoreID2, and locks SOID when the line already has an SODRowID.
    ''' </summary>
    Private Sub dgbItem_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim dr As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        Select Case dgbItem.FocusedColumn.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                If dr.Item("IsScale") Then e.Cancel = True
            Case "LocalID2"
                With TryCast(dgbItem.Columns("LocalID2").ColumnEdit, JS_SearchX)
                    .Filter = New InOperator("StoreID", {CStr(dr.Item("StoreID2"))})
                End With
            Case "SOID"
                If Not dr.Item("SODRowID").Equals("") Then e.Cancel = True
        End Select
    End Sub
#End Region

#Region "Form Event"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Steps through every page of tabList and, for each, every page of tabCommon and tabDetail
    ''' from last to first, so each page has been selected once and all three end on their first
    ''' page.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For tab As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = tab
            For tabC As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = tabC
            Next
            For tabT As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = tabT
            Next
        Next

        ' The iData picker, its label and its name box are shown only when IsDual is set.
        lbliData.Visible = JS_Common.JS_SetupAP.IsDual
        cmbiData.Visible = JS_Common.JS_SetupAP.IsDual
        txtiDataName.Visible = JS_Common.JS_SetupAP.IsDual
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F8
                dgcItem.SetFocus()
            Case Keys.F11
                SB_Form("SB")
        End Select
    End Sub

    ''' <summary>
    ''' The transaction setup is read and given to List before any grid, combo or binding is built,
    ''' and DataBind runs last after the data sources exist.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Init
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        ' Grid
        GridList()
        GridDetail()
        Object_DataLoad()
        Local_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the two fields while they stay visible and bound, so txtMRowID still
        ' raises TextChanged on record moves.
        txtMRowID.Width = 0
        txtSysID.Width = 0
    End Sub
#End Region

#Region "Control Event"

    Private Sub txtMemo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                dgcItem.SetFocus()
        End Select
    End Sub

    ''' <summary>
    ''' In browse mode a change of the bound row ID means another record was reached; details reload
    ''' only when the document page is showing.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If Not iStatus <= 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        DetailLoad(False)
        LockControl()
    End Sub

    ''' <summary>
    ''' The list filter stays active only while browsing; opening the document page turns it off
    ''' and, in browse mode, reloads the lines and buttons.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
                LockControl()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Status 0 when the list is empty, 1 when it has any record.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

#End Region

    ''' <summary>
    ''' While editing, picking a truck copies its TruckID and driver into the form.
    ''' </summary>
    Private Sub slkDevTruckID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus <= 1 Then Exit Sub
        slkDevTruckID.Text = slkDevTruckID.GetColumnValue("TruckID")
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver")
    End Sub

    Private Sub cmbiData_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiData.TextChanged
        ' The name box shows the CodeName column of the selected code.
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' While editing, changing the branch empties every detail line.
    ''' </summary>
    Private Sub cmbBranchID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbBranchID.TextChanged
        If iStatus <= 1 Then Exit Sub
        List.ItemData.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Handles cmbBranchID1 and, like the branch handler above, clears all lines while editing.
    ''' </summary>
    Private Sub cmbBranchID2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbBranchID1.TextChanged
        If iStatus <= 1 Then Exit Sub
        List.ItemData.Rows.Clear()
    End Sub

End Class
