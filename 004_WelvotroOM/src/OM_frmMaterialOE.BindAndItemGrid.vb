' Drives a document entry form: header controls are bound to one shared header source, and the
' detail grid edits the item rows of the selected header. Me_Load reads the transaction settings,
' builds both grids and their lookups, then binds the header fields. While iStatus is 1 or less, a
' change of header row or a switch to the document tab reloads the detail rows and resets the
' buttons. Saving goes through BefSave, which checks the header, then the detail rows through
' IsCheckDetail, then either prepares an automatic number or rejects a duplicate document ID. With
' Option Compare Text, string comparisons made with = ignore case.
Option Compare Text
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports AP = Welvotro.AP
Partial Public Class OM_frmMaterialOE
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Each binding has formatting enabled, and every one points at List.ListBind, so moving its
    ''' position refreshes all header controls together. Adding a second binding to the same control
    ''' property raises an error, so this must run only once; Me_Load calls it after FindBarLoad.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New System.Windows.Forms.Binding("DateTime", List.ListBind, "DocumentDate", True))
        ' The entry time binds to the Time property, while the document date binds to DateTime.
        Me.cldEntryTime.DataBindings.Add(New System.Windows.Forms.Binding("Time", List.ListBind, "EntryTime", True))
        cmbBranchID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ObjectID", True))
        cmbIEModeID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "IEModeID", True))
        cmbStageID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "StageID", True))
        cmbiData.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "iClosed", True))
        txtMemo1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Memo2", True))
        '--Phiếu xuất hàng
        Me.slkDevTruckID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevTruckID", True))
        Me.txtDevShipper.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevShipper", True))
        Me.txtDevReceiver.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevReceiver", True))
        Me.txtDevDriver.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevDriver", True))
        Me.txtDevAddr.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevAddr", True))
        Me.txtDevTel.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevTel", True))
        Me.txtDevWeigh.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevWeigh", True))
        Me.txtInvSeri.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "InvSeri", True))
        Me.txtInvNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "InvNo", True))
    End Sub

    ''' <summary>
    ''' Reloads the header rows with the given filter, then reattaches the list grid and the action
    ''' bar so both follow the newly loaded rows.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Both buttons start disabled and are enabled according to iStatus. At 1, btnAutoID needs the
    ''' current row's iClosed to be 0 and an IsEdit right on the branch, and btnWeigh needs IsAdd or
    ''' IsEdit. At 2, btnAutoID is always on. At 3 or any other value, both stay off.
    ''' </summary>
    Private Sub LockControl()
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False
        '
        Select Case iStatus
            Case 1
                Dim dr As DataRow = List.ListPosition
                btnAutoID.Enabled = dr.Item("iClosed") = 0 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0)
                '2025/05/12: Bỏ Disabled btnWeigh: Cho phép sửa ngày và số giấy khi đã xuất hóa đơn.
                btnWeigh.Enabled = cmbBranchID.GetColumnValue("IsAdd", 0) OrElse cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                btnAutoID.Enabled = True
            Case 3
        End Select
    End Sub
    ''' <summary>
    ''' Selecting pageDoc first can raise tabList_SelectedPageChanged, which reloads the detail rows
    ''' while iStatus is 1 or less. Info then gets the status, menu ID, row key, branch and date
    ''' before ActionBarGet reads them.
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
    ''' The code request is built from the current header values, with an empty bank account. With
    ''' True, the next number goes into txtDocumentID and BindWrite pushes it into the bound row.
    ''' With False, GetFixedID runs and the code object is handed to List.Code without touching the
    ''' text box.
    ''' </summary>
    Private Sub SetAutoID(isGetID As Boolean)
        Dim CodeInfo As New Welvotro.AP.AD_clsTransCode
        With CodeInfo
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            If isGetID Then
                .GetNextID()
                txtDocumentID.Text = CodeInfo.NextID
                List.BindWrite()
            Else
                .GetFixedID()
                List.Code = CodeInfo
            End If
        End With
    End Sub
    ''' <summary>
    ''' The error marks are cleared and the header values are written into List before any check, so
    ''' the checks see the current input. JS_ErrorValidate returns True on failure. Because Or is
    ''' used instead of OrElse, all four header controls are checked and each gets its own mark.
    ''' Step 1 stops after these header checks, and later steps go on to the memo, the detail rows
    ''' and the document ID.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        Dim Flag As Boolean = False
        '--Data Validating
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.BindWrite()
        List.iSave = iStatus
        If Not (Libs.JS_Funs.JS_ErrorValidate(cmbiData, "") Or
            Libs.JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or
            Libs.JS_Funs.JS_ErrorValidate(cmbIEModeID, "") Or
            Libs.JS_Funs.JS_ErrorValidate(slkObjectID, "")) Then
            If _Step = 1 Then
                Flag = True
            Else
                txtMemo2.Focus()
                If Not Libs.JS_Funs.JS_ErrorValidate(txtMemo1, "") AndAlso IsCheckDetail() Then
                    ' With auto-numbering at status 2, the document ID is neither required nor
                    ' checked for duplicates, and SetAutoID(False) prepares the fixed code
                    ' instead. Otherwise the ID must be filled in and List.ListExists must return
                    ' False.
                    If List.Trans.IsAuto AndAlso iStatus = 2 Then
                        SetAutoID(False)
                        Flag = True
                    ElseIf Not Libs.JS_Funs.JS_ErrorValidate(txtDocumentID, "") Then
                        If List.ListExists() Then
                            Libs.JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                            Libs.JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                        Else
                            Flag = True
                        End If
                    End If
                End If
            End If
        End If
        ' Every failure path ends here, so the user sees one shared alert, plus whichever field
        ' marks were set.
        If Not Flag Then AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return Flag
    End Function
    ''' <summary>
    ''' The layout key is the menu ID with "D" appended, so the detail grid's layout is kept apart
    ''' from the list grid's. The lookups are filtered by type: accounts with iAccount 0 or 5, first
    ''' stores with iStore 0, 1, 6, 7 or 8, and second stores with iStore 2 only.
    ''' </summary>
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim layout As New Libs.JS_GridLayout
        With layout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .MenuID = "MFM"
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.MultiSelect = True
            .OptionsCustomization.AllowSort = False
            ' IdentityID is shown only when the IsStoredSS setup flag is on.
            .Columns("IdentityID").Visible = AP.AP_Shared.SetupIM.IsStoredSS
        End With
        '--Account
        Dim cboAcct As New CL.CL_cmbAccountList
        With cboAcct
            .ComboX = TryCast(dgvItem.Columns("IvmAcctID").ColumnEdit, Libs.JS_ComboX)
            .DataSet(Libs.JS_Data.JS_Linq2Table(Libs.JS_Common.JS_dtAcct.AsEnumerable().Where(Function(row) {0, 5}.Contains(row.Field(Of Byte)("iAccount"))).[Select](Function(row) row), Libs.JS_Common.JS_dtAcct))
        End With
        '--StoreID
        Dim cboStore1 As New CL.CL_cmbStoreList
        Dim cboStore2 As New CL.CL_cmbStoreList
        With cboStore1
            .IsAllow = True
            .ComboX = TryCast(dgvItem.Columns("StoreID1").ColumnEdit, Libs.JS_ComboX)
            .DataSet(Libs.JS_Data.JS_Linq2Table(Libs.JS_Common.JS_dtStore.AsEnumerable().Where(Function(row) {0, 1, 6, 7, 8}.Contains(row.Field(Of Byte)("iStore"))).[Select](Function(row) row), Libs.JS_Common.JS_dtStore))
        End With
        With cboStore2
            .IsAllow = True
            .ComboX = TryCast(dgvItem.Columns("StoreID2").ColumnEdit, Libs.JS_ComboX)
            .DataSet(Libs.JS_Data.JS_Linq2Table(Libs.JS_Common.JS_dtStore.AsEnumerable().Where(Function(row) row.Field(Of Byte)("iStore") = 2).[Select](Function(row) row), Libs.JS_Common.JS_dtStore))
        End With
    End Sub
    ''' <summary>
    ''' The binding count on txtItemID guards against repeat calls, because DetailLoad runs on every
    ''' row or tab change. These controls then follow the focused detail row.
    ''' </summary>
    Private Sub ItemBind()
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New System.Windows.Forms.Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    ''' <summary>
    ''' Nothing happens until IsShowed is set. ItemLoad runs before ItemBind and the grid
    ''' assignment, so both attach to the rows just loaded.
    ''' </summary>
    Private Sub DetailLoad(IsTemp As Boolean)
        If Not IsShowed Then Exit Sub
        List.ItemLoad(IsTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
    End Sub

    ''' <summary>
    ''' If there are no rows or the stage fails validation, the check returns False with a bilingual
    ''' message and no row checks run. AcceptChanges ends any pending row edit before the rows are
    ''' read.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Flag As Boolean = True
        dgvItem.ErrorReset()

        If dgvItem.RowCount <= 0 Or Libs.JS_Funs.JS_ErrorValidate(cmbStageID, "") Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            Return False
        End If
        List.ItemData.AcceptChanges()
        With List.ItemData
            ' Each row's old errors are cleared first, so only current problems stay. A column
            ' with a missing value is made visible so its error mark can be seen.
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                '--Lỗi ô rỗng: IvmAcctID, StoreID1, StoreID2, QtyUM1
                If .Rows(i).Item("IvmAcctID").Equals("") Then .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("IvmAcctID").Visible = True
                If .Rows(i).Item("StoreID1").Equals("") Then .Rows(i).SetColumnError("StoreID1", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("StoreID1").Visible = True
                If .Rows(i).Item("StoreID2").Equals("") Then .Rows(i).SetColumnError("StoreID2", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("StoreID2").Visible = True
                If .Rows(i).Item("QtyUM1") <= 0 Then .Rows(i).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.") : dgvItem.Columns("QtyUM1").Visible = True
                '--Lỗi với nhau: QtyUM1*QtyUM2, QtyUM1*QtyUM3 cùng dấu.
                If .Rows(i).Item("QtyUM1") * .Rows(i).Item("QtyUM2") < 0 Then .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.") : .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                If .Rows(i).Item("QtyUM1") * .Rows(i).Item("QtyUM3") < 0 Then .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.") : .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' The table's HasErrors is True if any row got an error above, which fails the whole
            ' check.
            If .HasErrors Then Flag = False
        End With
        Return Flag
    End Function

    ''' <summary>
    ''' Columns are matched by Name. LotNo opens a lot balance picker for this branch, data set and
    ''' item, but only once ItemID and IvmAcctID are filled in. The chosen LotID and LotNo are
    ''' written to the row, and SetFocusedValue refreshes the open editor. Any other column opens a
    ''' remark editor on that column's value.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        Dim drV As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If drV Is Nothing Then Exit Sub
        '
        If dgvItem.FocusedColumn.Name.Equals("LotNo") Then
            If drV.Item("ItemID").Equals("") Then Exit Sub
            If drV.Item("IvmAcctID").Equals("") Then Exit Sub
            Dim childFrm As New AP.AP_frmLotBal
            With childFrm
                .List.IsBal = True
                .List.BranchID = cmbBranchID.Text
                .List.iData = cmbiData.Text
                .List.ItemID = drV.Item("ItemID")
                .ItemName1 = drV.Item("ItemName1")
                .UMID1 = drV.Item("UMID1")
                .UMID2 = drV.Item("UMID2")
                If .ShowDialog Then
                    Dim drSeleted As DataRow = .SelectedRow
                    If drSeleted Is Nothing Then Exit Sub
                    drV.Item("LotID") = drSeleted.Item("LotID")
                    drV.Item("LotNo") = drSeleted.Item("LotNo")
                    dgvItem.SetFocusedValue(drSeleted.Item("LotNo"))
                End If
            End With
        Else
            Dim frmR As New Libs.AP_Remark
            With frmR
                .Remark = drV.Item(dgvItem.FocusedColumn.Name)
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgvItem.SetFocusedValue(.Remark)
                    drV.Item(dgvItem.FocusedColumn.Name) = .Remark
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Recalculation happens only while iStatus is above 1. The IsCalculating flag stops a nested
    ''' call while CalcQty is running. On Error jumps to L0, so any failure still resets the flag,
    ''' and the error is dropped.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim drV As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If drV Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3", "CostUM1", "CostUM2", "CostAmt"
                On Error GoTo L0
                ' A nested call leaves without resetting the flag, because the outer call still
                ' owns it.
                If CalcIM.QtyCalc.IsCalculating Then Exit Sub
                CalcIM.QtyCalc.IsCalculating = True
                CalcIM.CalcQty(drV, e.Column.Name)
                dgvItem.UpdateSummary()
L0:             CalcIM.QtyCalc.IsCalculating = False
        End Select
    End Sub

    ''' <summary>
    ''' The sender is taken as the new copied row. RowID is cleared and iLocked is set to 0, so the
    ''' copy counts as a new, unlocked row.
    ''' </summary>
    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied
        Dim SaveRows As DataRow
        SaveRows = TryCast(sender, DataRow)
        '
        With SaveRows
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub

    ''' <summary>
    ''' Just before an editor opens, its lookup is narrowed to the current row. LocalID1 lists
    ''' locations whose StoreID is blank or equals the row's StoreID1. AbcID lists entries whose
    ''' ItemID is blank or equals the row's ItemID.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim drV As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If drV Is Nothing Then Exit Sub
        Select Case dgvItem.FocusedColumn.Name
            Case "LocalID1"
                Dim srX As Libs.JS_SearchX = TryCast(dgvItem.Columns("LocalID1").ColumnEdit, Libs.JS_SearchX)
                srX.Filter = New InOperator("StoreID", New String() {"", drV.Item("StoreID1")})
            Case "AbcID"
                Dim srX As Libs.JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, Libs.JS_SearchX)
                srX.Filter = New InOperator("ItemID", New String() {"", drV.Item("ItemID")})
        End Select
    End Sub

    ''' <summary>
    ''' Thrilldown runs on every activation, not only the first.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Every page of both tab controls is selected from last to first, so each page has been shown
    ''' once and each control ends on page 0.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
        Next
        For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = i
        Next
    End Sub

    ''' <summary>
    ''' The transaction settings are loaded first and shared with List, because SetAutoID and
    ''' BefSave read List.Trans. Grids and combos are built before DataBind attaches the bindings.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        '--Grid
        GridList()
        GridItem()
        '--Combo
        Object_DataLoad()
        Local_DataLoad()
        Abc_DataLoad()
        ComboLoad()
        '--Bindding
        FindBarLoad()
        DataBind()
        '--Show/hide
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' KeyData matches F11 only when no modifier key is held.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case System.Windows.Forms.Keys.F11 : SB_Form("SB")
        End Select
    End Sub

    ''' <summary>
    ''' This fires when the bound row key changes, that is, when the header row moves. Details
    ''' reload and buttons reset only while iStatus is 1 or less and the document page is showing.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad(False)
        LockControl()
    End Sub

    ''' <summary>
    ''' On the list page, the grid filter is active only while iStatus is 1 or less. On the document
    ''' page, the filter is turned off and, when not editing, the details reload to match the row
    ''' picked on the list.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
                LockControl()
        End Select
    End Sub
End Class
