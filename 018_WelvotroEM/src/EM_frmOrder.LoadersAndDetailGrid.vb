' Lookup lists, the record list, the find bar, control bindings, the detail grid and pre-save
' checks for the order form are all set up here. The three grid editors' DataLoad methods, and the
' one that fills both object searches, re-register themselves on their control's AftRefresh while
' IsShowed is false, so a refresh reloads that lookup from the shared JS_dt tables. DataFind loads
' List and points the list grid and action bar at List.ListBind, the same source DataBind ties the
' header controls to, so the focused list row drives the header fields. DetailLoad runs only once
' IsShowed is true, and BefSave gates saving in two stages.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Partial Public Class EM_frmOrder
    Inherits JS_Form

#Region "Private Command"
    ''' <summary>
    ''' Fills the object search with rows flagged as department or vendor and the staff search with
    ''' employee rows, both taken from JS_dtObject. The filtered rows are turned back into a table
    ''' by JS_Linq2Table, which is given the source table.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim sls As New CL_slkObjectList
        With sls
            .Search = slkObjectID
            .DataSet(JS_dtObject.AsEnumerable.Where(Function(row) row.Field(Of Boolean)("IsDepartment") OrElse row.Field(Of Boolean)("IsVendor")).Select(Function(row) row).JS_Linq2Table(JS_dtObject))
            .Search = slkStaffID
            .DataSet(JS_dtObject.AsEnumerable.Where(Function(row) row.Field(Of Boolean)("IsEmployee")).Select(Function(row) row).JS_Linq2Table(JS_dtObject))
        End With
        ' When IsShowed is true the method returns before AddHandler, so handler calls made after
        ' the form is shown do not stack another handler on each refresh.
        If IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, New JS_Search.OnAftRefresh(AddressOf Object_DataLoad)
        AddHandler slkStaffID.AftRefresh, New JS_Search.OnAftRefresh(AddressOf Object_DataLoad)
    End Sub

    Private Sub Item_DataLoad()
        Dim sls As New CL_slkItemList
        Dim slx As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        With sls
            .SearchX = slx
            ' Only items whose iItem byte is 3, 4 or 5 are offered. CInt widens the Byte so
            ' Contains can compare it with the Integer array. For example, iItem 4 is kept and
            ' iItem 2 is dropped.
            .DataSet(JS_dtItem.AsEnumerable.Where(Function(row) {3, 4, 5}.Contains(CInt(row.Field(Of Byte)("iItem")))).Select(Function(row) row).JS_Linq2Table(JS_dtItem))
        End With
        If IsShowed Then Exit Sub
        AddHandler slx.AftRefresh, New JS_SearchX.OnAftRefresh(AddressOf Item_DataLoad)
    End Sub

    Private Sub Color_DataLoad()
        Dim slx As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim sls As New CL_slkItemColor
        With sls
            .SearchX = slx
            ' Copy gives the editor its own DataTable, so anything the search does to its rows
            ' leaves the shared JS_dtColor untouched. Size_DataLoad below follows the same pattern
            ' with JS_dtSize.
            .DataSet(JS_dtColor.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler slx.AftRefresh, New JS_SearchX.OnAftRefresh(AddressOf Color_DataLoad)
    End Sub

    Private Sub Size_DataLoad()
        Dim slx As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim sls As New CL_slkItemSize
        With sls
            .SearchX = slx
            .DataSet(JS_dtSize.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler slx.AftRefresh, New JS_SearchX.OnAftRefresh(AddressOf Size_DataLoad)
    End Sub

    ''' <summary>
    ''' The layout is keyed by MenuID. The detail grid uses MenuID &amp; "D", so the two layouts are
    ''' stored separately.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim D As New JS_GridLayout
        With D
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.IsCustomSelection = True
    End Sub

    Private Sub FindBarLoad()
        Dim dfn As New JS_Find
        ' iLoad picks the default filter. A value of 1 shows orders dated today, 2 shows the
        ' current period, and any other value shows orders whose iClosed is 0.
        Select Case List.Trans.iLoad
            Case 1
                With dfn
                    .DataField = "OrderDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                With dfn
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With dfn
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select
        With JS_FindBar1
            .IsCustomImp = True
            .DockPanel = DockPanel1
            .FindDefaultAdd(dfn)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' When the form is opened with an EntryID, the default filters are replaced by a filter on
    ''' that OrderID and the find runs at once. It is skipped while iStatus is above 1. EntryID is
    ''' cleared afterwards so later calls do nothing.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim dfn As New JS_Find
        With dfn
            .DataField = "OrderID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(dfn)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' The branch combo lists only unlocked branches. The three system-list combos differ only in
    ''' FilterID, which selects the iApp, iClosed or iWorkEM list. The model search is limited to
    ''' unlocked models whose C.IsMaint is 1.
    ''' </summary>
    Private Sub ComboLoad()
        Dim cmo As New AD_cmbBranchList
        With cmo
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmo1 As New AP_cmbSystemList
        With cmo1
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim cmo2 As New AP_cmbSystemList
        With cmo2
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
        Dim cmo3 As New AP_cmbSystemList
        With cmo3
            .Combo = cmbiWork
            .FilterID = "iWorkEM"
            .DataLoad()
        End With
        Dim slp As New EM_slkModel
        With slp
            .Search = slkModelID
            .Where = " WHERE ((M.IsLocked=0) AND (C.IsMaint=1))"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Every binding targets List.ListBind, so the fields follow its current row. WinForms rejects
    ''' a second binding to the same property, so this must run only once per control.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtOrderID.DataBindings.Add(New Binding("Text", List.ListBind, "OrderID", True))
        cldOrderDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "OrderDate", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkModelID.DataBindings.Add(New Binding("Text", List.ListBind, "ModelID", True))
        txtWorkID.DataBindings.Add(New Binding("Text", List.ListBind, "WorkID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiWork.DataBindings.Add(New Binding("Text", List.ListBind, "iWork", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        prgEO.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrEO", True))
    End Sub

    ''' <summary>
    ''' The where text is handed to List.ListLoad. Both the list grid and the action bar are then
    ''' re-pointed at the refreshed ListBind.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Detail, item and machine data are reloaded together and each is assigned to its own grid.
    ''' </summary>
    Private Sub DetailLoad()
        If IsShowed = False Then Exit Sub
        List.DetailLoad()
        List.ItemLoad()
        List.MacLoad()
        dgcDetail.DataSource = List.DetailData
        dgcItem.DataSource = List.ItemData
        dgcMac.DataSource = List.MacData
    End Sub

    ''' <summary>
    ''' Copies the current header values (save state, menu, row id, branch, date) into the action
    ''' bar's Info before ActionBarGet. The document tab is selected first.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldOrderDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' With isGetID True, the next number is fetched for the menu, date and branch, shown in
    ''' txtOrderID and written into List by ListWrite. With False, a fixed ID is requested and the
    ''' whole code object is handed to List.Code instead.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim cod As New AD_clsTransCode
        With cod
            .TransID = MenuAllow.MenuID
            .EntryDate = cldOrderDate.DateTime
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""
            If isGetID = True Then
                .GetNextID()
                txtOrderID.Text = cod.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = cod
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stage 1 (bStep = 1) checks only branch, object and model. Other stages also commit pending
    ''' edits and check memo, work ID, staff, detail, item and machine rows, and the order number.
    ''' Every failure ends at Err_, where BefSave is still False, so the ErrorSave alert is shown.
    ''' </summary>
    Private Function BefSave(ByVal bStep As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        Dim char_IsError As Boolean = False
        ' Or rather than OrElse runs every validation, so each empty field gets its error icon in
        ' a single pass.
        char_IsError = JS_ErrorValidate(cmbBranchID, "")
        char_IsError = char_IsError Or JS_ErrorValidate(slkObjectID, "")
        char_IsError = char_IsError Or JS_ErrorValidate(slkModelID, "")
        If char_IsError Then GoTo Err_
        If bStep = 1 Then GoTo Ok_
        txtMemo2.Focus()
        ' EndCurrentEdit pushes any half-edited row in the header and item data into their tables
        ' before they are validated.
        Me.BindingContext(List.ListData).EndCurrentEdit()
        Me.BindingContext(List.ItemData).EndCurrentEdit()
        If JS_ErrorValidate(txtMemo1, "") Then GoTo Err_
        char_IsError = JS_ErrorValidate(txtMemo1, "")
        char_IsError = char_IsError Or JS_ErrorValidate(txtWorkID, "")
        char_IsError = char_IsError Or JS_ErrorValidate(slkStaffID, "")
        If char_IsError Then GoTo Err_
        If IsCheckDetail() = False Then GoTo Err_
        If IsCheckItem() = False Then GoTo Err_
        If IsCheckMac() = False Then GoTo Err_
        ' In auto-numbering with iStatus 2, the number comes from SetAutoID(False). Otherwise the
        ' typed order number is required and is rejected with a duplicate message if ListExists
        ' finds it.
        If List.Trans.IsAuto = True AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_ErrorValidate(txtOrderID, "") Then GoTo Err_
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtOrderID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtOrderID, "Số chứng từ bị trùng.")
                GoTo Err_
            End If
        End If
Ok_:
        BefSave = True
        Exit Function
Err_:
        If BefSave = False Then AP_ShowAlertPanel("ErrorSave")
    End Function

#End Region
#Region "Detail Grid"
    ''' <summary>
    ''' The detail grid allows in-place editing, adding and deleting rows and multi-cell selection.
    ''' Sorting is off, so rows stay in data order, and DetailAddRow's last-row check depends on
    ''' that order. The ServiceID editor offers only unlocked services.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim D As New JS_GridLayout
        With D
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        Dim slx As JS_SearchX = TryCast(dgvDetail.Columns("ServiceID").ColumnEdit, JS_SearchX)
        Dim sls As New EM_slkService
        With sls
            .SearchX = slx
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' A new detail row is added only when iStatus is above 1, no grid filter is active and
    ''' DetailData exists. AcceptChanges commits the pending row states first, and the totals are
    ''' then refreshed.
    ''' </summary>
    Private Sub DetailAddRow()
        If iStatus <= 1 Then Exit Sub
        If dgvDetail.ActiveFilter.Count > 0 Then Exit Sub
        If List.DetailData Is Nothing Then Exit Sub
        List.DetailData.AcceptChanges()
        dgvDetail.UpdateTotalSummary()
        ' With existing rows, a new row is added only from the last row once its ServiceID is
        ' filled in. For example, with 3 rows, focus on handle 1 exits because 1 < 2. Focus on
        ' handle 2 with a ServiceID set adds a row.
        If dgvDetail.RowCount > 0 Then
            If dgvDetail.FocusedRowHandle < dgvDetail.RowCount - 1 Then Exit Sub
            If dgvDetail.GetRowCellValue(dgvDetail.FocusedRowHandle, "ServiceID").Equals("") Then Exit Sub
        End If
        List.DetailNew()
    End Sub
#End Region
End Class
