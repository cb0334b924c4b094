' Maintains outside price lists: a header with branch, applied-to type, price code, validity dates
' and memos, plus two detail grids, one of items with unit prices and one of vendor objects. A
' late-bound data object held in List loads, adds, copies, deletes and saves the records, and the
' header controls bind to its ListBind. The shared iStatus value drives the form: 0 means no
' records, 1 browsing, 2 adding and 3 editing, and the detail grids accept input only above 1.
' Action bar events move between these states, and BefSave checks header and detail before
' ItemSave, ObjSave and ListSave run in that order.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
' WM_frmNormCost (the material price list) is this screen on its own data class and controls.
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("Welvotro.WM")>

Public Class OM_frmOutsidePrice

#Region "Khai bao bien"

    ''' <summary>
    ''' Typed as Object, so every member used on it (ListBind, ItemData, ListSave and the rest) is
    ''' resolved at run time. A member that does not exist fails only when the line runs, not at
    ''' build time. It is Protected so a derived screen can put its own data class here.
    ''' </summary>
    Protected Property List As Object = New OM_clsOutsidePrice

#End Region

#Region "CustomMethod"

    Private Sub GridList()
        ' The list grid uses checkbox row selection, so several records can be ticked at once. The
        ' layout is loaded under the menu ID.
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Sub FindBarLoad()
        ' Two default filters are set before the saved find settings load. One keeps rows whose
        ' Date2 is today or later, the other keeps rows with iClosed equal to 0.
        Dim _Find0 As New JS_Find
        Dim _Find1 As New JS_Find
        With _Find0
            .DataField = "Date2"
            .DataFunc = ">="
            .DataValue = Today
        End With
        With _Find1
            .DataField = "iClosed"
            .DataFunc = "="
            .DataValue = 0
        End With
        With JS_FindBar1
            .FindDefaultAdd(_Find0)
            .FindDefaultAdd(_Find1)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' The filter panel is auto-hidden once the first search has run, leaving the list visible.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub ComboLoad()

        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' Locked branches are left out of the branch combo.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' Trạng thái xét duyệt
        With New AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        ' trạng thái khóa sổ
        With New AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        ' Đối tượng áp dụng
        With New AP_cmbSystemList
            .Combo = cmbApplyID
            .FilterID = "ApplyID"
            .DataLoad()
        End With

    End Sub

    Protected Overridable Sub DataBind()
        ' Bindding Textboxs
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtPriceID.DataBindings.Add(New Binding("Text", List.ListBind, "PriceID", True))
        'Bindding Dates
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        'Bindding Combos
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbApplyID.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyID", True))
        'Bindding Remarks
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        ' ListBind System
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        ' _List is the backing field of the auto-property List and refers to the same object.
        cmbiClosed.DataBindings.Add(New Binding("Text", _List.ListBind, "iClosed", True))
    End Sub

    ' Truy van du lieu
    Private Sub DataFind(ByVal where As String)
        ' The where text comes from the find bar. The new binding source is given to both the list
        ' grid and the action bar, so their record positions stay in step.
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub SetActionBar()
        ' The document page is selected first. Then the current status, record ID, branch and
        ' document date are copied into the action bar's Info before ActionBarGet, so the bar
        ' evaluates the record now shown. Each *Bef handler calls this before its action.
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1 ' Kiểm tra phân quyền 
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDate1.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' _Step 1 checks only the header and is used before the first detail row may be entered. Any
    ''' other value also commits pending grid edits and checks the detail rows. Any failure shows
    ''' the ErrorSave alert and returns False.
    ''' </summary>
    Protected Function BefSave(_Step As Byte) As Boolean
        BefSave = False
        JS_Common.JS_ErrorPro.Clear()
        ' The header fields are written into the data object and the current status passed on
        ' before validation, so the later saves see the edited values.
        List.ListWrite()
        List.iSave = iStatus
        ' Or, unlike OrElse, evaluates all four calls, so every empty required control gets its
        ' error mark in one pass rather than only the first one found.
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or
           JS_Funs.JS_ErrorValidate(cmbApplyID, "") Or
           JS_Funs.JS_ErrorValidate(txtPriceID, "") Or
           JS_Funs.JS_ErrorValidate(txtMemo1, "") Then
        Else
            ' A negative day difference means the end date is earlier than the start date. For
            ' example, a start on the 10th and an end on the 5th gives -5 and puts the error on
            ' cldDate1.
            If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
                JS_Common.JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            Else
                If _Step = 1 Then
                    BefSave = True
                Else
                    ' Focus leaves the grids before EndCurrentEdit, so a value still in an open
                    ' cell editor is posted to its row before the three tables are committed and
                    ' checked.
                    txtMemo2.Focus()
                    BindingContext(List.ListData).EndCurrentEdit()
                    BindingContext(List.ItemData).EndCurrentEdit()
                    BindingContext(List.ObjData).EndCurrentEdit()
                    BefSave = IsCheckDetail()
                End If
            End If
        End If
        If BefSave = False Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function

#Region "Detail - Danh sach mat hang"
    ' Danh sach mat hang

    Protected Overridable Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' The suffixes "I" here and "O" for the object grid keep each detail grid's saved
            ' layout apart from the list grid's layout under the same menu ID.
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With
        ' Cac Thuoc Tinh cua Luoi
        With dgvItem
            .DeliLocked = 1 ' Ngoai te; 'Khach Hang; Mat hang; 'Noi nhap; 
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        ' Load Data vao Combox mat hang
        With New CL_slkItemList
            Dim _SearchX As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
            .SearchX = _SearchX
            ' The item lookup offers only items whose iItem is 7 or 8. Colors, sizes and units
            ' below are each given a copy of the shared table.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtItem Where {7, 8}.Contains(row.Field(Of Byte)("iItem")) Select row), JS_Common.JS_dtItem))
        End With

        ' Load Data vao Combox Mau Sac
        With New CL_slkItemColor
            Dim _SearchX As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
            .SearchX = _SearchX
            .DataSet(JS_Common.JS_dtColor.Copy)
        End With


        ' Load Data vao Combox Size
        With New CL_slkItemSize
            Dim _SearchX As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
            .SearchX = _SearchX
            .DataSet(JS_Common.JS_dtSize.Copy)
        End With

        ' Load Data vao Combox Don vi tinh
        With New CL_cmbItemUM
            Dim _ComboX As JS_ComboX = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
            .ComboX = _ComboX
            .DataSet(JS_Common.JS_dtUnit.Copy)
        End With
    End Sub

    Private Sub DetailLoad()
        ' Nothing loads while IsShowed is False. Otherwise List.DetailLoad fills both detail
        ' tables for the current header, and the grids are rebound to the results.
        If IsShowed = False Then Exit Sub
        ' Lay du lieu vao bang chi tiet
        List.DetailLoad()

        dgcItem.DataSource = List.ItemData
        dgcObj.DataSource = List.ObjData

    End Sub

    ''' <summary>
    ''' Appends a blank item row only while adding or editing. With _Step 0 a row is added only when
    ''' the focused row is the last one and already has an ItemID, so at most one empty trailing row
    ''' exists. For example, with 3 rows, focus on handle 2 and ItemID "A", a fourth row is added.
    ''' _Step 1 skips that check.
    ''' </summary>
    Protected Sub ItemAddRow(Optional _Step As Byte = 0)
        If iStatus <= 1 Then
            Exit Sub
        End If
        If List.ItemData Is Nothing Then Exit Sub
        ' Marks all current item rows as unchanged before a new one is created.
        List.ItemData.AcceptChanges()

        If _Step = 1 Then
            GoTo L_ItemNew
        End If
        ' Kiem tra Dong chot
        If dgvItem.RowCount > 0 Then
            If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
        End If
L_ItemNew:
        List.ItemNew()
    End Sub

    Protected Overridable Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvItem.ErrorReset()
        dgvObj.ErrorReset()
        ' With no rows at all, a message goes to the action bar and the check fails at once.
        If dgvItem.RowCount <= 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            JS_Common.JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        List.ItemData.AcceptChanges()
        With List.ItemData
            ' Kiem tra Chi tiet
            For J = 0 To .Rows.Count - 1
                .Rows(J).ClearErrors()
                If .Rows(J)("ItemID").Equals("") AndAlso J = .Rows.Count - 1 Then
                Else
                    If .Rows(J)("ItemID").Equals("") Then
                        .Rows(J).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("ItemID").Visible = True
                    End If
                    If .Rows(J)("UMID").Equals("") Then
                        .Rows(J).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                        dgvItem.Columns("UMID").Visible = True
                    End If
                    If .Rows(J)("UnitUM") = 0 Then
                        .Rows(J).SetColumnError("UnitUM", "Anh/Chị phải nhập Giá bán")
                        dgvItem.Columns("UnitUM").Visible = True
                    End If
                    If .Rows(J).HasErrors Then .Rows(J).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            ' The table's HasErrors is true if any row kept an error from the loop above.
            If .HasErrors Then IsCheckDetail = False
        End With
    End Function
#End Region

#Region "Detail - Đối tượng"
    ' Danh sach Doi tuong

    Private Sub GridObj()
        dgcObj.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "O"
            .GridView = dgvObj
            .Layout()
        End With
        ' Cac Thuoc Tinh cua Luoi
        With dgvObj
            .DeliLocked = 1 ' Ngoai te; 'Khach Hang; Mat hang; 'Noi nhap; 
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        ' Load Data vao Combox Doi tuong
        With New CL_slkObjectList
            Dim _SearchX As JS_SearchX = TryCast(dgvObj.Columns("ObjectID").ColumnEdit, JS_SearchX)
            .SearchX = _SearchX
            ' The object lookup lists only rows whose IsVendor is true.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsVendor") Select row), JS_Common.JS_dtObject))
        End With
    End Sub

    Private Sub ObjAddRow()
        If iStatus <= 1 Then
            Exit Sub
        End If
        If List.ObjData Is Nothing Then Exit Sub
        ' Kiem tra Dong chot
        List.ObjData.AcceptChanges()
        dgvObj.UpdateTotalSummary()
        If dgvObj.RowCount <= 0 Then
        Else
            If dgvObj.FocusedRowHandle < dgvObj.RowCount - 1 Then Exit Sub
            If dgvObj.GetRowCellValue(dgvObj.FocusedRowHandle, "ObjectID").Equals("") Then Exit Sub
        End If
        List.ObjNew()
    End Sub

#End Region

#End Region

#Region "Event grid"
#Region "detail MAT HANG"
    Protected Overridable Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then
            Exit Sub
        End If
        Dim _DRow As DataRow
        ' Works on the underlying DataRow, so the copied values go straight into the bound table.
        _DRow = dgvItem.GetDataRow(e.RowHandle)
        If _DRow Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ItemID"

                Dim _SearchX As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If _SearchX Is Nothing Then Exit Sub
                ' The chosen ItemID is looked up in the lookup editor's own rows. Its name and its
                ' two units are copied, UMID starts as UMID1, and a new trailing row is offered.
                Dim _Value As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim _Row As Object = _SearchX.GetRowByKeyValue(_Value)
                If _Row Is Nothing Then Exit Sub
                ' Đẩy dữ liệu qua các cột liên quan
                With _DRow
                    .Item("ItemName1") = _Row.Item("ItemName1")
                    ' Đưa thông tin quy đổi
                    .Item("UMID") = _Row.Item("UMID1")
                    .Item("UMID1") = _Row.Item("UMID1")
                    .Item("UMID2") = _Row.Item("UMID2")
                End With
                ItemAddRow()
        End Select
    End Sub
    Private Sub dgvItem_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvItem.FocusedRowChanged
        ' Focus changes while the mouse is moving are ignored, so dragging across rows does not
        ' add rows.
        If dgvItem.MouseMoving Then Exit Sub
        ItemAddRow()
    End Sub
    Private Sub dgvItem_Click(sender As Object, e As System.EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then
            Exit Sub
        End If
        ' Clicking an empty item grid first requires a valid header through BefSave(1) before the
        ' first row is created.
        If dgvItem.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        ItemAddRow()
    End Sub

    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAddRow()
    End Sub

    Private Sub txtMemo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Return
                ' Tab or Enter in the last memo field moves entry into the item grid.
                dgvItem.IsEnterFocus = True

                dgcItem.SetFocus()

        End Select
    End Sub
#End Region

#Region "detail Nhan-2-Tra"

    Private Sub dgvObj_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvObj.CellValueChanged

        If iStatus <= 1 Then
            Exit Sub
        End If
        Dim _DRow As DataRow
        _DRow = dgvObj.GetDataRow(e.RowHandle)
        If _DRow Is Nothing Then Exit Sub
        ' A cell cleared to DBNull is left alone, so no lookup runs for it.
        If _DRow(e.Column.Name) Is DBNull.Value Then Exit Sub

        Select Case e.Column.Name
            Case "ObjectID"
                Dim _SearchX As JS_SearchX = TryCast(dgvObj.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If _SearchX Is Nothing Then Exit Sub
                Dim _Value As String = dgvObj.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim _Row As Object = _SearchX.GetRowByKeyValue(_Value)
                If _Row Is Nothing Then Exit Sub
                With _DRow
                    .Item("ObjectName1") = _Row.Item("ObjectName1")
                End With
                ObjAddRow()
        End Select
    End Sub

    Private Sub dgvObj_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvObj.FocusedRowChanged
        If dgvObj.MouseMoving Then Exit Sub
        ObjAddRow()
    End Sub
    Private Sub dgvObj_Click(sender As Object, e As System.EventArgs) Handles dgvObj.Click
        If iStatus <= 1 Then
            Exit Sub
        End If
        ' The click adds a row only when the object grid is empty and the header passes
        ' BefSave(1). Later rows come through ObjAddRow from focus and value changes.
        If dgvObj.RowCount > 0 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        ObjAddRow()
    End Sub

#End Region
#End Region

#Region "Event Form"
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Every page of the outer tab and both inner tabs is selected once. The loops count down,
        ' so index 0 ends selected on each control.
        For I = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = I
            For J = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = J
            Next
            For J = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = J
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            dgcItem.SetFocus()
        End If
    End Sub

    ''' <summary>
    ''' Trans is fetched before it is given to List. The grids are set up before the combos, the
    ''' find bar and the bindings, and the Copy menu item is added last.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        ' Grid
        GridList()
        GridItem()
        GridObj()
        ' Combo
        ComboLoad()
        'FindBar
        FindBarLoad()
        ' Data
        DataBind()
        ' Start
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' The detail is reloaded only while browsing with the document page shown; during add or
        ' edit the current detail is kept.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Dim _Index As String = tabList.SelectedTabPage.Name
        Select Case _Index
            Case pageList.Name
                ' The list filter is active only outside add and edit, and never while the
                ' document page is shown.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A new list data source puts the form in browse mode when there are records, otherwise in
        ' state 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    'find trong bang 
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbApplyID_TextChanged(sender As Object, e As EventArgs) Handles cmbApplyID.TextChanged
        txtApplyName.Text = cmbApplyID.GetColumnValue("CodeName")
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' The task and entry panels open only while browsing a saved record (state 1). The tag
        ' "Task" chooses the task panel, and any other tag opens the entry panel for the current
        ' branch and record.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim _Task As New AP_clsTasks
                With _Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtPriceID.Text
                End With

                AP.Func.AP_ShowTaskPanel(_Task)
            Case Else
                Dim _Para As New JS_ParaFR
                With _Para
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .SessionID = ""
                End With
                AP.Func.AP_ShowEntryPanel(_Para, tabList)
        End Select
    End Sub

#Region "Action Bar events"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
        txtPriceID.Focus()
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    ' Xoa record
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A Tag of "Deny" means the action bar refused the action, so nothing is deleted.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            ' Once List.ListDel succeeds, the row is removed at the position saved before deletion
            ' and the removal committed. The cursor then stays at that index or moves to the last
            ' row. For example, deleting position 4 of 5 leaves 4 rows, 4 >= 4, so MoveLast goes
            ' to index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' When no records remain, the detail is reloaded for the empty state.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    ' Editing
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        ' State 3 opens the header and detail grids for editing through StatusChanged.
        iStatus = 3
        txtPriceID.Focus()
    End Sub

    ' Luu

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub
        With List
            ' One new SessionID is shared by the three saves. The item detail, object detail and
            ' header are saved in that order, and a failed step stops the rest. Only a successful
            ' header save returns to browse mode and reloads the detail.
            .SessionID = JS_Funs.JS_NewID
            ' Luu chi tiet
            If .ItemSave = False Then Exit Sub
            If .ObjSave = False Then Exit Sub
            If .ListSave Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the new row at the current position and falls back to state 1
            ' or 0 depending on what remains. Undoing an edit rejects the table's changes and
            ' calls ListEdit. In both cases the detail is reloaded.
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        flpTools.HidePopup()
        ' The list grid, sorting and the find bar follow CanClose. The detail grids are read-only
        ' unless adding or editing, and their filters and sorting are cleared on each status
        ' change.
        dgcList.Enabled = CanClose
        ' dgcItem
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        ' dgcObj
        With dgvObj
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        JS_FindBar1.Enabled = CanClose
        JS_Common.JS_ErrorPro.Clear()
        Select Case iStatus
            Case 2, 3
                txtPriceID.Focus()
        End Select
    End Sub


    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    'Sao chep
    Private Sub Copy()
        ' Copy needs Add permission and a current record. It switches to add mode, has ListCopy
        ' duplicate the record, and then ends editing on every detail row.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        For J = 0 To List.ItemData.Rows.Count - 1
            List.ItemData.Rows(J).EndEdit()
        Next

        For J = 0 To List.ObjData.Rows.Count - 1
            List.ObjData.Rows(J).EndEdit()
        Next
    End Sub

    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Excel import and multi-item pick are enabled only while adding or editing.
            btnExcel.Enabled = (iStatus > 1)
            btnMulti.Enabled = (iStatus > 1)
        End If
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' The header must be valid before import. Any run-time error jumps to L_ExitImport, where
        ' the wait form is closed and the error shown. The import template file name is the menu
        ' ID followed by "D.xlsx".
        If Not BefSave(1) Then Exit Sub
        ' Outer-click closing is turned off while a dialog is open so the tools popup stays, and
        ' turned back on at the end.
        flpTools.Options.CloseOnOuterClick = False
        With New AP_ImportExcel
            .Excel = MenuAllow.MenuID & "D.xlsx"
            If .ShowDialog = DialogResult.OK Then
                On Error GoTo L_ExitImport

                JS_Funs.JS_WaitFormShow()

                List.ItemExcel()
                dgcItem.DataSource = List.ItemData
                flpTools.HidePopup()
L_ExitImport:
                JS_Funs.JS_WaitFormClose()
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        With New AP_frmItemMulti
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "(IsLocked=0) AND (iItem NOT IN (3,4,5))"

            If .ShowDialog = DialogResult.OK Then
                Dim SelectedList As System.Collections.Generic.List(Of String) = .SelectedList
                ' For each picked item a row is appended unconditionally with ItemAddRow(1), and
                ' its ItemID is set at the index of the table's last row. Setting it raises
                ' CellValueChanged, which fills name and units. Sorting is cleared on status
                ' change, so grid handles follow table order here.
                For J = 0 To SelectedList.Count - 1
                    ItemAddRow(1)
                    dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", SelectedList(J))
                Next
                ' JS_DelRow is then called with ItemID and an empty value, aimed at the blank rows
                ' this loop can leave behind.
                JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
#End Region

End Class
