' Fills the record form's search editors and combos, lays out the list grid, binds controls to the
' header and detail data, and checks a document before it is saved. Each *_DataLoad routine loads
' its search editor from a copy of a shared in-memory table. While IsShowed is false, each one
' also subscribes itself to that editor's AftRefresh event, so a refresh runs the same load again.
' DataFind loads the header list and hands it to the list grid and action bar, and DetailLoad then
' loads the detail rows and binds the item editors. BefSave writes the header back, checks the
' required header fields, and on a full save commits pending edits, runs IsCheckDetail, assigns a
' document number if it is blank and rejects duplicates.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Linq
Imports DevExpress.Data.Linq.Helpers
Imports Welvotro.Libs

Imports Welvotro.AP
Imports Welvotro.CL

Partial Public Class IM_frmRecord
    Inherits JS_Form


    ''' <summary>
    ''' The object search gets a copy of the object table, and the IsDepartment = True filter is set
    ''' again on every reload. The handler is only added while IsShowed is false, so reloads that
    ''' run after the form is shown do not add more subscriptions.
    ''' </summary>
    Private Sub Object_DataLoad()
        With New CL_slkObjectList
            .Search = slkObjectID
            .DataSet(JS_dtObject.Copy())
        End With

        Dim filterCriteriaOperator1 As CriteriaOperator = CriteriaOperator.Parse("IsDepartment = ?", True)
        slkObjectID.Filter = filterCriteriaOperator1
        If (IsShowed) Then Return
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub

    Private Sub Local_DataLoad()
        Dim txtSlkLocalID As JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
        With New CL_slkLocalList
            .SearchX = txtSlkLocalID
            .DataSet(JS_dtLocal.Copy())
        End With
        If (IsShowed) Then Return
        AddHandler txtSlkLocalID.AftRefresh, AddressOf Local_DataLoad
    End Sub

    Private Sub Item_DataLoad()
        Dim txtSlkItemID As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        ' Only item rows whose iItem is above zero are kept: an item with iItem 0 never appears in
        ' the grid's item search. JS_Linq2Table receives the query together with JS_dtItem.
        Dim q = From row In JS_dtItem Where row.Field(Of Byte)("iItem") > 0 Select (row)
        With New CL_slkItemList
            .SearchX = txtSlkItemID
            .DataSet(JS_Data.JS_Linq2Table(q, JS_dtItem))
        End With
        If (IsShowed) Then Return
        AddHandler txtSlkItemID.AftRefresh, AddressOf Item_DataLoad
    End Sub

    Private Sub Color_DataLoad()
        Dim txtSlkColorID As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        With New CL_slkItemColor
            .SearchX = txtSlkColorID
            .DataSet(JS_dtColor.Copy())
        End With
        If (IsShowed) Then Return
        AddHandler txtSlkColorID.AftRefresh, AddressOf Color_DataLoad
    End Sub

    Private Sub Size_DataLoad()
        Dim txtSlkSizeID As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        With New CL_slkItemSize
            .SearchX = txtSlkSizeID
            .DataSet(JS_dtSize.Copy())
        End With
        If (IsShowed) Then Return
        AddHandler txtSlkSizeID.AftRefresh, AddressOf Size_DataLoad
    End Sub

    Private Sub Abc_DataLoad()
        Dim txtSlkAbcID As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        With New CL_slkItemAbc
            .SearchX = txtSlkAbcID
            .DataSet(JS_dtAbc.Copy())
        End With
        If (IsShowed) Then Return
        AddHandler txtSlkAbcID.AftRefresh, AddressOf Abc_DataLoad
    End Sub

    ''' <summary>
    ''' The list grid layout is keyed by the menu ID. Rows are picked with check boxes, and a header
    ''' check box selects them all.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
        DockPanel1.Visibility = DockVisibility.AutoHide

    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            ' A default PeriodID Like filter on the current period is registered first. The saved
            ' find settings for this menu are then loaded, and Find runs at once.
            .FindDefaultAdd(New JS_Find With {.DataField = "PeriodID", .DataFunc = "Like", .DataValue = JS_PeriodID})
            .Except = ""
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

    End Sub

    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' Only branches with IsLocked = 0 are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbStoreList
            .IsAllow = True
            .Combo = cmbStoreID
            ' Stores whose iStore is 2, 3 or 4 are left out; for example, a store with iStore 1 is
            ' kept and one with iStore 3 is dropped.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtStore Where Not ({2, 3, 4}).Contains(row.Field(Of Byte)("iStore")) Select row), JS_dtStore))
        End With
        ' The three system combos share one loader and differ only by FilterID.
        With New AP_cmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub

    Private Sub DataBind()
        ' Each header control is bound to List.ListBind with formatting enabled, so moving the
        ' current row in the list refreshes every field.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbStoreID.DataBindings.Add(New Binding("Text", List.ListBind, "StoreID", True))

        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub

    Private Sub ItemBind()
        ' ItemBind runs on every DetailLoad, and adding a second binding to the same property
        ' raises an exception. A bound txtItemID therefore means the setup has already been done.
        If (txtItemID.DataBindings.Count > 0) Then Return
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DetailLoad(Optional ByVal isTemp As Boolean = False)
        ' Detail loading is skipped until the form is shown; isTemp is passed through unchanged to
        ' ItemLoad.
        If (Not IsShowed) Then Return
        List.ItemLoad(isTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
    End Sub

    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            ' The action bar gets the save status, the menu ID as the transaction ID, and the
            ' current record's row ID, branch and date before ActionBarGet reads them.
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    Private Sub SetAutoID()
        ' The next number depends on the menu, the document date, the iData value and the branch,
        ' with a blank bank account and object.
        Dim transCode As New AD_clsTransCode
        With transCode
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""
            .GetNextID()
        End With
        txtDocumentID.Text = (transCode.NextID)
        ' ListWrite pushes the new number from the text box back into the list data.
        List.ListWrite()
    End Sub

    ''' <summary>
    ''' With _Step = 1 only the header combos are checked. Any other value also validates the memo,
    ''' the detail rows and the document number.
    ''' </summary>
    Private Function BefSave(Optional ByVal _Step As Byte = 0) As Boolean
        JS_ErrorPro.Clear()
        BefSave = False
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, is used so all three validations run and every empty combo shows its
        ' error together. An empty Then branch means a failed check, and BefSave stays False.
        If JS_ErrorValidate(cmbiData, "") Or
           JS_ErrorValidate(cmbStoreID, "") Or
           JS_ErrorValidate(cmbBranchID, "") Then
        ElseIf (_Step = 1) Then
            BefSave = True
        Else
            ' Moving focus and calling EndCurrentEdit commits any pending edits in the header and
            ' detail bindings, so the checks below see the latest values.
            txtMemo2.Focus()
            BindingContext(List.ListData).EndCurrentEdit()
            BindingContext(List.ItemData).EndCurrentEdit()
            If JS_ErrorValidate(txtMemo1, "") Then
            ElseIf (Not IsCheckDetail()) Then
            Else
                ' A number is generated only when the field is blank. Because this happens before
                ' the validation and duplicate check, a generated number is checked too.
                If (txtDocumentID.Text).Equals("") Then SetAutoID()
                If JS_ErrorValidate(txtDocumentID, "") Then
                ElseIf List.ListExists() Then
                    JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                    JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                Else
                    BefSave = True
                End If
            End If
        End If
        ' Every failed path ends here, so the ErrorSave alert appears once for any failure.
        If (Not BefSave) Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function

    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvItem.ErrorReset()
        ' With no detail rows, a message in two languages goes to the action bar and the check
        ' fails before any row is examined.
        If (dgvItem.RowCount <= 0) Then
            JS_Msg.Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
            JS_Msg.Msg2 = "Please input detail data"
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        ' AcceptChanges removes deleted rows from the table, so the loop below does not read
        ' values from a deleted row, which would throw.
        List.ItemData.AcceptChanges()
        With List.ItemData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                ' A blank ItemID is allowed only at the table index equal to the grid's row count
                ' minus one, which is the trailing empty row. With 3 grid rows, a blank item at
                ' index 2 is skipped, but a blank one at index 0 is flagged.
                If (.Rows(i)("ItemID").Equals("") AndAlso i = dgvItem.RowCount - 1) Then Continue For

                If (.Rows(i)("ItemID").Equals("")) Then
                    .Rows(i).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                    ' A column that gets an error is made visible so the error icon can be seen.
                    dgvItem.Columns("ItemID").Visible = True
                End If
                If (.Rows(i)("IvmAcctID").Equals("")) Then
                    .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("IvmAcctID").Visible = True
                End If
                ' Color, size, ABC code and lot number are required only when the row's item flags
                ' call for them; JS_IsNull treats a null cell as an empty one.
                If (CBool(.Rows(i)("IsColor"))) Then
                    If (JS_IsNull(.Rows(i)("ColorID"), "").Equals("")) Then
                        .Rows(i).SetColumnError("ColorID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("ColorID").Visible = True
                    End If
                End If
                If (CBool(.Rows(i)("IsSize"))) Then
                    If (JS_IsNull(.Rows(i)("SizeID"), "").Equals("")) Then
                        .Rows(i).SetColumnError("SizeID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("SizeID").Visible = True
                    End If
                End If
                If (CBool(.Rows(i)("IsAbc"))) Then
                    If (JS_IsNull(.Rows(i)("AbcID"), "").Equals("")) Then
                        .Rows(i).SetColumnError("AbcID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("AbcID").Visible = True
                    End If
                End If
                If (CBool(.Rows(i)("IsLotSeri"))) Then
                    If (JS_IsNull(.Rows(i)("LotNo"), "").Equals("")) Then
                        .Rows(i).SetColumnError("LotNo", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("LotNo").Visible = True
                    End If
                End If
                ' LocalID is required on every row when the selected store's IsLocal is true, no
                ' matter which item the row holds.
                If (CBool(cmbStoreID.GetColumnValue("IsLocal"))) Then
                    If (JS_IsNull(.Rows(i)("LocalID"), "").Equals("")) Then
                        .Rows(i).SetColumnError("LocalID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("LocalID").Visible = True
                    End If
                End If
                ' A row-level message is added so rows with cell errors stand out in the grid.
                If (.Rows(i).HasErrors) Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' The result is False if any row in the table has an error.
            If (.HasErrors) Then IsCheckDetail = False
        End With
    End Function

End Class
