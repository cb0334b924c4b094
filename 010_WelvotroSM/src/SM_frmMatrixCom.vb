' Edits commission-policy records: header fields bound to List.ListBind, and a detail grid
' (dgvItem over List.ItemData) of receiver, customer or customer group, item or item group and
' commission rows. iStatus drives the form: 0 means no records, 1 browsing, 2 adding, 3 editing;
' the action-bar handlers set it, and StatusChanged derives grid locking from it. While browsing,
' moving through the list changes the bound txtMRowID, whose TextChanged reloads the detail rows.
' Saving runs BefSave, then writes the detail rows before the header under a fresh session ID.
' Option Compare Text makes the = and Select Case string tests case-insensitive, but the .Equals
' calls stay exact.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.Libs
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports System.Windows.Forms.ToolBar
Imports DevExpress.XtraBars.Docking2010

Public Class SM_frmMatrixCom
    Inherits JS_Form

    ''' <summary>
    ''' Holds the header list, its binding source and the detail table; _List, used in DataBind, is
    ''' the compiler's backing field of this property and is the same instance.
    ''' </summary>
    Private Property List As New SM_clsMatrixCom

#Region "Load data"
    ''' <summary>
    ''' Fills the ObjectID editor with the customer rows of JS_dtObject only. The editor must be a
    ''' JS_SearchX, or TryCast gives Nothing and the AddHandler line fails. It subscribes itself to
    ''' AftRefresh only while IsShowed is False, so the call from Me_Load registers the reload once.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim zList As New CL.CL_slkObjectList
        With zList
            .SearchX = TryCast(dgvItem.Columns("ObjectID").ColumnEdit, JS_SearchX)
            .DataSet(JS_Linq2Table((From row In JS_dtObject Where row.Field(Of Boolean)("IsCustomer") Select row), JS_dtObject))
        End With
        If Not IsShowed Then
            AddHandler TryCast(dgvItem.Columns("ObjectID").ColumnEdit, JS_SearchX).AftRefresh, AddressOf Object_DataLoad
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the receiver column, but it keeps every object that is not a department,
    ''' customers and non-customers alike.
    ''' </summary>
    Private Sub Rev_DataLoad()
        Dim zList As New CL.CL_slkObjectList
        With zList
            .SearchX = TryCast(dgvItem.Columns("ReceiverID").ColumnEdit, JS_SearchX)
            .DataSet(JS_Linq2Table((From row In JS_dtObject Where Not row.Field(Of Boolean)("IsDepartment") Select row), JS_dtObject))
        End With
        If Not IsShowed Then
            AddHandler TryCast(dgvItem.Columns("ReceiverID").ColumnEdit, JS_SearchX).AftRefresh, AddressOf Rev_DataLoad
        End If
    End Sub
    ''' <summary>
    ''' Each load hands the editor a Copy of the shared table, so the editor's rows are its own and
    ''' not JS_dtItem itself; Color_DataLoad and Size_DataLoad do the same.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim zList As New CL.CL_slkItemList
        With zList
            .SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
            .DataSet(JS_dtItem.Copy)
        End With
        If Not IsShowed Then
            AddHandler TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX).AftRefresh, AddressOf Item_DataLoad
        End If
    End Sub
    Private Sub Color_DataLoad()
        Dim zList As New CL.CL_slkItemColor
        With zList
            .SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
            .DataSet(JS_dtColor.Copy)
        End With
        If Not IsShowed Then
            AddHandler TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX).AftRefresh, AddressOf Color_DataLoad
        End If
    End Sub
    Private Sub Size_DataLoad()
        Dim zList As New CL.CL_slkItemSize
        With zList
            .SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
            .DataSet(JS_dtSize.Copy)
        End With
        If Not IsShowed Then
            AddHandler TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX).AftRefresh, AddressOf Size_DataLoad
        End If
    End Sub
    ''' <summary>
    ''' The list grid uses check-box row selection, and ClickPrint reads those ticked rows. The
    ''' header "select all" box is hidden.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Default search shows policies whose Date2 is today or later and whose iClosed is 0, before
    ''' any saved search for this menu is applied by FindLoad.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim zFind1 As New JS_Find
        Dim zFind2 As New JS_Find
        With zFind1
            .DataField = "Date2"
            .DataFunc = ">="
            .DataValue = Today
        End With
        With zFind2
            .DataField = "iClosed"
            .DataFunc = "="
            .DataValue = 0
        End With
        With JS_FindBar1
            .FindDefaultAdd(zFind1)
            .FindDefaultAdd(zFind2)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Only unlocked branches are offered. The four system combos differ only by the FilterID that
    ''' picks their code list.
    ''' </summary>
    Private Sub ComboLoad()
        Dim zBranch As New CL.AD_cmbBranchList
        With zBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim ziApp As New CL.AP_cmbSystemList
        With ziApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim ziClosed As New CL.AP_cmbSystemList
        With ziClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        Dim zApplyID As New CL.AP_cmbSystemList
        With zApplyID
            .Combo = cmbApplyID
            .FilterID = "ApplyIDC"
            .DataLoad()
        End With

        Dim zCalcID As New CL.AP_cmbSystemList
        With zCalcID
            .Combo = cmbCalcID
            .FilterID = "CalcIDC"
            .DataLoad()
        End With

    End Sub
    ''' <summary>
    ''' Every header control binds to the same ListBind, so one change of its Position updates all
    ''' of them together. Formatting is enabled so the dates and numbers convert from the row's
    ''' types.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtMatrixID.DataBindings.Add(New Binding("Text", List.ListBind, "MatrixID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbApplyID.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyID", True))
        cmbCalcID.DataBindings.Add(New Binding("Text", List.ListBind, "CalcID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", _List.ListBind, "iClosed", True))
        nudiDec.DataBindings.Add(New Binding("Value", _List.ListBind, "iDec", True))
        nudiBaseAmt.DataBindings.Add(New Binding("Value", _List.ListBind, "iBaseAmt", True))
    End Sub
#End Region

#Region "Process Data Main"
    ''' <summary>
    ''' Reloads the header rows for the given WHERE text and points both the list grid and the
    ''' action bar at the reloaded binding source.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Runs before Delete, Edit and Save. It shows the document page and passes the action bar the
    ''' current status, menu, record key, branch and document date, which ActionBarGet then uses.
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
            .Info.DocumentDate = cldDate1.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' _Step 1 checks only the header and is used before the first detail row exists. Any other
    ''' value also commits pending edits and checks the detail and the duplicate code. ListWrite and
    ''' iSave are set before any check, so they run even when validation fails.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' Or, not OrElse, so every one of the five validations runs and each empty field gets its
        ' error mark in one pass, not just the first.
        If JS_ErrorValidate(cmbBranchID, "") _
            Or JS_ErrorValidate(cmbApplyID, "") _
            Or JS_ErrorValidate(cmbCalcID, "") _
            Or JS_ErrorValidate(txtMatrixID, "") _
        Or JS_ErrorValidate(txtMemo1, "") Then Return False
        ' The day difference is negative only when Date2 falls before Date1. Example: Date1 on the
        ' 10th and Date2 on the 9th gives -1 and is rejected; the same day gives 0 and passes.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            Return False
        End If
        If _Step = 1 Then Return True
        ' Moving focus off the grid and the header editors, then ending the current edit on both
        ' binding managers, pushes any half-typed value into the DataTables before IsCheckDetail
        ' and ListExists read them.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.ItemData).EndCurrentEdit()

        If Not IsCheckDetail() Then Return False
        ' Runs after the detail check, so a duplicate policy code is reported only once the detail
        ' rows pass.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtMatrixID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtMatrixID, "Mã chính sách hoa hồng bị trùng.")
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Detail Data"
    ''' <summary>
    ''' The detail layout is saved under the menu ID plus "I", apart from the list grid's layout.
    ''' The grid itself cannot add or delete rows; new rows come only from ItemAddRow through
    ''' List.ItemNew.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With

        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim zObjGrp As JS_ComboX = TryCast(dgvItem.Columns("ObjGrpID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbObjectGrp
            .ComboX = zObjGrp
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' The item groups exclude locked groups and iItem 3, 4 and 5, the same condition
        ' btnMultiI_Click gives the item picker.
        Dim zItemGrp As JS_ComboX = TryCast(dgvItem.Columns("ItemGrpID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbItemGrp
            .ComboX = zItemGrp
            .Where = " WHERE (IsLocked=0) AND (iItem NOT IN (3,4,5))"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Does nothing before the form is shown. Afterwards it fetches the detail for the current
    ''' header row and rebinds the grid, which discards unsaved detail edits.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.ItemLoad()
        dgcItem.DataSource = List.ItemData
    End Sub
    ''' <summary>
    ''' Appends a blank detail row only in add or edit mode. _Step 1 always appends. Otherwise a row
    ''' is added only when the grid is empty, or when the focused row is the last one and its
    ''' ReceiverID is not empty. Example: 3 rows, focus on handle 2 with receiver "R1" gives a 4th
    ''' row; focus on handle 0 adds nothing. This keeps one blank entry row at the end.
    ''' </summary>
    Private Sub ItemAddRow(Optional _Step As Byte = 0)
        If iStatus <= 1 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' Every existing detail row is marked unchanged before the new row is created.
        List.ItemData.AcceptChanges()
        If _Step = 1 Then
        Else
            If dgvItem.RowCount > 0 Then
                If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
                If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ReceiverID").Equals("") Then Exit Sub
            End If
        End If
        List.ItemNew()
    End Sub
    ''' <summary>
    ''' Marks errors cell by cell on ItemData so the grid can show them, and fails when any row has
    ''' errors. An empty grid instead sends a bilingual message to the action bar.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim zReturn As Boolean = True
        dgvItem.ErrorReset()
        If dgvItem.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ." : .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        List.ItemData.AcceptChanges()
        With List.ItemData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                ' The last row with no receiver is the blank entry row left by ItemAddRow, so it
                ' is skipped and not reported. An empty receiver on any earlier row is an error.
                If .Rows(i)("ReceiverID").Equals("") AndAlso i = .Rows.Count - 1 Then
                    Continue For
                End If

                If .Rows(i)("ReceiverID").Equals("") Then
                    .Rows(i).SetColumnError("ReceiverID", "Anh/Chị phải nhập người nhận hoa hồng.")
                    ' A column that holds an error is made visible again so its mark can be seen,
                    ' even if the user's layout hid it.
                    dgvItem.Columns("ReceiverID").Visible = True
                End If

                ' Customer group and customer are exclusive: one or neither may be filled, not
                ' both.
                If Not .Rows(i)("ObjGrpID").Equals("") AndAlso Not .Rows(i)("ObjectID").Equals("") Then
                    .Rows(i).SetColumnError("ObjGrpID", "Nhóm đối tượng/Mã đối tượng chỉ (nhập 1 trong 2 ô) hoặc (bỏ trống cả 2 ô). Không được nhập cả 2 ô.")
                    .Rows(i).SetColumnError("ObjectID", "Nhóm đối tượng/Mã đối tượng chỉ (nhập 1 trong 2 ô) hoặc (bỏ trống cả 2 ô). Không được nhập cả 2 ô.")
                    dgvItem.Columns("ObjGrpID").Visible = True
                    dgvItem.Columns("ObjectID").Visible = True
                End If

                ' Calc type "C06" applies to all items, so both item columns must be empty. For
                ' any other calc type only "both filled" is rejected, and leaving both empty
                ' passes.
                If cmbCalcID.Text.Equals("C06") Then
                    If Not .Rows(i)("ItemGrpID").Equals("") Then
                        .Rows(i).SetColumnError("ItemGrpID", "Loại chính sách hoa hồng này tính cho tất cả mã hàng -> Ô này không được nhập.")
                        dgvItem.Columns("ItemGrpID").Visible = True
                    End If
                    If Not .Rows(i)("ItemID").Equals("") Then
                        .Rows(i).SetColumnError("ItemID", "Loại chính sách hoa hồng này tính cho tất cả mã hàng -> Ô này không được nhập.")
                        dgvItem.Columns("ItemID").Visible = True
                    End If
                Else
                    If Not .Rows(i)("ItemGrpID").Equals("") AndAlso Not .Rows(i)("ItemID").Equals("") Then
                        .Rows(i).SetColumnError("ItemGrpID", "Nhóm hàng/Mã hàng chỉ (nhập 1 trong 2 ô). Không được nhập cả 2 ô.")
                        .Rows(i).SetColumnError("ItemID", "Nhóm hàng/Mã hàng chỉ (nhập 1 trong 2 ô). Không được nhập cả 2 ô.")
                        dgvItem.Columns("ItemGrpID").Visible = True
                        dgvItem.Columns("ItemID").Visible = True
                    End If
                End If


                ' A zero commission amount or rate is rejected on every row checked.
                If .Rows(i)("SaleCom") = 0 Then
                    .Rows(i).SetColumnError("SaleCom", "Anh/Chị phải nhập Đơn giá/% hoa hồng")
                End If

                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
        End With

        If List.ItemData.HasErrors Then zReturn = False
        Return zReturn
    End Function
    ''' <summary>
    ''' When a receiver, customer or item key is typed, it looks the key up in that column's search
    ''' editor and copies the name into the row. A key with no match leaves the name unchanged. A
    ''' receiver name is taken from the object's ObjectName1, because receivers come from the object
    ''' table.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim zRow As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If zRow Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ReceiverID", "ObjectID", "ItemID"
                Dim zSearch As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If zSearch Is Nothing Then Exit Sub
                Dim zShipDate = zSearch.GetRowByKeyValue(CStr(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)))
                If zShipDate Is Nothing Then Exit Sub
                Select Case e.Column.Name
                    Case "ReceiverID"
                        With zRow
                            .Item("ReceiverName1") = zShipDate.Item("ObjectName1")
                        End With
                        ' Filling a receiver or customer on the last row may append the next blank
                        ' entry row. An item change does not.
                        Call ItemAddRow()
                    Case "ObjectID"
                        With zRow
                            .Item("ObjectName1") = zShipDate.Item("ObjectName1")
                        End With
                        Call ItemAddRow()
                    Case "ItemID"
                        With zRow
                            .Item("ItemName1") = zShipDate.Item("ItemName1")
                        End With
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Each focus change may append the blank entry row, unless dgvItem.MouseMoving is set.
    ''' </summary>
    Private Sub dgvItem_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvItem.FocusedRowChanged
        If dgvItem.MouseMoving Then Exit Sub
        Call ItemAddRow()
    End Sub
    ''' <summary>
    ''' Clicking an empty detail grid while editing creates the first row, but only once the header
    ''' passes the step-1 checks.
    ''' </summary>
    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then Exit Sub
        If dgvItem.RowCount > 0 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        Call ItemAddRow()
    End Sub
#End Region

#Region "Main Events"

    ''' <summary>
    ''' Selects every page of tabList from last to first and, for each one, walks tabCommon and
    ''' tabDetail the same way. All three controls therefore end on page 0 after each page has been
    ''' selected once.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' The transaction settings are fetched before List gets them. The item grid is laid out before
    ''' the lookup loaders read its column editors. The key box gets zero width but stays bound, so
    ''' its TextChanged still fires when the position moves.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        Call GridList()
        Call GridItem()
        Call Object_DataLoad()
        Call Rev_DataLoad()
        Call Item_DataLoad()
        Call Color_DataLoad()
        Call Size_DataLoad()
        Call ComboLoad()
        Call FindBarLoad()
        Call DataBind()
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' While browsing on the document page, a new key means another header row is current, so its
    ''' detail is reloaded. During add or edit the typed detail is kept.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        Call DetailLoad()
    End Sub
    ''' <summary>
    ''' The list filter applies only while browsing on the list page. Opening the document page
    ''' turns it off and, when browsing, loads the current record's detail.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                Call DetailLoad()
        End Select
    End Sub
#End Region

#Region "DevGrid Events"
    ''' <summary>
    ''' Resets the status to browse (1) when rows were loaded, or to 0 when none were.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
#End Region

#Region "Find Event"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "Data Events"
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbApplyID_TextChanged(sender As Object, e As EventArgs) Handles cmbApplyID.TextChanged
        txtApplyName.Text = cmbApplyID.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbCalcID_TextChanged(sender As Object, e As EventArgs) Handles cmbCalcID.TextChanged
        txtCalcName.Text = cmbCalcID.GetColumnValue("CodeName")
    End Sub
#End Region

#Region "Document Events"
    ''' <summary>
    ''' Task and entry panels open only while a saved record is browsed (iStatus exactly 1). Any
    ''' button other than Task opens the entry panel.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim zTask As New AP.AP_clsTasks
                With zTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMatrixID.Text
                End With
                AP.AP_ShowTaskPanel(zTask)
            Case Else
                Dim zPara As New JS_ParaFR
                With zPara
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .SessionID = ""
                End With
                AP.AP_ShowEntryPanel(zPara, tabList)
        End Select
    End Sub
#End Region

#Region "ActionBar Events"
    ''' <summary>
    ''' The list filter is turned off before the new header row is added. DetailLoad then binds the
    ''' detail grid for that new row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        Call DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        Call SetActionBar()
    End Sub
    ''' <summary>
    ''' A sender tagged "Deny" means the delete was refused, so nothing changes. After a successful
    ''' ListDel, the row is removed from the binding and AcceptChanges keeps it from lingering as a
    ''' deleted row. The position stays at the same index or falls back to the last row. Example:
    ''' with 5 rows, deleting index 4 leaves 4 rows, and 4 &lt; 4 fails, so MoveLast goes to index
    ''' 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' When rows remain, the new position changes txtMRowID and its TextChanged reloads the
            ' detail. With none left, the detail is reloaded here.
            If iStatus = 0 Then Call DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        Call SetActionBar()
    End Sub

    ''' <summary>
    ''' The edit is refused the same way when the sender's tag is "Deny". Otherwise the form enters
    ''' edit mode (3), prepares the header row through ListEdit, reloads its detail and puts focus
    ''' on the policy code.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        iStatus = 3
        List.ListEdit()
        Call DetailLoad()
        txtMatrixID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' One row ticked, or the document page shown: the shown policy alone; else the ticked ones.
        Dim sFilter As String = ""
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then sFilter = txtMRowID.Text
        ' ListPrt receives the list grid, the single-record filter and the key column name, and
        ' returns a session ID. ListPrint reads that ID from List, so it must be set first.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, sFilter, "MRowID")
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        Call SetActionBar()
    End Sub
    ''' <summary>
    ''' Detail rows are saved before the header, both under the new session ID. If either save fails
    ''' the form stays in edit mode for correction. On success it returns to browse and reloads the
    ''' saved detail.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            If Not .ListSave() Then Exit Sub
            iStatus = 1
            Call DetailLoad()
        End With
    End Sub
    ''' <summary>
    ''' Undoing an add removes the new row at the current position. Undoing an edit restores the
    ''' header row's original values and re-runs ListEdit. In every case the detail is reloaded,
    ''' which drops unsaved detail rows.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = If(List.ListCount() < 1, 0, 1)
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        Call DetailLoad()
    End Sub
    ''' <summary>
    ''' The list grid and the find bar follow CanClose, and the detail grid is editable only in add
    ''' or edit mode. Clearing the filter and sorting keeps grid row handles in ItemData row order,
    ''' which ItemAddRow and btnMultiI_Click compare against.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 2, 3
                tabList.SelectedTabPage = pageDoc
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Call Copy()
        End Select
    End Sub

    ''' <summary>
    ''' Pressing N here runs the same Copy as the "Copy" menu item added in Me_Load.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Call Copy()
    End Sub

    ''' <summary>
    ''' Needs the Add button enabled and a current record. The page switch happens before iStatus
    ''' becomes 2, so a page change fired by it still loads the source record's detail. No
    ''' DetailLoad follows ListCopy.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()

    End Sub
#End Region

#Region "Tool Bar Events"
    ''' <summary>
    ''' Toggles the tools popup. Its import buttons are enabled only in add or edit mode.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcelI.Enabled = (iStatus > 1)
            btnMultiI.Enabled = (iStatus > 1)
        End If
    End Sub

    ''' <summary>
    ''' The header must pass the step-1 checks first. The popup is kept from closing on outside
    ''' clicks while the dialog is open. The template name is the menu ID plus "I.xlsx".
    ''' </summary>
    Private Sub btnExcelI_Click(sender As Object, e As EventArgs) Handles btnExcelI.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With New AP_ImportExcel
            .Excel = MenuAllow.MenuID & "I.xlsx"
            If .ShowDialog = DialogResult.OK Then
                ' Any error in the import jumps to the label, so the wait form is closed on both
                ' paths. A message appears only when Err.Number is non-zero.
                On Error GoTo json
                JS_WaitFormShow()
                List.ItemExcel()
                dgcItem.DataSource = List.ItemData
                flpTools.HidePopup()
json:           JS_WaitFormClose()
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Opens the multi-item picker, restricted to unlocked items outside iItem 3, 4 and 5.
    ''' </summary>
    Private Sub btnMultiI_Click(sender As Object, e As EventArgs) Handles btnMultiI.Click
        flpTools.Options.CloseOnOuterClick = False
        With New AP.AP_frmItemMulti
            With .List
                .ListID = "CLI"
                .FilterID = "CLI"
                .MenuID = "CLI" : .Except = "(IsLocked=0) AND (iItem NOT IN (3,4,5))"
            End With

            If .ShowDialog = DialogResult.OK Then
                ' A filter typed in the filter row is cleared first, so that the handle below is
                ' the appended row's.
                dgvItem.ActiveFilter.Clear()
                With .SelectedList
                    ' Each picked item forces a new row and writes its ItemID to the last handle.
                    ' That raises CellValueChanged, which fills the item name.
                    For i As Integer = 0 To .Count - 1
                        Call ItemAddRow(1)
                        dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", .Item(i))
                    Next
                End With
                ' After the loop, ItemData is passed to JS_DelRow with the ItemID column and an
                ' empty value.
                JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
