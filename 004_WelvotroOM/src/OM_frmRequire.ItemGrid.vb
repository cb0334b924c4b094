' Drives the item-detail grid of the requirement form. At load it configures the band grid and its
' store and version combos. Detail rows flow from List into the grid and the bound header fields,
' and grid events react to edits. An item pick copies master fields, quantity or cost edits
' recalculate through QtyCalc or UnitCalc, and ItemAddRow appends a trailing blank row. BefSave
' checks the header and then the rows before saving, while iLocked and Frw results decide which
' cells may be edited. Option Compare Text makes string `=` comparisons, such as the FrameID
' checks, case-insensitive.
Option Compare Text

Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Partial Public Class OM_frmRequire
    Inherits JS_Form

    ''' <summary>
    ''' Returns True only when every check passes, and any failure jumps to GoExit. A _Step of 1
    ''' checks only branch and object, which lets the grid accept its first row. Any other step also
    ''' checks memo, stage, date, detail rows and document number. BindWrite and iSave run before
    ''' any check, so they happen even when validation fails.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_ErrorPro.Clear()
        List.BindWrite()
        List.iSave = iStatus
        ' `Or` does not short-circuit, so both controls are validated and both can show an error
        ' icon at once.
        If JS_ErrorValidate(cmbBranchID, "") Or JS_ErrorValidate(slkObjectID, "") Then
            GoTo GoExit
        ElseIf _Step=1 Then
        Else
            txtMemo2.Focus()
            If JS_ErrorValidate(txtMemo1, "") Or JS_ErrorValidate(cmbStageID, "") Then GoTo GoExit
            ' DateDiff counts days from today to the require date. Today plus 4 gives 4 and is
            ' rejected, while today plus 3 passes, and past dates are not rejected here.
            If DateDiff(DateInterval.Day, Today, cldRequireDate.DateTime)>3 Then
                JS_ErrorPro.SetError(cldRequireDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
                GoTo GoExit
            End IF
            If Not IsCheckDetail() Then GoTo GoExit
            ' With an auto-numbering transaction and iStatus 2, SetAutoID(False) supplies the
            ' number and the manual ID checks are skipped. Otherwise the typed ID must be
            ' non-empty and must not already exist according to List.ListExists.
            If List.Trans.IsAuto AndAlso iStatus=2 Then
                SetAutoID(False)
            Else
                If JS_ErrorValidate(txtRequireID, "") Then GoTo GoExit
                If List.ListExists() Then
                    JS_ErrorPro.SetIconAlignment(txtRequireID, ErrorIconAlignment.MiddleLeft)
                    JS_ErrorPro.SetError(txtRequireID, "Số chứng từ bị trùng.")
                    GoTo GoExit
                End if
            End If
        End If
        BefSave = True
' Reached both by a failed check and by falling through after success, so the alert only appears
' when BefSave is still False.
GoExit:
        If BefSave =False Then AP_ShowAlertPanel("ErrorSave")
    End Function
    Private Sub GridItem()
        With dgcItem
            .Dock    = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "FItemID"
        End With
        Dim cBand As New JS_BandLayout
        With cBand
            ' The saved layout key is the menu ID with "I" appended, so menu ID X loads layout XI.
            .GridID  = MenuAllow.MenuID & "I"
            .BandGrid= dgbItem
            .Layout()
        End With
        With dgbItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("FItemID").MinWidth = 150
        End With
        Dim cStore As New CL_cmbStoreList
        Dim cboStore As JS_ComboX = TryCast(dgbItem.Columns("StoreID").ColumnEdit, JS_ComboX)
        ' Only stores whose iStore is 0 or 1 are offered. The column is read as Byte.
        Dim qStore = From row In JS_dtStore.AsEnumerable()
                     Where {0, 1}.Contains(row.Field(Of Byte)("iStore"))
                     Select row
        With cStore
            .IsAllow = False
            .ComboX  = cboStore
            .DataSet(JS_Linq2Table(qStore, JS_dtStore))
        End With
        Dim cboVer As JS_ComboX = TryCast(dgbItem.Columns("VerID").ColumnEdit, JS_ComboX)
        Dim cVerID As New CL_cmbPMVer
        With cVerID
            .ComboX = cboVer
            ' The filter is set before DataLoad, so the version list holds only rows with
            ' IsLocked=0.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub ItemBind()
        ' DetailLoad calls this on every load. WinForms throws when a second binding targets an
        ' already bound property, so the existing binding on txtItemID is taken as proof that all
        ' six are already attached.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "FItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
        nudFactor3.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor3", True))
    End Sub
    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        ' Does nothing until the form has been shown. Clearing IsCalculating afterwards stops a
        ' flag left set earlier from blocking later quantity edits.
        If Not IsShowed Then Exit Sub
        List.ItemLoad(IsTemp)
        ItemBind
        dgcItem.DataSource = List.ItemBind
        QtyCalc.IsCalculating = False
    End Sub
    ''' <summary>
    ''' Appends a row only when iStatus is above 1, no grid filter is active, OR1 is not disabled,
    ''' data exists, and focus is on the last row holding an item, or the grid is empty. With 3 rows
    ''' and focus on handle 1, 1 &lt; 2 exits; with focus on handle 2 and item "A", ItemNew runs.
    ''' </summary>
    Private Sub ItemAddRow()
        If iStatus <= 1 Then Exit Sub
        If dgbItem.ActiveFilter.Count > 0 Then Exit Sub
        If Frw.IsDisable("OR1") Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' AcceptChanges commits pending row edits before the row count and focused value are read.
        List.ItemData.AcceptChanges()
        dgbItem.UpdateTotalSummary()
        If dgbItem.RowCount <= 0 Then
        ElseIf dgbItem.FocusedRowHandle < dgbItem.RowCount - 1 Then
            Exit Sub
        ElseIf dgbItem.GetRowCellValue(dgbItem.FocusedRowHandle, "FItemID").Equals("") Then
            Exit Sub
        End If
        List.ItemNew()
    End Sub
    ''' <summary>
    ''' An empty grid posts a message and fails. Otherwise each row's errors are cleared and
    ''' rebuilt, and columns carrying an error are made visible. The result is False if any row
    ''' still has errors.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgbItem.ErrorReset()
        List.ItemData.AcceptChanges()
        If dgbItem.RowCount<= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        With List.ItemData
            For t = 0 To .Rows.Count - 1
                .Rows(t).ClearErrors()
                ' An empty item on the last row is skipped as the trailing blank row, but empty
                ' items on earlier rows are flagged.
                If .Rows(t)("FItemID").Equals("") AndAlso t = .Rows.Count - 1 Then Continue For
                If .Rows(t)("FItemID").Equals("") Then .Rows(t).SetColumnError("FItemID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(t)("StoreID").Equals("") Then
                    .Rows(t).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgbItem.Columns("StoreID").Visible = True
                End If
                ' A negative value means delivery falls before the require date. The same day
                ' passes.
                If DateDiff(DateInterval.Day, cldRequireDate.DateTime, CDate(.Rows(t)("DateTime2"))) < 0 Then
                    .Rows(t).SetColumnError("DateTime2", "Thời hạn giao nhận hàng phải >= Ngày lập yêu cầu.")
                    dgbItem.Columns("DateTime2").Visible = True
                End If
                ' A negative product means the two quantities have opposite signs: 5 and -2 give
                ' -10 and both cells are flagged. A zero quantity always passes.
                If .Rows(t)("QtyUM1") * .Rows(t)("QtyUM2") < 0 Then .Rows(t).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.") : .Rows(t).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                If .Rows(t)("QtyUM1") * .Rows(t)("QtyUM3") < 0 Then .Rows(t).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.") : .Rows(t).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                If .Rows(t).HasErrors Then .Rows(t).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next t
            If .HasErrors Then IsCheckDetail = False
        End With
    End Function
    ''' <summary>
    ''' Reacts only when iStatus is above 1 and the new value is not DBNull. Columns are read by
    ''' their Name, so grid column names must match data column names.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim dRow = dgbItem.GetDataRow(e.RowHandle)
        If dRow(e.Column.Name) Is DBNull.Value Then Exit Sub
        Select Case e.Column.Name
        ' Copies the chosen item's master fields from the search editor's rows into the row. The
        ' lot is cleared because lots are picked per item.
        Case "FItemID"
            Dim iSearch = CType(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
            If iSearch Is Nothing Then Exit Sub
            Dim iValue As String = CStr(dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name))
            Dim iRow = iSearch.GetRowByKeyValue(iValue)
            If iRow Is Nothing Then Exit Sub
            With dRow
                .Item("ItemName1") = iRow.Item("ItemName1")
                .Item("StageID")   = iRow.Item("StageID")
                .Item("StoreID")   = iRow.Item("StoreID")
                .Item("UMID1")     = iRow.Item("UMID1")
                .Item("UMID2")     = iRow.Item("UMID2")
                .Item("UMID3")     = iRow.Item("UMID3")
                .Item("iDecUM1")   = iRow.Item("iDecUM1")
                .Item("iDecUM2")   = iRow.Item("iDecUM2")
                .Item("iDecUM3")   = iRow.Item("iDecUM3")
                .Item("Factor1")   = iRow.Item("Factor1")
                .Item("Factor3")   = iRow.Item("Factor3")
                .Item("LotID")     = ""
                .Item("LotNo")     = ""
            End With
            ItemAddRow
        Case "QtyUM1", "QtyUM2", "QtyUM3"
            ' The flag stops a re-entered handler from starting a second calculation while one is
            ' running. It is reset on both the normal and error paths, and any error text is
            ' posted to the action bar.
            On Error GoTo GoExit
            If QtyCalc.IsCalculating Then Exit Sub
            QtyCalc.IsCalculating = True
            QtyCalc.CalcQty(dRow, e.Column.Name)
            dgbItem.UpdateSummary()
            ItemAddRow
GoExit:
            QtyCalc.IsCalculating = False
            If Err.Number <> 0 Then
                With JS_Msg
                    .Msg1 = Err.Description
                    .Msg2 = Err.Description
                End With
                JS_ActionBar1.Msg = JS_Msg
            End If
        ' Follows the same pattern with UnitCalc's own flag, but errors are dropped without a
        ' message.
        Case "CostUM1", "CostUM2"
            On Error GoTo GoExitUnit
            If UnitCalc.QtyCalc.IsCalculating Then Exit Sub
            UnitCalc.QtyCalc.IsCalculating = True
            UnitCalc.CalcUnit(dRow, e.Column.Name)
GoExitUnit:
            UnitCalc.QtyCalc.IsCalculating = False
        End Select
    End Sub
    Private Sub dgvItem_ButtonEditClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgbItem.ButtonEditClick
        Dim dRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If dRow Is Nothing Then Exit Sub
        ' The LotNo button opens the lot-balance picker for this item in the current branch. Any
        ' close result other than None is taken, and the picked lot fills both the row and the
        ' focused cell.
        If dgbItem.FocusedColumn.Name.Equals("LotNo") Then
            If dRow("FItemID").Equals("") Then Exit Sub
            Dim dLot As New AP_frmLotBal
            With dLot
                .List.iData = 1
                .List.IsBal = True
                .List.BranchID = cmbBranchID.Text
                .List.ItemID = dRow("FItemID")
                .ItemName1 = dRow("ItemName1")
                .UMID1 = dRow("UMID1")
                .UMID2 = dRow("UMID2")
                If .ShowDialog <> Windows.Forms.DialogResult.None Then
                    Dim iRow = .SelectedRow
                    If iRow Is Nothing Then Exit Sub
                    dRow("LotID") = iRow("LotID")
                    dRow("LotNo") = iRow("LotNo")
                    dgbItem.SetFocusedValue(iRow("LotNo"))
                End If
            End With
        Else
            ' Any other button column opens the remark editor preloaded with the cell value. On OK
            ' the text is written to both the editor and the row.
            Dim dRemark As New AP_Remark
            With dRemark
                .Remark = dRow(dgbItem.FocusedColumn.name)
                If .ShowDialog= Windows.Forms.DialogResult.OK Then
                    dgbItem.SetFocusedValue(.Remark)
                    dRow(dgbItem.FocusedColumn.name) = .Remark
                End If
            End With
        End If
    End Sub
    Private Sub dgbItem_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbItem.RowCellClick
        ' Acts only on a left double-click on a DateTime column of a real row, with iStatus
        ' exactly 1, cmbiClosed "0" and edit rights. This works outside entry mode, unlike the
        ' editing handlers.
        If e.Clicks <> 2       Then Exit Sub
        If iStatus <> 1       Then Exit Sub
        If Not cmbiClosed.Text.Equals("0") Then Exit Sub
        If e.RowHandle < 0    Then Exit Sub
        If e.Column Is Nothing Then Exit sub
        If Not MenuAllow.IsEdit Then Exit Sub
        If e.Button <> MouseButtons.Left Then Exit Sub
        If Not e.Column.Name.StartsWith("DateTime") Then Exit Sub
        Dim nRow As DataRow = dgbItem.GetDataRow(e.RowHandle)
        Dim dDevDate As New AP_frmDevDate
        With dDevDate
            ' The dialog is limited to the range from today to the row's Deadline. On OK both
            ' dates are written back and List.DevDate updates the row.
            .LtdDate1  = Today
            .LtdDate2  = nRow("Deadline")
            .DevDate1  = nRow("DateTime1")
            .DevDate2  = nRow("DateTime2")
            .Date1Enable = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                nRow("DateTime1") = .DevDate1
                nRow("DateTime2") = .DevDate2
                List.DevDate(nRow)
            End If
        End With
    End Sub
    Private Sub dgvItem_RowCopied(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgbItem.RowCopied
        ' The copied row arrives as sender. RowID is cleared so the row counts as new, and iLocked
        ' becomes 1 only for OR2 or OR3 rows whose fChangeItem returns 0, otherwise 0.
        Dim OldRow As DataRow = TryCast(sender, DataRow)
        Dim Locked As Byte = 0
        With OldRow
            .Item("RowID")  = ""
            If .Item("FrameID")= "OR2" Then
                If Frw.fChangeItem("OR2") = 0 Then Locked = 1
            End If
            If .Item("FrameID")= "OR3" Then
                If Frw.fChangeItem("OR3") = 0 Then Locked = 1
            End If
            .Item("iLocked") = Locked
        End With
    End Sub
    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgbItem.Click
        If iStatus <= 1 Then Exit Sub
        If dgbItem.RowCount <= 0 Then
            ' Before the first row, branch and object must pass BefSave(1).
            If Not BefSave(1) Then Exit Sub
        End If
        ItemAddRow
    End Sub
    Private Sub dgvItem_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim nRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If nRow Is Nothing Then Exit Sub
        ' Rows with iLocked 0 or less are unrestricted. When iLocked is above 1, the item columns
        ' are blocked and the quantity columns are blocked if tChangeQty returns 0. At iLocked 1
        ' with FrameID OR2 and fChangeItem 0, item columns are locked but quantities stay
        ' editable.
        If nRow("iLocked") <= 0 Then
        Else
            Select Case  dgbItem.FocusedColumn.name
                Case "FItemID", "FColorID", "FSizeID", "AbcID"
                    If nRow("iLocked")>1 Then
                        e.Cancel = True
                        Exit Sub
                    ElseIf nRow("FrameID")= "OR2" AndAlso Frw.fChangeItem("OR2") = 0 Then
                        e.Cancel = True
                        Exit Sub
                    ElseIf nRow("FrameID")= "OR3" AndAlso Frw.fChangeItem("OR3") = 0 Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case "QtyUM1","QtyUM2","QtyUM3"
                    If nRow("iLocked")>1 Then
                        If Frw.tChangeQty() = 0 Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
            End Select
        End If
        Select Case  dgbItem.FocusedColumn.name
            Case "AbcID"
                Dim iItem  = TryCast(dgbItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                ' Reapplied each time the editor opens, because the row's item can differ. It
                ' offers codes with an empty ItemID plus those for this row's item.
                iItem.Filter = new InOperator("ItemID", New String(){"", nRow("FItemID")})
        End Select
    End Sub
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Thrilldown
    End Sub
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Selects every page of each tab control from last to first, leaving all three on page 0.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)  Handles MyBase.Load
        ' Transaction settings are fetched and shared with List before the grids are configured.
        ' The data loads follow, and DataBind runs last.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridItem()
        Object_DataLoad
        Item_DataLoad
        Color_DataLoad
        Size_DataLoad
        Abc_DataLoad
        ComboLoad
        FindBarLoad
        DataBind
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy" ,My.Resources.Notes2)
        ' A width of 0 hides the control from view, yet its TextChanged still drives the detail
        ' reload.
        txtMRowID.Width = 0
    End Sub
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Runs only when iStatus is 1 or less and the document page is shown. The auto-ID button
        ' is enabled only at iStatus 1 when the branch row allows editing, and the details are
        ' then reloaded.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
        ' current row's branch is looked up.
        Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
        btnAutoID.Enabled = iStatus=1 AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit"))
        DetailLoad(False)
    End Sub
End Class
