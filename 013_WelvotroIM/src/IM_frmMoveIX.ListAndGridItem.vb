' Code for a document entry form: it builds the document list grid and its filter bar, fills the
' header lookups, binds header controls to the current list row, sets up the detail item grid, and
' checks a document before it is saved. Data flows from FindBarLoad or Thrilldown through the find
' bar into DataFind, which loads List and hands List.ListBind to the list grid and the action bar.
' DataBind and ItemBind tie the controls to List.ListBind and List.ItemBind. BefSave, SetAutoID,
' LockControl and ItemAdd all branch on the shared iStatus (1 edit, 2 add). The lookup loaders
' change their behaviour once IsShowed is True.
Option Compare Text

Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Partial Public Class IM_frmMoveIX
    Inherits JS_Form

#Region " Detail "
    ''' <summary>
    ''' Fills the ItemID column's search editor from the shared item table. Before the form is
    ''' shown, it also subscribes itself to the editor's AftRefresh, so a refresh reloads the list.
    ''' Once IsShowed is True, it returns before subscribing again.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim itemData As New CL_slkItemList
        Dim searchX As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)

        ' Keeps only items whose byte column iItem is greater than zero. The filtered rows are
        ' passed together with the source table to JS_Linq2Table.
        Dim result = From row In JS_dtItem Where row.Field(Of Byte)("iItem") > 0 Select row
        itemData.SearchX = searchX
        itemData.DataSet(JS_Linq2Table(result, JS_dtItem))

        If IsShowed = True Then Exit Sub
        AddHandler searchX.AftRefresh, AddressOf Item_DataLoad
    End Sub

    Private Sub Color_DataLoad()
        Dim itemData As New CL_slkItemColor
        Dim searchX As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)

        itemData.SearchX = searchX
        ' DataTable.Copy gives the editor its own rows, so changes made through the editor do not
        ' touch the shared color table. The size and Abc loaders below follow the same pattern.
        itemData.DataSet(JS_dtColor.Copy)

        If IsShowed = True Then Exit Sub
        AddHandler searchX.AftRefresh, AddressOf Color_DataLoad
    End Sub

    Private Sub Size_DataLoad()
        Dim itemData As New CL_slkItemSize
        Dim searchX As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)

        itemData.SearchX = searchX
        itemData.DataSet(JS_dtSize.Copy)

        If IsShowed = True Then Exit Sub
        AddHandler searchX.AftRefresh, AddressOf Size_DataLoad
    End Sub

    Private Sub Abc_DataLoad()
        Dim itemData As New CL_slkItemAbc
        Dim searchX As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)

        itemData.SearchX = searchX
        itemData.DataSet(JS_dtAbc.Copy)

        If IsShowed = True Then Exit Sub
        AddHandler searchX.AftRefresh, AddressOf Abc_DataLoad
    End Sub

#End Region

#Region " Constructure - Variables "
    ''' <summary>
    ''' Sets up the document list for check-box multi-row selection. It restores the saved layout
    ''' under the menu's ID and auto-hides the filter panel.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim idLayout As New JS_GridLayout
        With idLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect

        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Picks the default filter from List.Trans.iLoad. Value 1 shows documents dated today, and 2
    ''' shows documents whose PeriodID is Like the current period. Any other value shows documents
    ''' with iClosed = 0. The filter is then loaded for this menu and run at once.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim idFind As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                'DocumentDate
                With idFind
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                'PeriodID
                With idFind
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                'Not finish
                With idFind
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(idFind)
            ' Limits every search to rows whose TransID equals this menu's ID.
            .Except = "(G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True

            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Opens straight onto one document when an EntryID was passed in. It does this only while
    ''' iStatus is at most 1, so an add in progress is not replaced.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub 'Thoát ngay.
        If iStatus > 1 Then Exit Sub 'Thoát ngay

        Dim idFind As New JS_Find

        With idFind
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' Clears the default filter so the EntryID match replaces the one added in FindBarLoad
            ' instead of combining with it.
            .FindDefaultClear()
            .FindDefaultAdd(idFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing EntryID makes the jump run only once per request; a later call exits at the
        ' first check.
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Loads every header lookup. The first branch combo uses IsAllow True with iMRP 1 and no extra
    ''' condition. The second branch combo lists only unlocked branches. Import/export modes are
    ''' limited to unlocked ones for this transaction, and trucks to unlocked ones.
    ''' </summary>
    Private Sub ComboLoad()
        Dim Branch As New AD_cmbBranchList
        With Branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = ""
            .DataLoad()
        End With

        Dim branch2 As New AD_cmbBranchList
        With branch2
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID2
            .IsAllow = False
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim ieMode As New CL_slkItemIEmode
        With ieMode
            .Search = slkIEmodeID
            .Where = " WHERE ((I.IsLocked=0) AND (I.TransID='" & MenuAllow.MenuID & "'))"
            .DataLoad()
        End With

        Dim DevTruck As New CL_slkTruckList
        With DevTruck
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        Dim Data As New AP_cmbSystemList
        With Data
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        Dim App As New AP_cmbSystemList
        With App
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim Closed As New AP_cmbSystemList
        With Closed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        With Frw
            .TransID = MenuAllow.MenuID
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Each control is bound with formatting enabled to a field of List.ListBind, so it shows and
    ''' edits the current row of the document list.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbBranchID2.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID2", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        slkObjectID2.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID2", True))
        slkIEmodeID.DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        txtSysID.DataBindings.Add(New Binding("Text", List.ListBind, "SysID", True))
        prgIX.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrIX", True))

        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))

        txtInvSeri.DataBindings.Add(New Binding("Text", List.ListBind, "InvSeri", True))
        txtInvNo.DataBindings.Add(New Binding("Text", List.ListBind, "InvNo", True))

    End Sub

#End Region

#Region " Control Event "
    ''' <summary>
    ''' The grid and the action bar are given the same List.ListBind after ListLoad runs the where
    ''' clause.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Switches to the document tab and copies the current status, menu, row, branch and date into
    ''' the action bar before it computes its actions.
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

#End Region

#Region " JS_Save - Không sửa "

    ''' <summary>
    ''' Issues a document number from the transaction-code settings. With isGetID True, the next
    ''' number goes into txtDocumentID and ListWrite pushes it into the list. Otherwise, the fixed
    ''' code object is stored in List.Code, and BefSave relies on this for auto-numbered adds.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim idTransCode As New AD_clsTransCode

        With idTransCode
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text

            If isGetID = True Then
                .GetNextID()
                txtDocumentID.Text = idTransCode.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = idTransCode
            End If

        End With
    End Sub

    ''' <summary>
    ''' Returns True only when every check in the chain passes. Each empty Then branch is a failed
    ''' validation that leaves the result False. Step 1 checks only data type, branch and object,
    ''' which is what ItemAdd needs. Any other step runs the full chain. A False result raises the
    ''' ErrorSave alert.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_ErrorPro.Clear()
        ' ListWrite runs before the checks, so ListExists and the detail checks see the values
        ' currently typed in the controls.
        List.ListWrite()
        List.iSave = iStatus

        ' VB's Or evaluates both sides, so every validation in the group runs even after an
        ' earlier one fails.
        If JS_ErrorValidate(cmbiData) Or _
            JS_ErrorValidate(cmbBranchID) Or _
            JS_ErrorValidate(slkObjectID) Then

        ElseIf _Step = 1 Then 'Xử lý ở bước mã chứng từ.
            BefSave = True
        Else
            txtMemo2.Focus()

            ' When the setup CZID is HNF, a truck is required, and the delivery tab is brought
            ' forward on failure.
            If AP_Shared.SetupAD.CZID.Equals("HNF") AndAlso JS_ErrorValidate(slkDevTruckID) Then
                'DevTruckID
                tabEntry.SelectedTabPage = pageDev

            ElseIf DateDiff(DateInterval.Day, Today(), cldDocumentDate.DateTime) > 7 Then
                ' Rejects dates more than seven days ahead of today. For example, today plus 8
                ' gives DateDiff 8 and fails, while today plus 7 passes.
                JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")

            ElseIf JS_ErrorValidate(txtMemo1) Or _
            JS_ErrorValidate(cmbBranchID2) Or _
            JS_ErrorValidate(slkIEmodeID) Or _
            JS_ErrorValidate(slkObjectID2) Then

            ElseIf IsCheckDetail() = False Then

            ElseIf List.Trans.IsAuto = True AndAlso iStatus = 2 Then
                'Tự động tạo mã.
                SetAutoID(False)
                ' Auto-numbered new documents skip the empty-ID and duplicate checks below,
                ' because the number comes from SetAutoID(False).
                BefSave = True

            ElseIf JS_ErrorValidate(txtDocumentID) Then

            ElseIf List.ListExists() = True Then
                'Vấn đề trùng mã được xử lý ở đây.
                JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")

            Else
                BefSave = True
            End If
        End If

        If BefSave = False Then AP_ShowAlertPanel("ErrorSave")
    End Function

    ''' <summary>
    ''' Disables both buttons first, so any status not listed, including 3, leaves them off. In edit
    ''' mode, auto ID needs an open row (iClosed = 0) and the branch's IsEdit flag. Weigh needs the
    ''' branch's IsAdd or IsEdit flag. In add mode only auto ID is enabled.
    ''' </summary>
    Private Sub LockControl()
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False

        Select Case iStatus
            Case 1 'Trạng thái sửa
                Dim rowPos As DataRow = List.ListPosition()
                btnAutoID.Enabled = rowPos("iClosed") = 0 AndAlso _
                                    cmbBranchID.GetColumnValue("IsEdit", 0)
                btnWeigh.Enabled = cmbBranchID.GetColumnValue("IsAdd", 0) OrElse _
                                   cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2 'Trạng thái thêm
                btnAutoID.Enabled = True
            Case 3
                'TH 3, ListPos=row = doAdd.ListLast
                'Còn lại giúp user edit cẩn thận hơn.
        End Select
    End Sub
#End Region

#Region " Stored Detail "

    ''' <summary>
    ''' Builds the detail grid with in-place editing and cell multi-selection. Its layout is saved
    ''' under the menu ID plus "D", apart from the list grid's layout. IdentityID follows the
    ''' IsStoredSS setup, and cost columns are hidden in quantity-only mode.
    ''' </summary>
    Private Sub GridItem()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        Dim idLayout As New JS_GridLayout
        With idLayout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvItem
            .Layout()
        End With

        'Grid Event
        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
            .Columns("IdentityID").Visible = AP_Shared.SetupIM.IsStoredSS
            If AP_Shared.DefaultIM.IsOnlyQty Then
                .Columns("CostUM1").Visible = False
                .Columns("CostUM2").Visible = False
                .Columns("CostAmt").Visible = False
            End If
        End With

        'Account
        Dim Account As New CL_cmbAccountList
        With Account
            .ComboX = TryCast(dgvItem.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
            ' Offers only accounts whose iAccount is 0 or 5.
            .DataSet(JS_Linq2Table((From row In JS_dtAcct Where {0, 5}.Contains(row.Field(Of Byte)("iAccount")) Select row), JS_dtAcct))
        End With

        'StoreID
        Dim cmbStore1 As New CL_cmbStoreList
        Dim cmbStore2 As New CL_cmbStoreList

        With cmbStore1
            .IsAllow = True
            .ComboX = TryCast(dgvItem.Columns("StoreID1").ColumnEdit, JS_ComboX)
            ' StoreID1 excludes store types 2, 3, 4 and 9, while StoreID2 offers only type 4. A
            ' type-4 store can therefore appear in StoreID2 only.
            .DataSet(JS_Linq2Table((From row In JS_dtStore Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore")) Select row), JS_dtStore))
        End With

        With cmbStore2
            .IsAllow = True
            .ComboX = TryCast(dgvItem.Columns("StoreID2").ColumnEdit, JS_ComboX)
            .DataSet(JS_Linq2Table((From row In JS_dtStore Where row.Field(Of Byte)("iStore") = 4 Select row), JS_dtStore))
        End With
    End Sub

    Private Sub ItemBind()
        ' Only txtItemID is checked, because all five bindings are always added together.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub 'Không bind lại, khi click find gọi lại sẽ rửng => lỗi.
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    ''' <summary>
    ''' Does nothing until the form is shown. After that, it reloads the items, binds the item
    ''' controls once, and points the detail grid at List.ItemBind.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If IsShowed = False Then Exit Sub
        List.ItemLoad(isTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
    End Sub

    ''' <summary>
    ''' Adds a detail row only in add-like states (iStatus above 1), with no grid filter active,
    ''' detail data present and the header valid.
    ''' </summary>
    Private Sub ItemAdd()
        If iStatus > 1 Then
            If dgvItem.ActiveFilter.Count > 0 Then Exit Sub
            If List.ItemData Is Nothing Then Exit Sub

            If BefSave(1) = False Then Exit Sub 'Lưu xong kiểm tra chứng từ.

            ' AcceptChanges commits the pending row edits in the item table before totals are
            ' recomputed.
            List.ItemData.AcceptChanges()
            dgvItem.UpdateTotalSummary()

            'Kiểm tra mặt hàng sẳn sàng mới cho thao tác thêm.
            If dgvItem.RowCount > 0 Then
                ' For example, with 3 rows and focus on handle 1 (less than 2), the user is still
                ' on an existing row, so no row is added. With focus on handle 2 and an empty
                ' ItemID, the blank last row is reused.
                If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then
                    'CĐ tiếp tục những Row đã có.
                    Exit Sub
                ElseIf dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then
                    'row Disable sẳn sàng nhận thêm mới.
                    Exit Sub
                End If
            End If
            ItemNew()
        End If
    End Sub

#End Region

End Class
