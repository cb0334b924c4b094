' Validates a stock request document before saving, sets up its detail item grid and responds to
' grid and form events. BefSave is called first with step 1, which checks only the header lookups,
' and then again for the full run: dates, memo and mode, detail rows through IsCheckDetail, and
' finally the document number. Grid clicks, the add-row event and item or quantity edits all go
' through ItemAdd, which appends a blank row through ItemNew only when the focused last row
' already has an item. Me_Load hands the transaction settings to List before building the grids,
' lookups and bindings that these handlers use.
Option Compare Text

#Region "Imports"
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_GridView
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Columns
#End Region

Partial Public Class IM_frmRequire
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Returns True only if every check passes. Any failure jumps to EndCheck with the result still
    ''' False, which shows the "ErrorSave" alert. Old error icons are cleared first, and the form is
    ''' written into List so that List.ListExists further down runs after this write.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' BƯỚC 1: KIỂM TRA CÁC LỖI ĐÁM CON TRÊN TABPAGE Thông tin chung
        BefSave = False
        tabEntry.SelectedTabPage = pageGeneral
        ' Or rather than OrElse, so all four validators run and every empty lookup gets its error
        ' mark in one pass, not just the first one found.
        Dim bCheck = JS_ErrorValidate(cmbBranchID, "")
        bCheck = bCheck Or JS_ErrorValidate(slkObjectID, "")
        bCheck = bCheck Or JS_ErrorValidate(slkAssignTo, "")
        bCheck = bCheck Or JS_ErrorValidate(slkTransIV, "")
        If bCheck Then GoTo EndCheck
        ' Nhấn vào nút Save thì sẽ chay qua BefSave 1 trước rồi mới qua BefSave
        If _Step = 1 Then Return True

        ' BƯỚC 2: SO SÁNH DỮ LIỆU XÁC MINH
        txtMemo2.Focus()
        tabEntry.SelectedTabPage = pageDev
        ' A document date more than 7 days ahead is rejected. With today plus 8 days DateDiff
        ' gives 8, which fails; today plus 7 gives 7, which passes. DateDiff by day counts
        ' calendar-day boundaries, not whole 24-hour spans.
        If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
            JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo EndCheck
        Else
            ' A negative difference means the dev date is before the document date. For example, a
            ' document on the 10th and a dev date on the 9th give -1 and fail.
            If DateDiff(DateInterval.Day, cldDocumentDate.DateTime, cldDevDate.DateTime) < 0 Then
                JS_ErrorPro.SetError(cldDevDate1, "Ngày giờ xe vào/ra không đúng.")
                tabEntry.SelectedTabPage = pageDev
                GoTo EndCheck
            Else
                ' Only the two Time values are compared, in minutes, so a second time earlier than
                ' the first fails whatever dates go with them.
                If DateDiff(DateInterval.Minute, cldDevDate1.Time, cldDevDate2.Time) < 0 Then
                    JS_ErrorPro.SetError(cldDevDate1, "Ngày giờ xe vào/ra không đúng.")
                    JS_ErrorPro.SetError(cldDevDate2, "Ngày giờ xe vào/ra không đúng.")
                    tabEntry.SelectedTabPage = pageDev
                    GoTo EndCheck
                End If

                ' The cont date and the declaration date may equal the document date but not come
                ' before it.
                If DateDiff(DateInterval.Day, cldDocumentDate.DateTime, cldContDate.DateTime) < 0 Then
                    JS_ErrorPro.SetError(cldContDate, "Ngày giờ kéo Cont không đúng.")
                    tabEntry.SelectedTabPage = pageDev
                    GoTo EndCheck
                Else
                    If DateDiff(DateInterval.Day, cldDocumentDate.DateTime, cldDeclDate.DateTime) < 0 Then
                        JS_ErrorPro.SetError(cldDeclDate, "Ngày mở tờ khai không đúng.")
                        tabEntry.SelectedTabPage = pageDev
                        GoTo EndCheck
                    End If
                End If
            End If
        End If
        ' BƯỚC 3: (tabPage Thông tin chung) KIỂM TRA CÁC LỖI ĐÁM CON TRÊN TABPAGE Thông tin chung
        tabEntry.SelectedTabPage = pageGeneral
        ' Again uses Or so that both the memo and the mode get marked when both are empty.
        bCheck = JS_ErrorValidate(txtMemo1, "")
        bCheck = bCheck Or JS_ErrorValidate(slkIEmodeID, "")
        If bCheck Then GoTo EndCheck

        ' BƯỚC 4: (KIỂM TRA DÒNG CHI TIẾT CÓ BỊ LỖI KO?)
        If Not IsCheckDetail() Then GoTo EndCheck
        '-----------------------------------------------------------------------------------
        ' BƯỚC 5 (KIỂM TRA ĐIỂM KẾT THÚC)
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_ErrorValidate(txtDocumentID, "") Then GoTo EndCheck
            If List.ListExists Then
                JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo EndCheck
            End If
        End If
        ' KẾT THÚC, MB OK
        BefSave = True
EndCheck:
        ' Reached both after a GoTo and after the normal end, so the alert appears exactly when
        ' BefSave is still False.
        If Not BefSave Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function

    ''' <summary>
    ''' Called once from Me_Load. It fills the item grid, applies the stored "ISD" layout to
    ''' dgvItem, and loads the StoreID combo and the MachineID search editor that sit in its
    ''' columns.
    ''' </summary>
    Private Sub GridItem()
        ' THIẾT KẾ/ĐỊNH DẠN MỞ RỘNG CHO GRID DANH SÁCH
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        '----------------------------------------------------------------------
        ' ĐỊNH DẠN HIỂN THỊ LƯỚI CHO FORM CHI TIẾT
        Dim _Layout As New JS_GridLayout
        With _Layout
            .GridID = "ISD"
            .GridView = dgvItem
            .Layout()
        End With

        ' THUỘC TÍNH CHO BẢNG CHI TIẾT
        With dgvItem
            .DeliLocked = 1
            ' Users cannot add or delete rows directly. New rows come only from ItemAdd and
            ' ItemNew.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True ' Cho phép chọn nhiều dòng
            ' Several cells can be selected at once, but selection works by cell, not by whole
            ' row.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False

            ' -------------------------------------
            .Columns("ItemID").MinWidth = 150
        End With

#Region "Set Store List"
        Dim cmb As New CL.CL_cmbStoreList
        Dim cmbStore As JS_ComboX = TryCast(dgvItem.Columns("StoreID").ColumnEdit, JS_ComboX)

        ' Keeps only stores whose iStore is not 2, 3 or 4. Field(Of Byte) needs a non-null Byte in
        ' every row; it throws on DBNull.
        Dim dtreturn = (From row As System.Data.DataRow In JS_dtStore _
                        Where row.Field(Of Byte)("iStore") <> 2 And _
                        row.Field(Of Byte)("iStore") <> 3 And _
                        row.Field(Of Byte)("iStore") <> 4 _
                        Select row)

        With cmb
            .IsAllow = False
            .ComboX = cmbStore
            ' With IsAllow False, the filtered rows become the list for the StoreID cell editor
            ' found above.
            .DataSet(JS_Linq2Table(dtreturn, JS_dtStore))
        End With
#End Region

        Dim slkMachine As JS_SearchX = TryCast(dgvItem.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim em As New CL.EM_slkMachine
        With em
            .SearchX = slkMachine
            ' Only machines with IsLocked = 0 appear in the MachineID picker.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown. After that it reloads List's items, rebinds, and
    ''' points the grid at List.ItemBind.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If Not IsShowed Then Exit Sub
        List.ItemLoad(isTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
    End Sub

    ''' <summary>
    ''' Adds a blank line only in edit status (iStatus &gt; 1), with no active filter, with the
    ''' transaction not disabled, with no linked request in cmbTransRQ and with item data present.
    ''' The focus must also be on the last row and that row must have an ItemID. Example: with 3
    ''' rows and focus on handle 2 holding ItemID "A", a row is added; with focus on handle 1,
    ''' nothing happens.
    ''' </summary>
    Private Sub ItemAdd()
        If iStatus <= 1 Then Exit Sub ' Khi ở chế độ Xem & Danh sách thì không thực thi hàm này.
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub ' Không thực thi khi đang thực hiện Filter (lọc dữ liệu).
        If Frw.IsDisable("IS1") AndAlso Frw.TransID.Equals("IS") Then Exit Sub
        If Frw.IsDisable("IR1") AndAlso Frw.TransID.Equals("IR") Then Exit Sub
        If Not cmbTransRQ.Text.Equals("") Then Exit Sub ' GIỮ NGUYÊN THUỘC TÍNH DỰ TRÙ
        If List.ItemData Is Nothing Then Exit Sub

        ' AcceptChanges marks every row Unchanged before the count and summary are read.
        List.ItemData.AcceptChanges()
        dgvItem.UpdateTotalSummary()
        ' KHÔNG THÊM DÒNG NẾU GIÁ TRỊ CELL KẾ CUỐI BẮT BUỘC NHẬP LIỆU ĐÃ NHẬP.
        If dgvItem.RowCount > 0 Then
            If dgvItem.FocusedRowHandle < (dgvItem.RowCount - 1) Then Exit Sub
            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
        End If

        ItemNew()
    End Sub

    ''' <summary>
    ''' Returns the row created by List.ItemNew. When an IE mode is chosen, its StoreID is copied in
    ''' as the default. The early Exit Function still returns the row, because ItemNew was already
    ''' assigned.
    ''' </summary>
    Private Function ItemNew() As System.Data.DataRow
        ItemNew = List.ItemNew()
        With ItemNew
            If slkIEmodeID.Text.Equals("") Then Exit Function
            .Item("StoreID") = slkIEmodeID.GetColumnValue("StoreID", "")
        End With
    End Function
    ''' <summary>
    ''' Fails with a message when the grid has no rows. Otherwise it clears old row errors and skips
    ''' fully blank rows (empty ItemID and QtyUM1 = 0). It marks a missing ItemID or StoreID as a
    ''' column error and unhides that column so the mark can be seen. Example: ItemID "" with QtyUM1
    ''' 5 gives an ItemID error and a False result.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvItem.ErrorReset()

        ' KHÔNG LƯU NẾU KHÔNG CÓ DỮ LIỆU NHẬP CHO DÒNG CHI TIẾT.
        If dgvItem.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            ' The Vietnamese and English message pair reaches the user through the action bar.
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        List.ItemData.AcceptChanges()

        With List.ItemData
            For I = 0 To .Rows.Count - 1
                .Rows(I).ClearErrors()
                ' Nếu dòng chi tiết rỗng thì bỏ qua, không cần kiểm tra, Const có nhập liệu thì kiểm tra đầy đủ thông tin.
                If .Rows(I)("ItemID").Equals("") AndAlso .Rows(I)("QtyUM1") = 0 Then Continue For

                ' KIỂM TRA CÁC CELL (TRƯỜNG DỮ LIỆU) KHÔNG CHO PHÉP BỊ BỎ TRỐNG TẠI DÒNG CHI TIẾT.
                If .Rows(I)("ItemID").Equals("") Then
                    .Rows(I).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("ItemID").Visible = True
                End If

                If .Rows(I)("StoreID").Equals("") Then
                    .Rows(I).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StoreID").Visible = True
                End If

                If .Rows(I).HasErrors Then .Rows(I).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' DataTable.HasErrors is True if any row carries a row or column error.
            If .HasErrors Then IsCheckDetail = False
        End With
    End Function
#Region "Grid Events Handles"

    ''' <summary>
    ''' Acts on the focused row and does nothing until it has an ItemID. LotNo opens a lot balance
    ''' picker for the branch and item. SOID either clears the link or lets the user pick one SO.
    ''' Any other column opens a remark editor on that column's value.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        Dim row = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        If row("ItemID").Equals("") Then Exit Sub

        Select Case dgvItem.FocusedColumn.Name
            Case "LotNo"
                Dim frmLot As New AP.AP_frmLotBal
                With frmLot
                    .List.IsBal = True
                    .List.BranchID = cmbBranchID.Text
                    .List.iData = 1 ' Cho phép thực hiện chọn danh sách lô hết hàng
                    .List.ItemID = row("ItemID")
                    .ItemName1 = row("ItemName1")
                    .UMID1 = row("UMID1")
                    .UMID2 = row("UMID2")
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim dtmp = .SelectedRow
                        ' OK was pressed but nothing was chosen, so the row keeps its current lot.
                        If dtmp Is Nothing Then Exit Sub
                        row("LotID") = dtmp("LotID")
                        row("LotNo") = dtmp("LotNo")
                        dgvItem.SetFocusedCell()
                    End If
                End With
            Case "SOID"
                ' A row already tied to an SO detail or an MOM row keeps its SO link unchanged.
                If Not row("SODRowID").Equals("") Then Exit Sub
                If Not row("MOMRowID").Equals("") Then Exit Sub

                ' The button tagged "Delete" clears both SO fields; any other button opens the
                ' picker.
                If e.Button.Tag.Equals("Delete") Then
                    row("SOmRowID") = ""
                    row("SOID") = ""
                Else
                    Dim frm As New AP.AP_frmPrintList
                    With frm
                        ' Each pick runs under a new session ID, with one selection allowed.
                        .Listed.SessionID = JS_NewID()
                        .Listed.MenuID = MenuAllow.MenuID
                        .Listed.ListID = "SO"
                        .Listed.FilterID = "SO"
                        .Listed.Except = ""
                        .Listed.IsMultiSelect = False
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            Dim dt = .Listed.DataSaved
                            If Not (dt Is Nothing OrElse dt.Rows.Count <= 0) Then
                                With dt.Rows(0)
                                    ' The picked row's MRowID is stored as SOmRowID, and its
                                    ' PrintID is shown as SOID.
                                    row("SOmRowID") = .Item("MRowID")
                                    row("SOID") = .Item("PrintID")
                                    dgvItem.SetFocusedCell()
                                End With
                            End If
                        End If
                    End With
                End If
            Case Else
                Dim frm As New Libs.AP_Remark
                With frm
                    .Remark = row(dgvItem.FocusedColumn.Name)
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Updates both the open editor and the underlying row, so the grid and the
                        ' data agree.
                        dgvItem.SetFocusedValue(.Remark)
                        row(dgvItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Runs only in edit status. For ItemID, the item's row is looked up by key in the column's
    ''' search editor. Names, units, decimals and factors are copied, the lot is cleared, and
    ''' StoreID comes from the item unless the IE mode has a store. For quantities, QtyCalc
    ''' recalculates the row.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim row = dgvItem.GetDataRow(e.RowHandle)
        If row Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ItemID"
                Dim slkItem As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If slkItem Is Nothing Then Exit Sub
                Dim ItemValue As String = JS_Funs.JS_IsNull(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name), "")
                Dim vItemData As Object = slkItem.GetRowByKeyValue(ItemValue)
                If vItemData Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "ItemID"
                        With row
                            .Item("ItemName1") = vItemData.Item("ItemName1")
                            .Item("StoreID") = vItemData.Item("StoreID")
                            .Item("UMID1") = vItemData.Item("UMID1")
                            .Item("UMID2") = vItemData.Item("UMID2")
                            .Item("UMID3") = vItemData.Item("UMID3")

                            .Item("iDecUM1") = vItemData.Item("iDecUM1")
                            .Item("iDecUM2") = vItemData.Item("iDecUM2")
                            .Item("iDecUM3") = vItemData.Item("iDecUM3")
                            .Item("Factor1") = vItemData.Item("Factor1")
                            .Item("Factor3") = vItemData.Item("Factor3")

                            ' The lot belonged to the previous item, so it is emptied.
                            .Item("LotID") = ""
                            .Item("LotNo") = ""

                            ' A store set on the IE mode overrides the item's own store.
                            If Not slkIEmodeID.GetColumnValue("StoreID", "").Equals("") Then
                                .Item("StoreID") = slkIEmodeID.GetColumnValue("StoreID", "")
                            End If
                        End With

                        ItemAdd()
                End Select
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' Any error during the calculation jumps to L0, so IsCalculating is always reset;
                ' the normal path also falls through to L0.
                On Error GoTo L0
                ' THAM CHIẾU SANG HÀM TÍNH TOÁN QtyCalc.vb
                With QtyCalc
                    ' While the flag is set, nested quantity changes exit at once instead of
                    ' recalculating again.
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .CalcQty(row, e.Column.Name)
                End With
                ItemAdd()
                dgvItem.UpdateSummary()
L0:
                QtyCalc.IsCalculating = False
        End Select
    End Sub

    ''' <summary>
    ''' Sender is the copied DataRow. Its RowID is emptied, and iLocked becomes 1 when it carries an
    ''' IRSDRowID and 0 otherwise. ShowingEditor then uses iLocked to block item, color and size
    ''' edits on the copy.
    ''' </summary>
    Private Sub dgvItem_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.RowCopied
        Dim row As System.Data.DataRow = TryCast(sender, System.Data.DataRow)
        Dim iLock As Byte = 0
        With row
            .Item("RowID") = ""
            If Not .Item("IRSDRowID").Equals("") Then iLock = 1
            .Item("iLocked") = iLock
            .EndEdit()
        End With
    End Sub

    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.Click
        ItemAdd()
    End Sub

    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAdd()
    End Sub

    ''' <summary>
    ''' When iLocked &gt; 0, the item, color and size editors are refused. Quantities stay editable
    ''' when iLocked = 1. For other positive values they are editable only if Frw.tChangeQty() is
    ''' non-zero; for example, iLocked 2 with tChangeQty 0 cancels the editor.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim row = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If row Is Nothing Then Exit Sub

        If row("iLocked") <= 0 Then

        Else
            ' Không cho phép thay đổi
            Select Case dgvItem.FocusedColumn.Name
                Case "ItemID", "ColorID", "SizeID"
                    e.Cancel = True
                    Exit Sub
                Case "QtyUM1", "QtyUM2", "QtyUM3"
                    If row("iLocked") = 1 Then

                    ElseIf Frw.tChangeQty() = 0 Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case Else

            End Select
        End If
        Select Case dgvItem.FocusedColumn.Name
            Case "LocalID"
                Dim slk As JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
                ' The pick list shows locations with no store plus those of this row's store.
                slk.Filter = New InOperator("StoreID", New String() {"", row("StoreID")})
            Case "AbcID"
                Dim slk As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                ' The pick list shows entries with no item plus those of this row's item.
                slk.Filter = New InOperator("ItemID", New String() {"", row("ItemID")})
            Case Else

        End Select
    End Sub

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Tự setting để không gặp lỗi khi thay đổi giao diện dữ liệu từ tiếng Việt ra tiếng Anh.
        For I As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = I
            For J As Integer = tabEntry.TabPages.Count - 1 To 0 Step -1
                tabEntry.SelectedTabPageIndex = J
            Next
            For H As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = H
            Next
        Next
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F8 moves the keyboard focus into the item grid.
            Case Keys.F8
                dgcItem.SetFocus()
        End Select
    End Sub
#End Region

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------
        ' CÁC THỦ TỤC NHẬP DỮ LIỆU VÀO LƯỚI
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        ' List.Trans is set before anything else, because BefSave reads List.Trans.IsAuto.
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridItem()
        Object_DataLoad()
        Local_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()

        ComboLoad()

        FindBarLoad()
        ' Binding comes last, after the grids, lookups, combos and find bar it depends on are
        ' ready.
        DataBind()

        ' NHỮNG THUỘC TÍNH KHI LOAD FORM
        If MenuAllow.MenuID.Equals("IR") Then
            Me.Text = "Yêu cầu nhập kho"
            grbList.Text = "YÊU CẦU NHẬP KHO"
        End If

        ' Thiết kế ảo cho textbox nhập Mã phiếu
        txtMRowID.Width = 0

        ' Every menu gets the copy item, but the info-card item is added only when MenuID is not
        ' "IS".
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        If MenuAllow.MenuID.Equals("IS") Then
            Exit Sub
        End If
        JS_ActionBar1.MenuItemAdd("btnPrint", "mnuInfo", "Thẻ thông tin mặt hàng", "Info", My.Resources.Notes2)
    End Sub

    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        ' Details reload only in view or list mode on the document tab. btnAutoID is enabled only
        ' when iStatus is 1 and the branch allows it.
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        btnAutoID.Enabled = (iStatus = 1) AndAlso cmbBranchID.GetColumnValue("IsEdit", 0)
        DetailLoad(False)
    End Sub
    Private Sub cmbBranchID_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged
        ' The branch is bound after MRowID, so on moving to a document of another branch its
        ' IsEdit is read again here.
        If iStatus = 1 Then btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
    End Sub

End Class
