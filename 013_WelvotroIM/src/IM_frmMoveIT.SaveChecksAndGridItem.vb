' Manages the detail grid of a stock document whose rows carry a source store/location pair and a
' target store/location pair. GridItem sets up the grid and its account and store combos.
' DetailLoad fills it and binds the item fields once through ItemBind, and ItemAdd/ItemNew add
' rows with a default store taken from the selected mode. BefSave validates the header and then
' calls IsCheckDetail for the rows before the document number is settled, and ItemAdd reuses its
' first step. The parts share List (ListData, ItemData, ItemBind), iStatus and dgvItem, and
' dgvItem_ButtonEditClick fills row fields from lookup dialogs.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.SVR

Partial Public Class IM_frmMoveIT
    Inherits Libs.JS_Form

#Region "Others"

    ''' <summary>
    ''' Switches to the document tab, then loads the save status, menu ID, master row ID, branch and
    ''' document date into the action bar before calling ActionBarGet, so that call runs with the
    ''' current header in place.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Builds a transaction-code request from the menu, date, data set, branch and object. With
    ''' isGetID True it takes the next number into txtDocumentID; otherwise it gets a fixed ID and
    ''' hands the whole code object to List.Code. BefSave calls it only with False.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        'Phần chứng từ
        Dim sqlID As New AD_clsTransCode
        With sqlID
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            If isGetID = True Then
                'Nếu tự tạo số: Gán số mới cho chứng từ rồi mới Save
                .GetNextID()
                txtDocumentID.Text = sqlID.NextID 'Gọi luôn thể kiểm tra trùng vì số này mới được lấy
                ' Runs after the new number is in txtDocumentID, so the header written to List
                ' includes it.
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = sqlID
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. _Step 1 checks just the six header combos and
    ''' returns early, which ItemAdd uses. Any other value runs the full chain. Each failing check
    ''' jumps to Ends, which shows the ErrorSave alert, so even a failed step-1 check raises it.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim H As Boolean = False
        ' Clears marks left by an earlier attempt so only this run's errors are shown.
        JS_Common.JS_ErrorPro.Clear()
        '************************
        List.ListWrite()
        ' The header and save status are written into List before any check runs.
        List.iSave = iStatus
        'Render kiểm tra dữ liệu
        If JS_ErrorValidate(cmbiData) _
        Or JS_ErrorValidate(cmbiOffset) _
        Or JS_ErrorValidate(slkObjectID) _
        Or JS_ErrorValidate(slkObjectID2) _
        Or JS_ErrorValidate(slkIEmodeID) _
        Or JS_ErrorValidate(cmbBranchID) _
        Then
            GoTo Ends
        End If
        '************************
        If _Step = 1 Then
            ' Returns before Ends, so a passing step-1 check never shows the alert.
            Return True
        End If

        txtMemo2.Focus()

        'Kiểm tra Chi tiết dữ liệu nhập hàng chưa, nhưng check bên dưới thì nhảy tới phần đó tránh dời khiến cho nó đau lòng.
        If SetupAD.CZID.Equals("HNF") Then
            ' The truck field is required only for this configuration code, and the Dev tab is
            ' opened first so the error mark is visible.
            If JS_ErrorValidate(slkDevTruckID) Then
                tabEntry.SelectedTabPage = pageDev
                GoTo Ends
            End If
        End If

        ' Commits pending edits in both header and item bindings, so the checks below and
        ' IsCheckDetail read the committed values.
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.ItemData).EndCurrentEdit()
        If JS_ErrorValidate(txtMemo1) Then GoTo Ends
        '************************************************************************
        If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
            JS_Common.JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo Ends
        End If
        '************************************************************************
        'Phần tài khoản công nợ phải nhập đúng chứ? (Phải hỏi)
        If CByte(cmbiOffset.Text) > 0 Then
            tabEntry.SelectedTabPage = pageOther
            If JS_ErrorValidate(cmbOffAcctID) Then GoTo Ends

            If cmbOffAcctID.GetColumnValue("IsProj", 0) > 0 Then
                If JS_ErrorValidate(slkProjID) Then GoTo Ends
            End If
            If cmbOffAcctID.GetColumnValue("IsJob", 0) > 0 Then
                If JS_ErrorValidate(slkJobID) Then GoTo Ends
            End If
            If cmbOffAcctID.GetColumnValue("IsCost", 0) > 0 Then
                If JS_ErrorValidate(slkCostID) Then GoTo Ends
            End If

            ' For accounts whose iAccount is 2 or 3, a reference ID is required and the account
            ' must match txtDebtAcctID. String.Equals is case-sensitive, whatever Option Compare
            ' Text sets for the = operator.
            If {2, 3}.Contains(CInt(cmbOffAcctID.GetColumnValue("iAccount", 0))) Then
                If JS_ErrorValidate(txtRefID) Then GoTo Ends
                If Not txtDebtAcctID.Text.Equals(cmbOffAcctID.Text) Then
                    JS_Common.JS_ErrorPro.SetError(cmbOffAcctID, "Tài khoản công nợ sử dụng không đúng.")
                    GoTo Ends
                End If
            End If
        End If '**************************************************************
        ' Returns to the General tab, where the detail grid's errors appear.
        tabEntry.SelectedTabPage = pageGeneral

        ' A detail failure also goes to Ends, so the alert is shown along with the message
        ' IsCheckDetail set.
        If IsCheckDetail() = False Then GoTo Ends

        '---------------------------
        ''Phần chứng từ
        If List.Trans.IsAuto = True AndAlso iStatus = 2 Then
            ' Auto-numbered documents in status 2 get a fixed ID. In every other case the user
            ' must type a number that List.ListExists does not report as existing.
            SetAutoID(False)
        Else
            'Kiểm tra đối với trường hợp nhập số chứng từ: Ko có thì do user nhập
            If JS_ErrorValidate(txtDocumentID) Then GoTo Ends
            If List.ListExists Then
                JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo Ends
            End If
        End If
        '******************
        H = True
' H is True here only when control falls through after every check; each GoTo arrives with H still
' False.
Ends:
        If H = False Then
            AP_ShowAlertPanel("ErrorSave")
        End If
        Return H
    End Function

    ''' <summary>
    ''' Docks the item grid, applies its saved layout, sets editing and selection options and column
    ''' visibility, and fills the account combo and both store combos used as column editors.
    ''' </summary>
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        '********************* 
        Dim setGrid As New JS_GridLayout
        With setGrid
            ' The layout key is the menu ID with "D" appended.
            .GridID = MenuAllow.MenuID + "D"
            .GridView = dgvItem
            .Layout()
        End With
        '-----------------------
        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            ' Sorting stays off, since ItemAdd compares the focused row handle with RowCount - 1
            ' and expects the last displayed row to be the newest.
            .OptionsCustomization.AllowSort = False
            '--------------------------------------------
            .Columns("IdentityID").Visible = SetupIM.IsStoredSS
            ' In quantity-only mode the two unit-cost columns and the cost amount are hidden.
            If DefaultIM.IsOnlyQty Then
                .Columns("CostUM1").Visible = False
                .Columns("CostUM2").Visible = False
                .Columns("CostAmt").Visible = False
            End If
        End With
        '**Tài khoản
        Dim cmbIvmAcct As New CL_cmbAccountList
        ' TryCast yields Nothing if the column editor is not a JS_ComboX.
        Dim cbxIvmAcct As JS_ComboX = TryCast(dgvItem.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
        ' Only accounts whose iAccount is 0 or 5 are offered. JS_Linq2Table turns the query back
        ' into a table shaped like JS_dtAcct.
        Dim qryAcct = From row In JS_Common.JS_dtAcct
                      Where {0, 5}.Contains(row.Field(Of Byte)("iAccount"))
                      Select row
        With cmbIvmAcct
            .ComboX = cbxIvmAcct
            .DataSet(JS_Linq2Table(qryAcct, JS_Common.JS_dtAcct))
        End With
        '*** Kho
        Dim cmbStoreID1 As New CL_cmbStoreList
        Dim cmbStoreID2 As New CL_cmbStoreList
        Dim cbxStoreID1 As JS_ComboX = TryCast(dgvItem.Columns("StoreID1").ColumnEdit, JS_ComboX)
        Dim cbxStoreID2 As JS_ComboX = TryCast(dgvItem.Columns("StoreID2").ColumnEdit, JS_ComboX)
        ' Stores whose iStore is 2, 3, 4 or 9 are left out. The query is deferred, so it runs
        ' again for each of the two DataSet calls and each combo gets its own table.
        Dim qryStore = From row In JS_Common.JS_dtStore
                       Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore"))
                       Select row
        With cmbStoreID1
            .IsAllow = True
            .ComboX = cbxStoreID1
            .DataSet(JS_Linq2Table(qryStore, JS_Common.JS_dtStore))
        End With
        With cmbStoreID2
            .IsAllow = True
            .ComboX = cbxStoreID2
            .DataSet(JS_Linq2Table(qryStore, JS_Common.JS_dtStore))
        End With
    End Sub

    Private Sub ItemBind()
        ' Adding bindings on each DetailLoad would duplicate them, so an existing binding on
        ' txtItemID stops the method.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        ' The factor is bound to Value, not Text, so the numeric box receives a number.
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    Private Sub DetailLoad(ByVal isTemp As Boolean)
        ' Nothing loads until the form has been shown.
        If IsShowed = False Then Exit Sub

        ' Loads the rows first, then binds the text boxes, then gives the grid the same
        ' List.ItemBind, so grid and boxes read one source.
        List.ItemLoad(isTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
    End Sub
    '********************
    'Thêm dòng lưới của Chi tiết
    Private Sub ItemAdd()
        'Phải nằm trong status Edit & Nếu có Filter (dgv) thì không cho thêm
        If iStatus <= 1 Then Exit Sub
        ' Edits are allowed only when iStatus is above 1, and new rows are refused while a grid
        ' filter is active.
        If dgvItem.ActiveFilter.Count > 0 Then Exit Sub
        'Kiểm tra lưới cha trước, 
        If BefSave(1) = False Then Exit Sub
        'Trước khi thêm dòng phải xác nhận là dòng hiện hành trên giưới nó đã nhập cái gì đó khùng khùng thì đừng thêm nữa
        If List.ItemData Is Nothing Then Exit Sub
        ' Commits row states in ItemData before the grid is inspected.
        List.ItemData.AcceptChanges()
        'Kiểm tra cái dòng hiện hành
        dgvItem.UpdateTotalSummary()
        ' An empty grid always gets a new row. Otherwise the focused row must be the last one and
        ' have an ItemID: with 3 rows, focus on row 1 exits, and focus on row 2 with an empty
        ' ItemID also exits.
        If dgvItem.RowCount <= 0 Then
            'Nếu dữ liệu lưới < = 0 thì tạo một hàng ở dưới
        Else
            'Kiểm tra dòng hiện hành xem nó là dòng cuối cùng không?
            'Kiểm tra xem nó đã nhập cái gì chưa? Nếu chưa thì thôi
            If dgvItem.FocusedRowHandle < (dgvItem.RowCount - 1) Then Exit Sub
            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
        End If
        ItemNew()
    End Sub
    '********************     
    Function ItemNew() As DataRow
        ' Creates the row through List.ItemNew. With no mode chosen it is returned as is. Mode 1
        ' puts the mode's StoreID into StoreID2, and any other mode puts it into StoreID1.
        Dim NewRow As DataRow = List.ItemNew()
        '----------------------------------------
        If slkIEmodeID.Text.Equals("") Then Return NewRow
        Select Case slkIEmodeID.GetColumnValue("iIEMode", 0)
            Case 1
                NewRow("StoreID2") = slkIEmodeID.GetColumnValue("StoreID", "")
            Case Else
                NewRow("StoreID1") = slkIEmodeID.GetColumnValue("StoreID", "")
        End Select

        Return NewRow
    End Function

    ''' <summary>
    ''' Fails with a message when the grid has no rows. Otherwise it checks every ItemData row,
    ''' setting column errors and showing the columns involved, and returns False if any row ends
    ''' with errors.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim H As Boolean = True
        dgvItem.ErrorReset()
        '********************************************
        If dgvItem.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            ' The message goes to the action bar only; BefSave's Ends shows the alert.
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        '***************************************************************************
        List.ItemData.AcceptChanges()
        With List.ItemData
            For i As Integer = 0 To .Rows.Count - 1
                ' Errors from a previous run are cleared row by row before the checks.
                .Rows(i).ClearErrors()

                ' Blank rows are skipped: an empty ItemID with QtyUM1 0 passes, but an empty
                ' ItemID with QtyUM1 5 is flagged.
                If .Rows(i).Item("ItemID").Equals("") _
                    AndAlso .Rows(i).Item("QtyUM1") = 0 Then
                    Continue For
                End If

                '*** Item - ItemID
                If .Rows(i).Item("ItemID").Equals("") = True Then
                    .Rows(i).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                End If

                If .Rows(i).Item("IvmAcctID").Equals("") = True Then
                    .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    ' The column is made visible so the error can be seen even if the layout hid
                    ' it.
                    dgvItem.Columns("IvmAcctID").Visible = True
                End If

                '*** Kho
                If .Rows(i).Item("StoreID1").Equals("") Then
                    .Rows(i).SetColumnError("StoreID1", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StoreID1").Visible = True
                End If

                If .Rows(i).Item("StoreID2").Equals("") Then
                    .Rows(i).SetColumnError("StoreID2", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StoreID2").Visible = True
                End If

                '*** Vị trí - xếp hộp
                If .Rows(i).Item("StoreID1").Equals(.Rows(i).Item("StoreID2")) AndAlso
                   .Rows(i).Item("LocalID1").Equals(.Rows(i).Item("LocalID2")) Then
                    ' Fires only when both store and location match on the two sides. Stores
                    ' "A"/"A" with equal locations flag all four cells, while the same store with
                    ' different locations passes.
                    .Rows(i).SetColumnError("StoreID1", "Kho/Vị trí nhập phải <> Kho/Vị trí xuất.")
                    .Rows(i).SetColumnError("StoreID2", "Kho/Vị trí nhập phải <> Kho/Vị trí xuất.")

                    .Rows(i).SetColumnError("LocalID1", "Kho/Vị trí nhập phải <> Kho/Vị trí xuất.")
                    .Rows(i).SetColumnError("LocalID2", "Kho/Vị trí nhập phải <> Kho/Vị trí xuất.")

                    dgvItem.Columns("StoreID1").Visible = True
                    dgvItem.Columns("StoreID2").Visible = True

                    dgvItem.Columns("LocalID1").Visible = True
                    dgvItem.Columns("LocalID2").Visible = True

                End If

                '*** Số lượng
                If .Rows(i).Item("QtyUM1") <= 0 Then
                    ' Zero or negative primary quantities are flagged.
                    .Rows(i).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("QtyUM1").Visible = True
                End If

                '*** 1 số thể loại kiểm tra cũng liên quan đến (dấu)
                If .Rows(i).Item("QtyUM1") * .Rows(i).Item("QtyUM2") < 0 Then
                    ' A negative product means opposite signs: QtyUM1 5 with QtyUM2 -2 gives -10
                    ' and is flagged, while a zero in either passes.
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                '****************
                If .Rows(i).Item("QtyUM1") * .Rows(i).Item("QtyUM3") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If

                If .Rows(i).HasErrors = True Then
                    ' The row-level text lets the grid mark the whole row as holding errors.
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
        End With

        ' DataTable.HasErrors is True if any row carries a row or column error.
        If List.ItemData.HasErrors = True Then H = False
        Return H
    End Function

    Private Sub dgvItem_ButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        ' Buttons act only on a focused data row that has an ItemID. The focused column's name
        ' chooses the dialog.
        Dim rowCur As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If rowCur Is Nothing Then Exit Sub
        If rowCur("ItemID").Equals("") Then Exit Sub
        '************************************************************************************
        Select Case dgvItem.FocusedColumn.Name
            Case "LotNo"
                ' Opens the lot-balance list for this branch, data set and item. On OK, LotID and
                ' LotNo are copied. Leaving with Exit Sub still disposes the dialog through Using.
                Using ltFilter As New AP_frmLotBal
                With ltFilter
                    .List.IsBal = True
                    .List.BranchID = cmbBranchID.Text
                    .List.iData = cmbiData.Text
                    .List.ItemID = rowCur("ItemID")

                    .ItemName1 = rowCur("ItemName1")
                    .UMID1 = rowCur("UMID1")
                    .UMID2 = rowCur("UMID2")

                    If .ShowDialog() = DialogResult.OK Then
                        Dim acRow As DataRow = .SelectedRow()
                        If acRow Is Nothing Then Exit Sub
                        rowCur("LotID") = acRow("LotID")
                        rowCur("LotNo") = acRow("LotNo")

                        dgvItem.SetFocusedCell()
                    End If
                End With
                End Using
            Case "IdentityID"
                ' The Delete button clears the identity. Search opens the identity finder filtered
                ' by StoreID1, item, color and size.
                If e.Button.Tag.Equals("Delete") Then
                    rowCur("IdentityID") = ""
                ElseIf e.Button.Tag.Equals("Search") Then
                    Using IdentityList As New SS_frmIdentityBal_Find
                    With IdentityList
                        .StoreID = rowCur("StoreID1")
                        .ItemID = rowCur("ItemID")
                        .ColorID = rowCur("ColorID")
                        .SizeID = rowCur("SizeID")

                        If .ShowDialog() = DialogResult.OK Then
                            Dim acRow As DataRow = .SelectedRow
                            If acRow Is Nothing Then Exit Sub
                            rowCur("IdentityID") = acRow("IdentityID")
                            rowCur("AbcID") = acRow("AbcID")

                            ' Account, store, location, SO link and the three quantities are
                            ' copied only when the chosen identity has a store. Otherwise only
                            ' IdentityID and AbcID change.
                            If Not acRow("StoreID").Equals("") Then
                                rowCur("IvmAcctID") = acRow("IvmAcctID")
                                rowCur("StoreID1") = acRow("StoreID")
                                rowCur("LocalID1") = acRow("LocalID")

                                '*** "SO" print.
                                rowCur("SOmRowID") = acRow("SOmRowID")
                                rowCur("SOID") = acRow("SOID")

                                rowCur("QtyUM1") = acRow("QtyUM1")
                                rowCur("QtyUM2") = acRow("QtyUM2")
                                rowCur("QtyUM3") = acRow("QtyUM3")
                            End If

                            dgvItem.SetFocusedCell()
                        End If
                    End With
                    End Using
                End If
            Case "SOID"
                ' Delete clears both SO fields. Any other button opens a single-select "SO" list.
                If e.Button.Tag.Equals("Delete") Then
                    rowCur("SOmRowID") = ""
                    rowCur("SOID") = ""
                Else
                    Using printFind As New AP_frmPrintList
                    With printFind
                        ' Each opening gets a fresh session ID.
                        .Listed.SessionID = JS_NewID()
                        .Listed.MenuID = MenuAllow.MenuID
                        .Listed.ListID = "SO"
                        .Listed.FilterID = "SO"
                        .Listed.Except = ""
                        .Listed.IsMultiSelect = False

                        If .ShowDialog() = DialogResult.OK Then
                            Dim dtSaved As DataTable = .Listed.DataSaved
                            ' Only the first saved row is used, giving its MRowID and PrintID.
                            If dtSaved IsNot Nothing AndAlso dtSaved.Rows.Count > 0 Then
                                Dim acRow As DataRow = dtSaved.Rows(0)

                                rowCur("SOmRowID") = acRow("MRowID")
                                rowCur("SOID") = acRow("PrintID")

                                dgvItem.SetFocusedCell()
                            End If
                        End If
                    End With
                    End Using
                End If
            Case Else
                ' Any other column with a button opens a remark editor seeded with the cell's
                ' value. On OK the new text goes to both the grid editor and the data row.
                Dim setRMk As New AP_Remark
                With setRMk
                    .Remark = rowCur(dgvItem.FocusedColumn.Name)
                    If .ShowDialog() = DialogResult.OK Then
                        dgvItem.SetFocusedValue(.Remark)
                        rowCur(dgvItem.FocusedColumn.Name) = .Remark
                    End If
                End With
        End Select

    End Sub

#End Region

End Class
