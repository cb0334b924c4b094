' Maintains master documents and their item detail lines. One tab holds a searchable list of
' documents, and another holds the selected document with its detail grid. iStatus carries the
' form's state: 0 for an empty list, 1 for browsing, 2 for adding and 3 for editing. The action
' bar handlers set it, and StatusChanged turns it into enabled controls and read-only state.
' Master fields are bound to List.ListBind, so moving the list position changes the hidden
' txtMRowID, and its handler reloads the detail rows through DetailLoad. Saving runs BefSave, then
' ItemSave for the details, then ListSave for the master.
Option Compare Text
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs

''' <summary>
''' Option Compare Text makes =, &lt;&gt;, Like and Select Case string tests in this class
''' case-insensitive; String.Equals calls such as the Tag and ItemID checks are not affected.
''' </summary>
Public Class IM_frmMaster
    Inherits JS_Form

    ''' <summary>
    ''' Holds the master list, the detail table and the transaction settings (Trans); every load,
    ''' save, copy and print in this form goes through it.
    ''' </summary>
    Private Property List As New IM_clsMaster
    ''' <summary>
    ''' Quantity converter shared by the detail handlers. Its IsCalculating flag blocks a second
    ''' calculation from starting while one is running, and DetailLoad, CellValueChanged and the
    ''' bulk loops all reset it to False.
    ''' </summary>
    Private Property CalcP As New AP_QtyCalc

    ''' <summary>
    ''' Reused by every CustomDrawCell call; its properties are overwritten for each cell before
    ''' DrawColor runs.
    ''' </summary>
    Private Property iColor As New AP_iColor

    ''' <summary>
    ''' Fills the DepartID cell editor with only the rows of the shared object table flagged
    ''' IsDepartment.
    ''' </summary>
    Private Sub Depart_DataLoad()
        Dim _Obj = TryCast(dgvItem.Columns("DepartID").ColumnEdit, JS_SearchX)
        Dim _Depart As New CL_slkObjectList
        With _Depart
            .SearchX = _Obj
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsDepartment") Select row), JS_Common.JS_dtObject))
        End With

        ' The handler is attached only while IsShowed is False, i.e. during Load. When AftRefresh
        ' later reruns this method, IsShowed is True, so no second handler is added and the list
        ' is not rebuilt twice per refresh.
        If Not IsShowed Then
            AddHandler _Obj.AftRefresh, AddressOf Depart_DataLoad
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as Depart_DataLoad, keeping only rows flagged IsEmployee for the StaffID
    ''' editor.
    ''' </summary>
    Private Sub Staff_DataLoad()
        Dim _Obj = TryCast(dgvItem.Columns("StaffID").ColumnEdit, JS_SearchX)
        Dim _Staff As New CL_slkObjectList
        With _Staff
            .SearchX = _Obj
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsEmployee") Select row), JS_Common.JS_dtObject))
        End With

        If Not IsShowed Then
            AddHandler _Obj.AftRefresh, AddressOf Staff_DataLoad
        End If
    End Sub
    ''' <summary>
    ''' Keeps only item rows whose iItem byte is greater than 0; an item with iItem 0 cannot be
    ''' picked in the ItemID cell.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim _Obj = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim _Item As New CL_slkItemList
        With _Item
            .SearchX = _Obj
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtItem Where row.Field(Of Byte)("iItem") > 0 Select row), JS_Common.JS_dtItem))
        End With

        If Not IsShowed Then
            AddHandler _Obj.AftRefresh, AddressOf Item_DataLoad
        End If
    End Sub
    ''' <summary>
    ''' The editor gets a Copy of the shared colour table rather than the shared table itself;
    ''' Size_DataLoad below does the same.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim _Obj = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim _ItemColor As New CL_slkItemColor
        With _ItemColor
            .SearchX = _Obj
            .DataSet(JS_Common.JS_dtColor.Copy)
        End With

        If Not IsShowed Then
            AddHandler _Obj.AftRefresh, AddressOf Color_DataLoad
        End If
    End Sub
    Private Sub Size_DataLoad()
        Dim _Obj = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim _ItemSize As New CL_slkItemSize
        With _ItemSize
            .SearchX = _Obj
            .DataSet(JS_Common.JS_dtSize.Copy)
        End With

        If Not IsShowed Then
            AddHandler _Obj.AftRefresh, AddressOf Size_DataLoad
        End If
    End Sub

    ''' <summary>
    ''' Lays out the document list grid from the saved layout for this menu and enables checkbox
    ''' selection. CustomButtonClick relies on that selection to print several documents.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim _Grid As New JS_GridLayout()
        With _Grid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .IsCustomSelection = True
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Picks the default filter from List.Trans.iLoad, so Me_Load must set List.Trans before
    ''' calling this. Value 1 gives documents dated today, 2 gives the current period, and any other
    ''' value gives documents with iClosed = 0.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _Find As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With _Find
                    .DataField = "MasterDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
                End With
            Case 2
                With _Find
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                End With
            Case Else
                With _Find
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        ' IsLockNoneFind is set before FindLoad and Find, so the default filter is in place when
        ' the first search runs.
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(_Find)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Runs on every activation. It acts only when MenuAllow.EntryID holds a document number and
    ''' the form is not adding or editing (iStatus above 1).
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        ' The default filter is replaced by a MasterID match on that number.
        Dim _Find As New JS_Find
        With _Find
            .DataField = "MasterID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(_Find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing EntryID makes the next activation skip this search, so the user's own filter is
        ' not overwritten again.
        MenuAllow.EntryID = ""
    End Sub

    Private Sub ComboLoad()
        ' Only unlocked branches are offered for this menu.
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' cmbiApp and cmbiClosed take their codes from the system list filtered by iApp and
        ' iClosed; their TextChanged handlers show the matching CodeName.
        Dim _cmbAppList As New AP_cmbSystemList
        With _cmbAppList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim _cmbClosedList As New AP_cmbSystemList
        With _cmbClosedList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds master fields to List.ListBind once, from Me_Load. After that, changing the list
    ''' position refreshes these controls, including the hidden txtMRowID that drives detail
    ''' reloading.
    ''' </summary>
    Private Sub DataBind()
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtMasterID.DataBindings.Add(New Binding("Text", List.ListBind, "MasterID", True))
        cldMasterDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "MasterDate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        prgIM.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrIM", True))

        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub
    ''' <summary>
    ''' JS_FindBar1_FindClick calls this with the find bar's Where clause. Resetting
    ''' dgcList.DataSource raises dgvList_DataSourceChanged, which sets iStatus to 0 or 1 from the
    ''' new row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Switches to the document page and passes the current state, menu, row id, branch and date to
    ''' the action bar before ActionBarGet. The Bef handlers call it so the bar acts on what is on
    ''' screen.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True

            .Info.iSave = Me.iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldMasterDate.DateTime

            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' With isGetID True, the next number is fetched into txtMasterID at once and pushed into the
    ''' list row with ListWrite (btnAutoID). With False, a fixed-ID code object is handed to
    ''' List.Code and no number is shown (BefSave for auto-numbered new documents).
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim _Code As New AD_clsTransCode
        With _Code
            .TransID = MenuAllow.MenuID
            .EntryDate = cldMasterDate.Text
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""

            If isGetID Then
                .GetNextID()
                txtMasterID.Text = _Code.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = _Code
            End If
        End With
    End Sub
    ''' <summary>
    ''' Validates before saving and returns True only through EndOK. _Step 1 checks only that a
    ''' branch is chosen; any other value runs the full master and detail checks. Each failure jumps
    ''' to EndDo, which shows the ErrorSave alert.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_Common.JS_ErrorPro.Clear()
        ' ListWrite and iSave run before any check, so the list row holds the current control
        ' values even when validation fails.
        List.ListWrite()
        List.iSave = Me.iStatus

        If JS_Funs.JS_ErrorValidate(cmbBranchID) Then GoTo EndDo

        If _Step = 1 Then GoTo EndOK

        ' Moving focus to txtMemo2 and then ending the current edit on both tables commits values
        ' still held in editors. The checks below then read what the user last typed.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.ItemData).EndCurrentEdit()

        If JS_Funs.JS_ErrorValidate(txtMemo1) Then GoTo EndDo
        ' A document with no detail rows is refused; the bilingual message goes to the action bar
        ' instead of the error provider.
        If dgvItem.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            GoTo EndDo
        End If

        If Not IsCheckDetail() Then GoTo EndDo

        ' Auto-numbered documents get their number at save time only when new (iStatus 2). In
        ' every other case the typed number is required and must not already exist.
        If List.Trans.IsAuto And Me.iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_Funs.JS_ErrorValidate(txtMasterID) Then GoTo EndDo
            If List.ListExists Then
                JS_Common.JS_ErrorPro.SetIconAlignment(txtMasterID, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(txtMasterID, "Số chứng từ bị trùng.")
                GoTo EndDo
            End If
        End If

EndOK:
        BefSave = True
EndDo:
        If Not BefSave Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function

    ''' <summary>
    ''' Sets up the detail grid. It uses its own layout key, MenuID plus "P", so its column layout
    ''' is stored apart from the list grid. Machine, spot and store editors get only unlocked or
    ''' allowed entries.
    ''' </summary>
    Private Sub GridP()
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim _Grid As New JS_GridLayout
        With _Grid
            .GridID = MenuAllow.MenuID & "P"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            .Columns("ItemID").MinWidth = 150
        End With

        Dim _cmbMachine = TryCast(dgvItem.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim _MachineList As New EM_slkMachine
        With _MachineList
            .SearchX = _cmbMachine
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _cmbSpot = TryCast(dgvItem.Columns("SpotID").ColumnEdit, JS_ComboX)
        Dim _Spot As New EM_cmbSpot
        With _Spot
            .ComboX = _cmbSpot
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' Stores whose iStore is 0 or 6 and whose IsAlerts is True are the only ones offered in
        ' the StoreID cell.
        Dim _billSReturn As New CL_cmbStoreList
        With _billSReturn
            .IsAllow = True
            .ComboX = TryCast(dgvItem.Columns("StoreID").ColumnEdit, JS_ComboX)
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtStore Where New Integer() {0, 6}.Contains(row.Field(Of Byte)("iStore")) AndAlso row.Field(Of Boolean)("IsAlerts") Select row), JS_Common.JS_dtStore))
        End With
    End Sub

    ''' <summary>
    ''' The early exit keeps these bindings from being added on every DetailLoad. WinForms refuses a
    ''' second binding to the same control property.
    ''' </summary>
    Private Sub ItemBind()
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown, so the tab switching during startup does not
    ''' load details early. isTemp is passed through to List.ItemLoad; ClickSave passes True right
    ''' after ItemSave.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If Not IsShowed Then Exit Sub
        List.ItemLoad(isTemp)

        ItemBind()
        dgcItem.DataSource = List.ItemBind

        ' Clears a flag that an interrupted calculation could have left set, which would otherwise
        ' block quantity recalculation on the new rows.
        CalcP.IsCalculating = False
    End Sub
    ''' <summary>
    ''' Appends a blank detail row only while adding or editing, with no active grid filter, and
    ''' only when the focused row is the last row and already has an ItemID.
    ''' </summary>
    Private Sub DetailAddRow()
        'chỉ add row
        If iStatus <= 1 Then Exit Sub
        If dgvItem.ActiveFilter.Count > 0 Then
            Exit Sub
        End If
        If List.ItemData Is Nothing Then Exit Sub

        ' AcceptChanges commits pending row edits before the checks. UpdateTotalSummary refreshes
        ' the footer totals.
        List.ItemData.AcceptChanges()
        dgvItem.UpdateTotalSummary()
        ' Example: with 3 rows and focus on handle 1, 1 < 2 exits. With focus on handle 2 and
        ' ItemID filled in, a new row is added. An empty grid always gets its first row.
        If dgvItem.RowCount > 0 Then
            If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Exit Sub
            If JS_Funs.JS_IsNull(dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID"), "").Equals("") Then Exit Sub
        End If
        ItemNew()
    End Sub
    Public Sub ItemNew()
        Dim _Row = List.ItemNew()
    End Sub
    ''' <summary>
    ''' Returns False if any detail row with an item lacks a department or staff, or needs the goods
    ''' before the document date. Hidden columns with errors are made visible so the error marks
    ''' show.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvItem.ErrorReset()
        List.ItemData.AcceptChanges()
        For Each _Row As DataRow In List.ItemData.Rows
            With _Row
                .ClearErrors()
                ' Only an ItemID equal to the empty string skips the row; a DBNull ItemID does not
                ' equal "" and is still checked.
                If .Item("ItemID").Equals("") Then Continue For

                If JS_Funs.JS_IsNull(.Item("DepartID"), "").Equals("") Then
                    .SetColumnError("DepartID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("DepartID").Visible = True
                End If
                If JS_Funs.JS_IsNull(.Item("StaffID"), "").Equals("") Then
                    .SetColumnError("StaffID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("StaffID").Visible = True
                End If

                ' DateDiff counts days from the master date to DevDate. With a master date of the
                ' 10th, a DevDate of the 9th gives -1 and is flagged, while the 10th gives 0 and
                ' passes.
                If DateDiff(DateInterval.Day, CDate(cldMasterDate.EditValue), CDate(.Item("DevDate"))) < 0 Then
                    .SetColumnError("DevDate", "Ngày cần sử dụng hàng phải >= Ngày lập kế hoạch.")
                    dgvItem.Columns("DevDate").Visible = True
                End If

                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next

        If List.ItemData.HasErrors Then IsCheckDetail = False
    End Function
    ''' <summary>
    ''' Reacts to cell edits only in add or edit mode. Choosing an item copies its name, units,
    ''' decimal places and factor from the editor's lookup row into the detail row, then may append
    ''' a new blank row.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim _Row = dgvItem.GetDataRow(e.RowHandle)
        If _Row Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ItemID"
                Dim _searchx = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If _searchx Is Nothing Then GoTo ExitDo
                Dim _RowOfCell As Object = _searchx.GetRowByKeyValue(CStr(JS_Funs.JS_IsNull(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name), "")))
                If _RowOfCell Is Nothing Then GoTo ExitDo

                With _Row
                    .Item("ItemName1") = _RowOfCell.Item("ItemName1")
                    .Item("UMID1") = _RowOfCell.Item("UMID1")
                    .Item("UMID2") = _RowOfCell.Item("UMID2")
                    .Item("iDecUM1") = _RowOfCell.Item("iDecUM1")
                    .Item("iDecUM2") = _RowOfCell.Item("iDecUM2")
                    .Item("Factor1") = _RowOfCell.Item("Factor1")
                End With

                DetailAddRow()
            ' Entering either quantity recalculates its pair through CalcP using the QtyUM1/QtyUM2
            ' column names. The flag set here stops a nested call from starting a second
            ' calculation, and any runtime error jumps to ExitDo.
            Case "QtyUM1", "QtyUM2"
                On Error GoTo ExitDo
                With CalcP
                    If .IsCalculating Then GoTo ExitDo
                    .IsCalculating = True
                    .QtyUM1 = "QtyUM1"
                    .QtyUM2 = "QtyUM2"
                    .CalcQty(_Row, e.Column.Name)
                    .IsCalculating = False
                End With
                dgvItem.UpdateSummary()
                DetailAddRow()
            ' The QtyBA pair is converted the same way but does not append a new row.
            Case "QtyBA1", "QtyBA2"
                On Error GoTo ExitDo
                With CalcP
                    If .IsCalculating Then GoTo ExitDo
                    .IsCalculating = True
                    .QtyUM1 = "QtyBA1"
                    .QtyUM2 = "QtyBA2"
                    .CalcQty(_Row, e.Column.Name)
                    .IsCalculating = False
                End With

                dgvItem.UpdateSummary()
        End Select
' Every path ends here, so the flag is released even after an error or a missing lookup row.
ExitDo:
        CalcP.IsCalculating = False
    End Sub
    ''' <summary>
    ''' A copied row gets an empty RowID and iLocked 0, so it behaves as a new, editable line.
    ''' </summary>
    Private Sub dgvItem_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.RowCopied
        With TryCast(sender, DataRow)
            .Item("RowID") = ""
            .Item("iLocked") = 0
            .EndEdit()
        End With
    End Sub
    ''' <summary>
    ''' In add or edit mode a click on an empty grid first requires a valid branch (BefSave step 1)
    ''' before the first row is created.
    ''' </summary>
    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then Exit Sub
        If dgvItem.RowCount <= 0 Then
            If Not BefSave(1) Then Exit Sub
        End If
        DetailAddRow()
    End Sub
    ''' <summary>
    ''' Rows with iLocked greater than 1 cannot be edited in place; values 0 and 1 still open an
    ''' editor.
    ''' </summary>
    Private Sub dgvItem_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dgvItem.ShowingEditor
        Dim _Row = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If _Row Is Nothing Then Exit Sub
        If _Row.Item("iLocked") > 1 Then
            e.Cancel = True
        End If
    End Sub

#Region "Event Handled Main"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    ''' <summary>
    ''' Selects every page of tabList from last to first, and for each of them every page of
    ''' tabCommon and tabDetail, so each ends on page 0. Selecting pageDoc here also runs
    ''' tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i

            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For j As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next
    End Sub
    ''' <summary>
    ''' Order matters: List.Trans must be set before FindBarLoad reads iLoad, and both grids must be
    ''' laid out before the loaders fetch editors from dgvItem's columns. DataBind comes last.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridP()

        Depart_DataLoad()
        Staff_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' The row id box keeps its binding but takes no width; its TextChanged event drives detail
        ' reloading as the list position moves.
        txtMRowID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép " & "(Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub
#End Region

#Region "Event Handled Master"
    ''' <summary>
    ''' Fires when the bound row id changes, which happens on list navigation. Details reload only
    ''' when browsing and on the document page, so add and edit work is not overwritten.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        btnAutoID.Enabled = Me.iStatus = 1 AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0))
        DetailLoad(False)
    End Sub
    ''' <summary>
    ''' Filtering the list is allowed only while browsing. Opening the document page while browsing
    ''' reloads the details of the current row.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
        End Select
    End Sub
    ''' <summary>
    ''' Every reload of the list resets the form to browsing (1) or, with no rows, to empty (0).
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "MasterID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' While browsing, the renumber dialog changes an existing document's number and returns the
    ''' new one in EntryID2. In add or edit mode the branch is validated and the next number is
    ''' fetched directly.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Using _ReID As New AP_frmReID
            With _ReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = ""
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldMasterDate.DateTime
                .EntryID1 = txtMasterID.Text
                .IsAuto = List.Trans.IsAuto

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtMasterID.Text = .EntryID2
                End If
            End With
            End Using
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub
    ''' <summary>
    ''' Header buttons work only while browsing. The "Task" tag opens the task panel; any other tag
    ''' opens the print panel.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub

        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim _Tasks As New AP_clsTasks
                With _Tasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMasterID.Text
                End With
                AP.Func.AP_ShowTaskPanel(_Tasks)
            Case Else
                Dim _Print As New JS_ParaFR
                With _Print
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    ' Printing from the list page with more than one checked row builds a session
                    ' of those rows by MRowID. Otherwise SessionID is empty and the single current
                    ' MRowID is used.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) _
                        AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If

                End With
                AP.Func.AP_ShowEntryPanel(_Print, tabList)
        End Select
    End Sub
    ''' <summary>
    ''' The list filter is turned off so the new row is not hidden. iStatus is set to 2 before
    ''' ListAdd, and the action bar receives the new state afterwards.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then
            DetailLoad(False)
        End If
        SetActionBar()
    End Sub
    ''' <summary>
    ''' A "Deny" tag on the sender cancels the delete. After a successful delete the row leaves the
    ''' binding at its old position, and the position is kept or moved to the new last row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Example: with 5 rows, deleting position 4 leaves 4 rows; 4 < 4 is False, so MoveLast
            ' selects position 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' Moving to another row refreshes details through txtMRowID's handler. With no rows
            ' left, the details are reloaded here instead.
            If iStatus = 0 Then
                DetailLoad(False)
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then
            DetailLoad(False)
        End If
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Editing sets iStatus to 3. When the transaction is not IsApp, the current row's iApp is set
    ''' to 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3

        With List.ListPosition
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Saves details before the master. ItemSave writes the detail rows under a fresh session id,
    ''' DetailLoad(True) reloads them, and any ItemErrors stop the save before ListSave runs. Each
    ''' exit leaves iStatus unchanged, so the user stays in edit mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then
            Exit Sub
        End If

        With List
            .SessionID = JS_Funs.JS_NewID
            If Not .ItemSave() Then Exit Sub
            DetailLoad(True)

            If .ItemErrors Then Exit Sub

            If .ListSave() Then
                iStatus = 1
                .ListEdit()
                ' With iMsg 1 the entry message panel opens for the saved document; 2 and other
                ' values show nothing.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim _Para As New JS_ParaFR
                        With _Para
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_Common.JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP.Func.AP_ShowEntryMsg(_Para, tabList)
                    Case 2
                End Select
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undo for a new document removes its row at the bar's Position and sets iStatus from the
    ''' remaining count. Undo for an edit rejects all pending list changes and returns to browsing.
    ''' Details are reloaded either way.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad(False)
    End Sub
    ''' <summary>
    ''' Applies each status to the controls. The list and find bar are usable only when CanClose,
    ''' and the detail grid is read-only unless adding or editing. Filters and sorting are cleared
    ''' so appended rows stay in order.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()

        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        tabDetail.CustomHeaderButtons(0).Enabled = False

        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            ' New documents allow the MasterID box only when numbering is not automatic;
            ' auto-numbered ones take their number in BefSave.
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                txtMasterID.Enabled = Not List.Trans.IsAuto
                tabDetail.CustomHeaderButtons(0).Enabled = True
                If txtMasterID.Enabled Then
                    txtMasterID.Focus()
                Else
                    cldMasterDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' In edit mode the branch is locked once prgIM shows a value above 0, and the
                ' document number is never editable.
                If CByte(JS_Funs.JS_IsNull(prgIM.EditValue, 0)) > 0 Then cmbBranchID.Enabled = False
                txtMasterID.Enabled = False
                cldMasterDate.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim _Menu = Sender.Tag
        Select Case _Menu
            Case "Copy"
                Copy()
        End Select
    End Sub
    ''' <summary>
    ''' Only the N key is checked; the Copy menu item advertises it as Ctrl+N.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copies the current document as a new one while browsing, if Add is allowed. Every detail
    ''' row's RowID is cleared so the copied lines count as new rows.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()

        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            List.ItemData.Rows(i).Item("RowID") = ""
            List.ItemData.Rows(i).EndEdit()
        Next
    End Sub
#End Region

#Region "Event Handled Detail"
    ''' <summary>
    ''' "Tool" toggles the tools popup over the selected detail page. Its buttons' enabled state is
    ''' set each time it opens: Excel and Multi only while adding or editing, and item balance while
    ''' browsing as well.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.OwnerControl = tabDetail.SelectedTabPage
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    btnExcel.Enabled = iStatus > 1
                    btnItemBal.Enabled = iStatus >= 1
                    btnMulti.Enabled = iStatus > 1
                End If
            ' "IVB" works only in add or edit mode. It saves the current rows under a new session,
            ' rebuilds them with ItemIVB, then recomputes each row's QtyBA pair from QtyBA1.
            Case "IVB"
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageP

                List.SessionID = JS_Funs.JS_NewID
                If Not List.ItemSave() Then Exit Sub
                List.ItemIVB()
                dgcItem.DataSource = List.ItemBind

                With CalcP
                    .QtyUM1 = "QtyBA1"
                    .QtyUM2 = "QtyBA2"
                    For Each _Row As DataRow In List.ItemData.Rows
                        CalcP.CalcQty(_Row, "QtyBA1")
                    Next
                    .IsCalculating = False
                End With

                tabDetail.SelectedTabPage = pageP
        End Select
    End Sub
    ''' <summary>
    ''' While adding or editing, unsaved rows are first written under a new session. While browsing,
    ''' the document's own row id serves as the session.
    ''' </summary>
    Private Sub btnItemBal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnItemBal.Click
        If iStatus > 1 Then
            List.SessionID = JS_Funs.JS_NewID
            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If

        ' The popup is kept from closing while the balance window takes focus, and outer-click
        ' closing is restored afterwards.
        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Requires a valid branch, then imports rows from the Excel template named after the menu plus
    ''' "D.xlsx". Each imported row's QtyUM pair is recomputed from QtyUM1.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExcel.Click

        If Not BefSave(1) Then Exit Sub
        tabDetail.SelectedTabPage = pageP
        flpTools.Options.CloseOnOuterClick = False

        Dim _Import As New AP_ImportExcel
        With _Import
            .Excel = MenuAllow.MenuID & "D.xlsx"
        End With
        If _Import.ShowDialog = DialogResult.OK Then
            On Error GoTo EndDo
            JS_Funs.JS_WaitFormShow()

            List.ItemExcel()
            dgcItem.DataSource = List.ItemBind

            With CalcP
                .QtyUM1 = "QtyUM1"
                .QtyUM2 = "QtyUM2"
                For Each _Row As DataRow In List.ItemData.Rows
                    CalcP.CalcQty(_Row, "QtyUM1")
                Next
                .IsCalculating = False
            End With

            tabDetail.SelectedTabPage = pageP
' Reached both after success and on any runtime error. The wait form is closed in both cases, and
' only a real error shows its description.
EndDo:
            Dim _ErrMsg As String = If(Err.Number <> 0, Err.Description, "")
            JS_Funs.JS_WaitFormClose()
            If _ErrMsg <> "" Then XtraMessageBox.Show(_ErrMsg)
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Adds one detail row for each item picked in the multi-select dialog, then removes rows left
    ''' with a blank ItemID, such as the spare row that DetailAddRow appends.
    ''' </summary>
    Private Sub btnMulti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMulti.Click
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Using _Multi As New AP_frmItemMulti
        With _Multi
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "(IsLocked=0)"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim _List = .SelectedList
                For I As Integer = 0 To _List.Count - 1
                    ItemNew()
                    ' Each pick is set on the row at the last table index, through its grid row
                    ' handle. Setting ItemID fills the item fields through CellValueChanged.
                    dgvItem.SetRowCellValue(dgvItem.GetRowHandle(List.ItemData.Rows.Count - 1), "ItemID", _List(I))
                Next

                JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        End Using
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
