' Handles the events of a request form: a header list with one document page, and an item detail
' grid, all driven by the action bar. The integer iStatus holds the mode. 0 means no documents and
' 1 means browsing, and in both the details reload from the list position. 2 means adding and 3
' means editing, and in both the grid cells are edited and recalculated. Action bar handlers set
' iStatus before they move the list, because txtMRowID_TextChanged reloads items only while
' iStatus is 0 or 1. Option Compare Text makes the "=" comparisons below, such as FrameID = "PR2",
' case-insensitive, but it does not change calls to .Equals.
Option Compare Text

Imports Welvotro.SS
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR


Partial Public Class PM_frmRequest
    Inherits JS_Form

#Region "dgbItem"

    ''' <summary>
    ''' Runs only in add or edit mode. A new ItemID copies names, units, decimals and factors from
    ''' the lookup row into the detail row. A quantity, factor or cost change starts the quantity
    ''' and amount recalculation.
    ''' </summary>
    Private Sub dgbItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged

        If iStatus <= 1 Then Exit Sub
        Dim drItem As DataRow = dgbItem.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "ItemID"
                ' Only a JS_SearchX column editor can resolve the key to a lookup row; any other
                ' editor ends the handler.
                Dim colCboID As JS_SearchX = (TryCast(TryCast(dgbItem.Columns(e.Column.Name), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, JS_SearchX))
                If colCboID Is Nothing Then Exit Sub
                Dim strKeyValue As String = CStr(dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim drCbo As Object = colCboID.GetRowByKeyValue(strKeyValue)
                If drCbo Is Nothing Then Exit Sub

                With drItem
                    .Item("ItemName1") = drCbo.Item("ItemName1")
                    .Item("UMID1") = drCbo.Item("UMID1")
                    .Item("UMID2") = drCbo.Item("UMID2")
                    .Item("UMID3") = drCbo.Item("UMID3")
                    .Item("iDecUM1") = drCbo.Item("iDecUM1")
                    .Item("iDecUM2") = drCbo.Item("iDecUM2")
                    .Item("iDecUM3") = drCbo.Item("iDecUM3")
                    .Item("Factor1") = drCbo.Item("Factor1")
                    .Item("Factor3") = drCbo.Item("Factor3")

                    ' StoreID is taken from the item only when no default store is configured;
                    ' otherwise the row keeps the store it already has.
                    If DefaultPM.StoreID.Equals("") Then
                        .Item("StoreID") = drCbo.Item("StoreID")
                    End If
                End With
                ItemAdd(0)
            Case "Factor1", "Factor3", "QtyUM1", "QtyUM2", "QtyUM3", "CostUM1", "CostAmt"

                ' Errors and normal completion both reach Err_Renamed, so IsCalculating is cleared
                ' after a failed calculation as well as a finished one.
                On Error GoTo Err_Renamed
                With QtyCalc1
                    ' CalcQty and CalcAmt write other cells of the same row, and each write raises
                    ' this event again. The flag makes those nested calls return at once, and they
                    ' skip the reset so the outer call keeps control.
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True

                    .CalcQty(drItem, e.Column.Name)
                    .CalcAmt(drItem, e.Column.Name)
                End With

                dgbItem.UpdateSummary()

                ItemAdd(0)
        End Select

Err_Renamed:
        QtyCalc1.IsCalculating = False
    End Sub

    ''' <summary>
    ''' The sender is the new copied DataRow. Its RowID is cleared so the copy gets its own row
    ''' identity. iLocked becomes 1 only when the row's frame is PR2 to PR5 and Frw.fChangeItem
    ''' returns 0 for it. Otherwise iLocked is 0, which dgbItem_ShowingEditor treats as fully
    ''' editable.
    ''' </summary>
    Private Sub dgbItem_RowCopied(ByVal sender As Object, ByVal e As EventArgs) Handles dgbItem.RowCopied
        Dim drC As DataRow = TryCast(sender, DataRow)
        Dim iLocked As Byte = 0
        With drC
            .Item("RowID") = "" 'Bỏ mã dòng.
            If .Item("FrameID") = "PR2" Then If Frw.fChangeItem("PR2") = 0 Then iLocked = 1
            If .Item("FrameID") = "PR3" Then If Frw.fChangeItem("PR3") = 0 Then iLocked = 1
            If .Item("FrameID") = "PR4" Then If Frw.fChangeItem("PR4") = 0 Then iLocked = 1
            If .Item("FrameID") = "PR5" Then If Frw.fChangeItem("PR5") = 0 Then iLocked = 1
            .Item("iLocked") = iLocked
        End With
    End Sub

    ''' <summary>
    ''' Clicking an empty grid in add or edit mode must first pass BefSave(1) before the first item
    ''' row is added.
    ''' </summary>
    Private Sub dgbItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgbItem.Click
        If Not iStatus > 1 Then Exit Sub
        If dgbItem.RowCount = 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        ItemAdd(0)
    End Sub

    ''' <summary>
    ''' Acts only when the focused row already has an ItemID. The SOID button either clears the
    ''' sales order link or picks one order from a single-select list. Other button columns open a
    ''' remark editor.
    ''' </summary>
    Private Sub dgbItem_ButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgbItem.ButtonEditClick
        Dim drM As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If drM Is Nothing Then Exit Sub

        If drM("ItemID").Equals("") Then Exit Sub
        Select Case dgbItem.FocusedColumn.Name
            Case "SOID"
                ' A row tied to an order detail line (SODRowID set) keeps its order link.
                If Not drM("SODRowID").Equals("") Then Exit Sub

                If e.Button.Tag.Equals("Delete") Then
                    With drM
                        .Item("SOMRowID") = ""
                        .Item("SOID") = ""
                    End With
                Else
                    Using fLS As New AP_frmPrintList
                    With fLS
                        With .Listed
                            .SessionID = JS_NewID()
                            .MenuID = MenuAllow.MenuID
                            .ListID = "SO"
                            .FilterID = "SO"
                            .Except = ""
                            .IsMultiSelect = False
                        End With

                        If fLS.ShowDialog() = DialogResult.OK Then
                            If .Listed.DataSaved Is Nothing Then Exit Sub
                            With .Listed.DataSaved
                                If .Rows.Count = 0 Then Exit Sub
                                ' Only the first returned row is used; MRowID becomes the order
                                ' link and PrintID the shown order number.
                                Dim drSave As DataRow = .Rows(0)
                                drM("SOMRowID") = drSave("MRowID")
                                drM("SOID") = drSave("PrintID")
                                dgbItem.SetFocusedCell()
                            End With
                        End If
                    End With
                    End Using
                End If
            Case Else
                Dim objRemark As New AP_Remark
                With objRemark
                    .Remark = CStr(drM(dgbItem.FocusedColumn.Name))

                    If .ShowDialog() = DialogResult.OK Then
                        ' The value goes to both the active editor and the DataRow, so the grid
                        ' shows it even while the editor is open.
                        dgbItem.SetFocusedValue(.Remark)
                        drM(dgbItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select
    End Sub

    Private Sub dgbItem_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbItem.RowCellClick
        ' A left double-click on DevDate opens the delivery date dialog. This needs browse mode, a
        ' document that is not closed (cmbiClosed "0"), a data row and edit rights.
        If e.Clicks = 2 Then
            If Not iStatus = 1 Then Exit Sub
            If Not cmbiClosed.Text.Equals("0") Then Exit Sub
            If e.RowHandle < 0 Then Exit Sub
            If e.Column Is Nothing Then Exit Sub
            If Not MenuAllow.IsEdit Then Exit Sub
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If Not e.Column.Name.Equals("DevDate") Then Exit Sub

                Dim drM As DataRow = dgbItem.GetDataRow(e.RowHandle)
                Dim fDevDate As New AP_frmDevDate
                With fDevDate
                    ' The new date is limited to the range from today to the row's Deadline. Only
                    ' the second date can be changed.
                    .LtdDate1 = Today
                    .LtdDate2 = CDate(drM("Deadline"))
                    .DevDate1 = CDate(drM("DevDate"))
                    .DevDate2 = CDate(drM("DevDate"))
                    .Date1Enable = False
                    If .ShowDialog() = DialogResult.OK Then
                        drM("DevDate") = .DevDate2
                        ' The changed date is kept in the row, and List.DevDate is then called
                        ' with that row.
                        List.DevDate(drM)
                    End If
                End With
            End If
        End If
    End Sub

#End Region


    Private Sub dgcDetail_SetAddRow() Handles dgcItem.SetAddRow
        ItemAdd(0)
    End Sub

    Private Sub txtMemo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Tab, Windows.Forms.Keys.Enter
                ' IsEnterFocus is set before the focus moves, so Tab or Enter from the memo lands
                ' inside the item grid.
                dgbItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    ''' <summary>
    ''' Cancels opening the editor for locked cells. For example, a row with iLocked 1, FrameID
    ''' "PR4" and fChangeItem("PR4") = 0 blocks ItemID, ColorID and SizeID. With iLocked 2, those
    ''' columns are blocked whatever the frame.
    ''' </summary>
    Private Sub dgbItem_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim drM As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If drM Is Nothing Then Exit Sub
        ' Unlocked rows skip all lock checks but still get the AbcID filter.
        If drM("iLocked") <= 0 Then GoTo AbcFilter
        Select Case dgbItem.FocusedColumn.Name
            Case "ItemID", "ColorID", "SizeID"
                If drM("iLocked") > 1 Then GoTo NotFocus
                If drM("FrameID") = "PR2" Then If Frw.fChangeItem("PR2") = 0 Then GoTo NotFocus
                If drM("FrameID") = "PR3" Then If Frw.fChangeItem("PR3") = 0 Then GoTo NotFocus
                If drM("FrameID") = "PR4" Then If Frw.fChangeItem("PR4") = 0 Then GoTo NotFocus
                If drM("FrameID") = "PR5" Then If Frw.fChangeItem("PR5") = 0 Then GoTo NotFocus
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' Quantity columns are checked only when the transaction Info.Inherited is above
                ' 0. They are then blocked when Frw.tChangeQty returns 0.
                If JS_ActionBar1.Info.Inherited <= 0 Then Exit Select
                If Frw.tChangeQty() = 0 Then GoTo NotFocus
        End Select
AbcFilter:
        Select Case dgbItem.FocusedColumn.Name
            Case "AbcID"
                Dim colAbc As JS_SearchX = TryCast(dgbItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                ' The AbcID lookup is limited to entries with no ItemID or with the row's own
                ' ItemID.
                colAbc.Filter = New DevExpress.Data.Filtering.InOperator("ItemID", New String() {"", CStr(drM("ItemID"))})
        End Select
        Exit Sub
NotFocus:
        e.Cancel = True
    End Sub

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Selects every page of tabList from last to first, and for each one does the same for
        ' tabEntry and tabDetail. Each tab control ends on its first page.
        Dim iLastT As Integer = tabList.TabPages.Count - 1
        For i As Integer = iLastT To 0 Step -1
            tabList.SelectedTabPageIndex = i
            Dim iLastE As Integer = tabEntry.TabPages.Count - 1
            For j As Integer = iLastE To 0 Step -1
                tabEntry.SelectedTabPageIndex = j
            Next

            Dim iLastD As Integer = tabDetail.TabPages.Count - 1
            For k As Integer = iLastD To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next

    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            dgcItem.SetFocus()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The transaction settings are loaded and shared with List first. The grids, lookup data
        ' and combos then load, and DataBind comes last, after everything it binds to exists.
        JS_ActionBar1.Info.Trans.DataGet(Me.MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridItem()

        Depart_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()

        ComboLoad()
        FindBarLoad()

        DataBind()

        ' txtMRowID stays bound but has zero width. Its TextChanged event is what notices a change
        ' of the current document.
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        ' Reacts to navigation only while browsing and only when the document page is visible. The
        ' renumber button is enabled only in browse mode for a branch whose IsEdit flag is true.
        If iStatus <= 1 Then
            If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
            ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
            ' current row's branch is looked up.
            Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
            btnAutoID.Enabled = iStatus = 1 AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit"))
            ItemLoad(False)
        End If
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is active only while browsing on the list page. It is off on the
                ' document page and during add or edit, so a new or edited row stays visible.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ItemLoad(False)
        End Select
    End Sub


    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Each rebind resets the mode to browse, or to 0 when the list is empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub dgvList_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        ' Colours the RequestID cell of each row by its iColor value.
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "RequestID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Me.DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub slkStaffID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkStaffID.EditValueChanged
        txtStaffName.Text = slkStaffID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub btnAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddr.Click
        ' Nothing is written when the address picker returns no row.
        Dim drAddr As DataRow = AP_DevAddr(MenuAllow.Clone, True)
        If drAddr Is Nothing Then Exit Sub

        txtDevAddr.Text = drAddr("Addr")
        txtDevReceiver.Text = drAddr("Contact")
    End Sub

    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        ' In browse mode the saved document is renumbered through a dialog, and the new number
        ' comes from EntryID2. In add or edit mode BefSave(1) must pass, and then SetAutoID(True)
        ' assigns the number.
        If Me.iStatus = 1 Then
            Dim fRID As New AP_frmReID
            With fRID
                .TransID = Me.MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = CStr(txtMRowID.Text)
                .BranchID = Me.cmbBranchID.Text
                .ObjectID = ""
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldRequestDate.DateTime
                .EntryID1 = CStr(txtRequestID.Text)
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = DialogResult.OK Then
                    txtRequestID.Text = .EntryID2
                End If
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub
        ' Pending row edits are committed first. Each row is then recalculated as if QtyUM1 had
        ' changed, with IsCalculating set so the cell handler ignores the writes this causes.
        List.ItemData.AcceptChanges()

        With QtyCalc1
            .IsCalculating = True
            For Each drD As DataRow In List.ItemData.Rows
                .CalcQty(drD, "QtyUM1")
            Next
            .IsCalculating = False
            dgbItem.UpdateSummary()
        End With
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' Uses the transaction's default store setup for the current branch and fills StoreID by
        ' ItemID across all item rows.
        List.ItemData.AcceptChanges()

        Dim AP_clsDefaultStore1 As New AP_clsDefaultStore
        With AP_clsDefaultStore1
            .IsFull = False
            .TransID = List.Trans.TransID
            .BranchID = cmbBranchID.Text
            .ListLoad()
            .DefaultSet(List.ItemData, "ItemID", "StoreID")
        End With
    End Sub

    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Chooses the action from the button Tag. Tasks and printing need browse mode; setup and
        ' default stores do not.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If Not iStatus = 1 Then Exit Sub
                Dim objT As New AP_clsTasks
                With objT
                    .MenuID = Me.MenuAllow.MenuID
                    .MRowID = CStr(txtMRowID.Text)
                    .EntryID = CStr(txtRequestID.Text)
                End With

                AP_ShowTaskPanel(objT)
            Case "Setup"
                Dim fFW As New PM_frmFrameworkPR
                With fFW
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' Frw is reloaded after a framework change, so the lock checks use the new
                    ' settings.
                    If .IsChanged Then Frw.DataLoad()
                End With
            Case "UDS"
                Dim fDS As New AP_frmDefaultStore
                With fDS
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With
            Case Else
                If Not iStatus = 1 Then Exit Sub

                Dim objFR As New JS_ParaFR
                With objFR
                    .MenuID = Me.MenuAllow.MenuID
                    .BranchID = Me.cmbBranchID.Text
                    .MRowID = CStr(txtMRowID.Text)

                    'In nhieu chung tu.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) Then
                        ' A session listing the checked rows is built only when more than one row
                        ' is checked on the list page. Otherwise SessionID is empty and printing
                        ' uses MRowID.
                        If dgvList.CheckSelection.SelectedCount > 1 Then
                            .SessionID = ListPrt(Me.MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                        Else
                            .SessionID = ""
                        End If
                    Else
                        .SessionID = ""
                    End If
                End With

                AP_ShowEntryPanel(objFR, tabList)
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter goes off and iStatus becomes 2 before ListAdd moves the position, so the
        ' TextChanged reload is skipped and ItemLoad runs once here for the new row.
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        ItemLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A Tag of "Deny" means the action bar refused the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' The number is captured before deletion for the confirmation message.
        Dim strMsg As String = CStr(txtRequestID.Text)
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' Stays on the same index when possible. For example, deleting index 4 of 5 rows
            ' leaves 4 rows, 4 < 4 fails, and the list moves to the last row, index 3. Items
            ' reload here only when the list is empty, because a position change triggers the
            ' reload otherwise.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then ItemLoad(False)

            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", strMsg), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.ListEdit()
        iStatus = 3
        ' With no approval step configured, an edited document's iApp becomes 3.
        Dim drM As DataRow = List.ListPosition()
        If Not List.Trans.IsApp Then
            drM("iApp") = 3 'Cấu hình không có trạng thái duyệt thì tự chuyển thành trạng thái Bổ sung.
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = ListPrt(Me.MenuAllow.MenuID, dgvList, CStr(txtMRowID.Text), "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Saves in this order: BefSave(0) validation, a new session, the item save, then an item
        ' reload. Errors or the limit flag stop it before the header ListSave. Only a full success
        ' returns to browse mode.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub

            ItemLoad(True)
            If .ItemErrors Then Exit Sub

            If .IsLimit Then Exit Sub
            If Not .ListSave Then Exit Sub

            iStatus = 1
            .ListEdit()

            ' An iMsg of 1 shows the entry message panel for the saved document; 2 does nothing.
            Select Case List.Trans.iMsg
                Case 1
                    Dim fR As New JS_ParaFR
                    With fR
                        .MenuID = Me.MenuAllow.MenuID
                        .BranchID = JS_Common.JS_BranchID
                        .MRowID = CStr(txtMRowID.Text)
                    End With
                    AP_ShowEntryMsg(fR, tabList)
                Case 2
            End Select
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the new row and chooses the mode from the remaining count.
        ' Undoing an edit rejects the header changes and rebinds. Both then reload the items.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select

        ItemLoad(False)
    End Sub

End Class
