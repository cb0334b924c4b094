' Windows form for price matrix documents. A list tab shows headers found through the find bar. A
' document tab shows the current header's bound fields and a band grid of item lines with unit and
' price. Everything passes through the single List object: DataFind fills ListBind, the header
' controls and both grids bind to it, and a change of current row updates txtMRowID, whose
' TextChanged reloads the lines. iStatus is 0 for an empty list, 1 for browsing, 2 for adding and
' 3 for editing; the action bar handlers set it. Option Compare Text makes the file's = and Select
' Case string tests case-insensitive.
Option Compare Text
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Funs

Public Class PM_frmPriceMatrix
    ''' <summary>
    ''' Shared data holder for every handler: ListBind and ListData hold the headers, ItemData holds
    ''' the current header's lines, and Trans, SessionID, Code and iSave feed the save calls.
    ''' </summary>
    Private Property List As New PM_clsPriceMatrix

#Region "Cached"
    ''' <summary>
    ''' Binds the vendor lookup and the item, color, size and unit editors of the detail grid to
    ''' cached tables; Me_Load calls it once.
    ''' </summary>
    Private Sub IniCached()
        Object_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()

        UM_DataLoad()
    End Sub

    ''' <summary>
    ''' Gives slkObjectID only the cached objects flagged IsVendor. Before the form is shown the
    ''' method hooks itself to AftRefresh, so a refresh of the lookup re-runs it. Once IsShowed is
    ''' true the hook is skipped, so repeated refreshes never add the handler again.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim Cls As New CL.CL_slkObjectList
        Dim Qry As EnumerableRowCollection(Of DataRow) = From row In JS_dtObject Where row.Field(Of Boolean)("IsVendor") Select row
        With Cls
            .Search = slkObjectID
            .DataSet(JS_Linq2Table(Qry, JS_dtObject))
        End With
        If Me.IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub

    ''' <summary>
    ''' Each column editor gets a Copy of the cached table, so its rows are separate from the shared
    ''' cache and from the other editors; it rehooks itself on refresh the same way as
    ''' Object_DataLoad.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim SearchX As Libs.JS_SearchX = TryCast(dgbItem.Columns("ItemID").ColumnEdit, Libs.JS_SearchX)
        Dim Cls As New CL.CL_slkItemList
        With Cls
            .SearchX = SearchX
            .DataSet(JS_dtItem.Copy)
        End With
        If Me.IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Item_DataLoad
    End Sub
    ''' <summary>
    ''' Same pattern for the ColorID column editor.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim SearchX As Libs.JS_SearchX = TryCast(dgbItem.Columns("ColorID").ColumnEdit, Libs.JS_SearchX)
        Dim Cls As New CL.CL_slkItemColor
        With Cls
            .SearchX = SearchX
            .DataSet(JS_dtColor.Copy)
        End With
        If Me.IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Color_DataLoad
    End Sub
    ''' <summary>
    ''' Same pattern for the SizeID column editor.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim SearchX As Libs.JS_SearchX = TryCast(dgbItem.Columns("SizeID").ColumnEdit, Libs.JS_SearchX)
        Dim Cls As New CL.CL_slkItemSize
        With Cls
            .SearchX = SearchX
            .DataSet(JS_dtSize.Copy)
        End With
        If Me.IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Size_DataLoad
    End Sub

    ''' <summary>
    ''' Unit combo for the UMID column. It registers no refresh handler, so it keeps the table copy
    ''' it got at load.
    ''' </summary>
    Private Sub UM_DataLoad()
        Dim ComboX As Libs.JS_ComboX = TryCast(dgbItem.Columns("UMID").ColumnEdit, Libs.JS_ComboX)
        Dim Cls As New CL.CL_cmbItemUM
        With Cls
            .ComboX = ComboX
            .DataSet(JS_dtUnit.Copy)
        End With
    End Sub

#End Region

#Region "List"

    ''' <summary>
    ''' Applies the list grid layout saved for this menu and turns on checkbox row selection, which
    ''' ClickPrint reads through GetSelectedRows.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        Dim Layout As New Libs.JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Two default conditions, Date2 on or after today and iClosed equal to 0, limit the first
    ''' search to headers still in force and not closed. FindLoad then loads this menu's find
    ''' settings before Find is called.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim findValid As New Libs.JS_Find
        Dim findNotClosed As New Libs.JS_Find

        With findValid
            .DataField = "Date2"
            .DataFunc = ">="
            .DataValue = Today()
        End With
        With findNotClosed
            .DataField = "iClosed"
            .DataFunc = "="
            .DataValue = 0
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(findValid)
            .FindDefaultAdd(findNotClosed)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Fills the header combos: branches with IsLocked=0 for this menu, two system-code lists
    ''' filtered by iApp and iClosed, and the org list from a copy of the cached table.
    ''' </summary>
    Private Sub ComboLoad()
        Dim Cls As New CL.AD_cmbBranchList
        With Cls
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim Cls1 As New CL.AP_cmbSystemList
        With Cls1
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim Cls2 As New CL.AP_cmbSystemList
        With Cls2
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        Dim Cls3 As New CL.CL_cmbForgList
        With Cls3
            .Combo = cmbOrglID
            .DataSet(JS_dtOrgl.Copy)
        End With
    End Sub

    ''' <summary>
    ''' Binds each header control to the current row of List.ListBind with formatting enabled, so
    ''' moving the list position refreshes them all. The order of these Add calls decides which
    ''' controls are already updated when txtMRowID_TextChanged fires.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtMatrixID.DataBindings.Add(New Binding("Text", List.ListBind, "MatrixID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))

        'Memo
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        chkIsBranch.DataBindings.Add(New Binding("Checked", List.ListBind, "IsBranch", True))

        'Default
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        ' _List is the backing field of the auto-implemented List property, so this binds to the
        ' same ListBind as the lines above.
        cmbiClosed.DataBindings.Add(New Binding("Text", _List.ListBind, "iClosed", True))
    End Sub
    ''' <summary>
    ''' Reloads the headers for the find bar's WHERE text and rebinds the list grid and the action
    ''' bar; dgvList_DataSourceChanged then sets iStatus from the row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        Me.dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region

    ''' <summary>
    ''' Switches to the document tab and gives the action bar the status, document ID, branch and
    ''' date before ActionBarGet. The delete, edit and save "Bef" handlers call it.
    ''' </summary>
    Private Sub SetActionBar()
        Me.tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = Me.cldDate1.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Builds a document-number request from menu, date, branch and vendor. With isGetID True
    ''' (AutoID while adding or editing) it puts the next number into txtMatrixID and writes the
    ''' bound values back into List. With False (BefSave for an auto-numbered new document) it takes
    ''' a fixed ID and hands the request to List.Code for the save.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim NewCls As New AP.AD_clsTransCode
        With NewCls
            .TransID = MenuAllow.MenuID
            .EntryDate = CDate(cldDate1.Text)
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            If isGetID Then
                .GetNextID()
                txtMatrixID.Text = .NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = NewCls
            End If
        End With
    End Sub

    ''' <summary>
    ''' Checks that run before a save or before any line input. Step 1 checks only branch and date
    ''' range; the line grid, AutoID, import, item pick and barcode paths use it. Step 0 also checks
    ''' vendor, org, Memo1, at least one line, the line cells and the document number. At the first
    ''' failing group it returns False, after marking controls and showing ErrorSave. ListWrite runs
    ''' first so List carries the current control values.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        BefSave = False
        If JS_ErrorValidate(cmbBranchID, "") Then Exit Function
        ' A Date2 before Date1 gives a negative day count: Date1 on the 10th and Date2 on the 9th
        ' gives -1 and is rejected; equal dates give 0 and pass.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            AP.Func.AP_ShowAlertPanel("ErrorSave")
            Exit Function
        End If
        If _Step = 1 Then
            BefSave = True
            Exit Function
        End If
        txtMemo2.Focus()
        ' Or, not OrElse, makes all three validators run even after one fails.
        If JS_ErrorValidate(slkObjectID, "") Or JS_ErrorValidate(cmbOrglID, "") Or JS_ErrorValidate(txtMemo1, "") Then
            AP.Func.AP_ShowAlertPanel("ErrorSave")
            Exit Function
        End If


        ' A document needs at least one line; the message reaches the user through the action
        ' bar's Msg.
        If dgbItem.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            AP.Func.AP_ShowAlertPanel("ErrorSave")
            Exit Function
        End If

        If Not IsCheckDetail() Then Exit Function

        ' A new document under auto numbering gets its number from SetAutoID(False) here.
        ' Otherwise the typed number is required and must not already exist according to
        ' List.ListExists.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_ErrorValidate(txtMatrixID, "") Then
                AP.Func.AP_ShowAlertPanel("ErrorSave")
                Exit Function
            End If
            If List.ListExists Then
                JS_ErrorPro.SetIconAlignment(txtMatrixID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtMatrixID, "Số chứng từ bị trùng.")
                AP.Func.AP_ShowAlertPanel("ErrorSave")
                Exit Function
            End If
        End If
        BefSave = True
    End Function

#Region "Detail"

    ''' <summary>
    ''' Applies the band layout saved under the menu ID plus "I". It turns on in-place editing,
    ''' adding and deleting rows, per-cell selection and the auto-filter row. CellHintCol1/2 name
    ''' the columns used for cell hints.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        dgcItem.CellHintCol1 = "CellHint"
        dgcItem.CellHintCol2 = "ItemName1"

        Dim Layout As New Libs.JS_BandLayout
        With Layout
            .GridID = MenuAllow.MenuID & "I"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsView.ShowAutoFilterRow = True
        End With
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown, so binding events during Me_Load load no lines.
    ''' Afterwards it reloads the current header's lines into List.ItemData and rebinds the grid.
    ''' </summary>
    Private Sub DetailLoad()
        If Not Me.IsShowed Then Exit Sub
        List.DetailLoad()
        dgcItem.DataSource = List.ItemData
    End Sub

    ''' <summary>
    ''' Appends a blank line while adding or editing, but not under a grid filter or before lines
    ''' exist. Without _Step 1 it adds only when the grid is empty, or when focus is on the last row
    ''' and that row has an ItemID. With 3 rows, focus on handle 2 and ItemID filled, a 4th row is
    ''' added. If that ItemID is empty nothing happens, so only one blank trailing row is kept.
    ''' _Step 1 skips these focus checks.
    ''' </summary>
    Private Sub ItemAddRow(Optional ByVal _Step As Byte = 0)
        If iStatus <= 1 Then Exit Sub
        If dgbItem.ActiveFilter.Count > 0 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub
        ' AcceptChanges commits all pending row states in ItemData: added and edited rows become
        ' Unchanged and deleted rows are dropped.
        List.ItemData.AcceptChanges()

        If _Step = 1 Then
        Else
            If dgbItem.RowCount > 0 Then
                If dgbItem.FocusedRowHandle < dgbItem.RowCount - 1 Then Exit Sub
                If dgbItem.GetRowCellValue(dgbItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
            End If
        End If
        List.ItemNew()
    End Sub

    ''' <summary>
    ''' Marks bad cells with DataRow column errors and makes a hidden column visible when it holds
    ''' one; returns False if any row ends with errors.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgbItem.ErrorReset()

        'Kiểm tra các ô nhập buộc nhập
        List.ItemData.AcceptChanges()
        Dim dt As DataTable = List.ItemData
        For i = 0 To dt.Rows.Count - 1
            dt.Rows(i).ClearErrors()
            ' A row with empty ItemID and zero price is the blank trailing row and is ignored; an
            ' empty ItemID with a price of 5 is still flagged.
            If dt.Rows(i)("ItemID").Equals("") AndAlso dt.Rows(i)("UnitUM") = 0 Then Continue For
            If dt.Rows(i)("ItemID").Equals("") Then
                dt.Rows(i).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                dgbItem.Columns("ItemID").Visible = True
            End If
            If dt.Rows(i)("UMID").Equals("") Then
                dt.Rows(i).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                dgbItem.Columns("UMID").Visible = True
            End If
            ' The unit must equal one of the item's three units copied in by the ItemID handler.
            ' UMID PCS with UMID1 BOX and UMID2 PCS passes; UMID KG with none matching is marked.
            If Not New Object() {dt.Rows(i)("UMID1"), dt.Rows(i)("UMID2"), dt.Rows(i)("UMID3")}.Contains(dt.Rows(i)("UMID")) Then dt.Rows(i).SetColumnError("UMID", "Đvt giá mua phải 1 trong 3 Đvt: " & dt.Rows(i)("UMID1") & "; " & dt.Rows(i)("UMID2") & "; " & dt.Rows(i)("UMID3"))
            If dt.Rows(i)("UnitUM") = 0 Then
                dt.Rows(i).SetColumnError("UnitUM", "Anh/Chị phải nhập Giá bán")
                dgbItem.Columns("UnitUM").Visible = True
            End If
            If dt.Rows(i).HasErrors Then dt.Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If dt.HasErrors Then IsCheckDetail = False
    End Function

    ''' <summary>
    ''' When ItemID changes while adding or editing, the code is looked up in the column's search
    ''' editor. The item name, its default unit and its three alternative units are copied into the
    ''' row, then ItemAddRow may append the next blank row. A DBNull value or an unknown code leaves
    ''' the row unchanged.
    ''' </summary>
    Private Sub dgbItem_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim Dr As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If Dr(e.Column.Name) Is DBNull.Value Then Exit Sub
        Select Case e.Column.Name
            Case "ItemID"
                Dim Slk As Libs.JS_SearchX = TryCast(Me.dgbItem.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If Slk Is Nothing Then Exit Sub
                Dim DrSlk As Object = Slk.GetRowByKeyValue(CStr(dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name)))
                If DrSlk Is Nothing Then Exit Sub
                With Dr
                    .Item("ItemName1") = DrSlk.Item("ItemName1")
                    .Item("UMID") = DrSlk.Item("UMID")
                    .Item("UMID1") = DrSlk.Item("UMID1")
                    .Item("UMID2") = DrSlk.Item("UMID2")
                    .Item("UMID3") = DrSlk.Item("UMID3")
                End With
                ItemAddRow()
        End Select
    End Sub

    ''' <summary>
    ''' A focus change may append a blank row, but not while the grid reports mouse movement.
    ''' </summary>
    Private Sub dgbItem_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgbItem.FocusedRowChanged
        If dgbItem.MouseMoving Then Exit Sub
        ItemAddRow()
    End Sub

    ''' <summary>
    ''' Clicking an empty grid first requires the step-1 checks (branch and dates). The nested If
    ''' runs BefSave only when RowCount is 0.
    ''' </summary>
    Private Sub dgbItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgbItem.Click
        If iStatus <= 1 Then Exit Sub
        If dgbItem.RowCount <= 0 Then If Not BefSave(1) Then Exit Sub
        ItemAddRow()
    End Sub

    ''' <summary>
    ''' A copied row loses its RowID and lock flag so it is stored as a new, editable line.
    ''' </summary>
    Private Sub dgbItem_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgbItem.RowCopied
        Dim Dr As DataRow = TryCast(sender, DataRow)
        With Dr
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub
    ''' <summary>
    ''' Rows with iLocked above 0 cannot be edited. Copy and RowCopied reset iLocked to 0 on
    ''' duplicated lines.
    ''' </summary>
    Private Sub dgbItem_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim Dr As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)
        If Dr Is Nothing Then Exit Sub
        If Dr.Item("iLocked") > 0 Then e.Cancel = True
    End Sub

    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAddRow()
    End Sub

#End Region
    ''' <summary>
    ''' Enter or Tab in the last header memo moves focus into the line grid.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Return, Keys.Tab
                dgbItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

    ''' <summary>
    ''' Selects each page of tabList from last to first, and for each of them every page of
    ''' tabCommon and tabDetail the same way. Each page is activated at least once, and index 0 ends
    ''' up selected in all three.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For I As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = I
            For J As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = J
            Next
            For J As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = J
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F8 moves focus to the line grid.
        If e.KeyCode = Keys.F8 Then dgcItem.SetFocus()
    End Sub

    ''' <summary>
    ''' Loads this menu's transaction settings into the action bar and shares the same Trans with
    ''' List. It then sets up the grids, editors, combos and find bar before binding the header
    ''' controls.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridItem()
        IniCached()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the document-ID box while it stays bound, and its TextChanged follows
        ' the current row.
        txtMRowID.Width = 0

        'Add Menu
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Reacts to a row change while browsing on the document tab. AutoID is enabled only in status
    ''' 1 when the row's branch has IsEdit set, and the lines are reloaded. It does nothing while
    ''' adding or editing.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
        ' current row's branch is looked up.
        Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
        btnAutoID.Enabled = iStatus = 1 AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit"))
        DetailLoad()
    End Sub
    ''' <summary>
    ''' The list filter applies only while browsing. Opening the document tab turns the filter off
    ''' and, when browsing, reloads the lines, because txtMRowID_TextChanged skips reloads while
    ''' another tab is selected.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' 1 when the loaded list has rows, 0 when it is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Shows the CodeName of the chosen code next to the combo; the iClosed handler below does the
    ''' same.
    ''' </summary>
    Private Sub cmbiApp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub slkObjectID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub
    ''' <summary>
    ''' In status 1 it opens the renumber dialog for the saved document and, on OK, puts EntryID2
    ''' into txtMatrixID. In any other status it runs the step-1 checks and fetches the next number
    ''' through SetAutoID(True).
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        Dim Cls As AP.AP_frmReID
        If iStatus = 1 Then
            Cls = New AP.AP_frmReID
            With Cls
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldDate1.DateTime
                .EntryID1 = txtMatrixID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtMatrixID.Text = .EntryID2
                End If
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    ''' <summary>
    ''' Only in status 1: the Task button opens the task panel for the current document, and any
    ''' other header button opens its entry panel.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If Not iStatus = 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim DocTasks As New AP.AP_clsTasks
                With DocTasks
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMatrixID.Text
                End With
                AP.Func.AP_ShowTaskPanel(DocTasks)
            Case Else
                Dim ParaWhere As New Libs.JS_ParaFR
                With ParaWhere
                    .MenuID = MenuAllow.MenuID
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .SessionID = ""
                End With
                AP.Func.AP_ShowEntryPanel(ParaWhere, Me.tabList)
        End Select
    End Sub

#Region "Lưới Action Bar"
    ''' <summary>
    ''' Enters add mode (iStatus 2) with a new header from ListAdd and loads its empty lines before
    ''' the action bar is refreshed.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad()
        SetActionBar()
        txtMatrixID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A sender tagged Deny stops here. After ListDel succeeds the row is removed and the position
    ''' restored. With 5 rows, deleting index 4 leaves 4, so it moves to the last row (index 3);
    ''' deleting index 1 keeps position 1, which now holds the next row. An empty list clears the
    ''' lines through DetailLoad.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If Not List.ListDel() Then Exit Sub
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
        If iStatus = 0 Then DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Enters edit mode (iStatus 3) on the current header and reloads its lines.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        iStatus = 3
        List.ListEdit()
        DetailLoad()
        txtMatrixID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Runs the full BefSave, then sets a fresh session ID. Lines are saved before the header, and
    ''' a failed ItemSave stops before ListSave. Only a successful header save returns to browsing
    ''' and reloads the lines.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim ToDo As String = ""
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then ToDo = txtMRowID.Text
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, ToDo, "MRowID")
        List.ListPrint()
    End Sub

    ''' <summary>
    ''' Undoing an add removes the unsaved header at the current position, and the status follows
    ''' the remaining count. Undoing an edit rejects the header changes and returns to browsing.
    ''' Both reload the lines.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount < 1, 0, 1)
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad()
    End Sub

    ''' <summary>
    ''' Resets errors, popup and AutoID on each status change. The list grid and find bar are
    ''' enabled only when CanClose allows.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        btnAutoID.Enabled = False

        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgbItem
            ' Lines are editable only while adding or editing (iStatus 2 or 3).
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            ' Filters and sorting are cleared on each status change, so ItemAddRow is not blocked
            ' by a filter. The row-index writes in btnMulti_Click and BarScan1_ItemLoad then match
            ' the data-table order.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With


        Select Case iStatus
            Case 1 'Edit Lưới
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2 'Add Phiếu
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' A typed document number is allowed only when the transaction is not
                ' auto-numbered; otherwise focus goes to the date.
                txtMatrixID.Enabled = Not List.Trans.IsAuto
                If txtMatrixID.Enabled Then
                    txtMatrixID.Focus()
                Else
                    cldDate1.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                txtMatrixID.Enabled = Not List.Trans.IsAuto
                If txtMatrixID.Enabled Then
                    txtMatrixID.Focus()
                Else
                    cldDate1.Focus()
                End If
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim Tag As Object = Sender.Tag
        ' The Copy menu item and the N shortcut both start Copy.
        Select Case Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Needs add permission and a current document (iStatus above 0). It switches to add mode,
    ''' copies the header through ListCopy, then clears RowID and iLocked on every line so all lines
    ''' are saved as new and stay editable.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
        For I As Integer = 0 To List.ItemData.Rows.Count - 1
            List.ItemData.Rows(I).Item("RowID") = ""
            List.ItemData.Rows(I).Item("iLocked") = 0
        Next
    End Sub

#End Region

#Region "Tab Detail"

    ''' <summary>
    ''' Toggles the tools popup over the current detail page. When it opens, its three buttons are
    ''' enabled only while adding or editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnGet.Enabled = iStatus > 1
            btnExcel.Enabled = iStatus > 1
            btnMulti.Enabled = iStatus > 1
        End If
    End Sub
    ''' <summary>
    ''' After the step-1 checks, it asks for a source document. Cancel becomes True only on OK, and
    ''' that document's lines are then loaded. Its EntryID is kept as SessionID and in Memo2.
    ''' </summary>
    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        If Not BefSave(1) Then Exit Sub
        Dim Cancel As Boolean = False
        ' Turning off outer-click closing while the dialog is open keeps the tools popup from
        ' closing on clicks in the dialog; it is switched back on afterwards.
        flpTools.Options.CloseOnOuterClick = False
        Dim FrmInherit As New AP.AP_frmItemInherit
        With FrmInherit
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                List.SessionID = .EntryID
                txtMemo2.Text = .EntryID
                Cancel = True
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
        If Cancel Then Inherit_Load(FrmInherit.DataID)
    End Sub

    ''' <summary>
    ''' After the step-1 checks, it imports lines from the workbook named by the menu ID plus
    ''' "I.xlsx" into List.ItemData and rebinds the grid.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If Not Me.BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim NewFrm As New Libs.AP_ImportExcel
        With NewFrm
            .Excel = MenuAllow.MenuID & "I.xlsx"
        End With
        If NewFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' An error during import jumps to L0 so the wait form is still closed and the error is
            ' shown.
            On Error GoTo L0
            JS_WaitFormShow()
            List.ItemExcel()
            dgcItem.DataSource = List.ItemData
            flpTools.HidePopup()
L0:
            JS_WaitFormClose()
            ' On the normal path Err.Number is 0 when L0 is reached, so no message appears.
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            End If
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Opens a multi-item picker for unlocked items. For each pick ItemAddRow(1) appends a row, and
    ''' ItemID is set on the last data-table row through the grid, so the ItemID handler fills in
    ''' name and units. JS_DelRow then runs over ItemData on the ItemID column.
    ''' </summary>
    Private Sub btnMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP.AP_frmItemMulti
        With frm
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "(IsLocked=0)"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                With .SelectedList
                    For I As Integer = 0 To .Count - 1
                        ItemAddRow(1)
                        dgbItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", .Item(I))
                    Next
                End With
                JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Commits pending line states, loads the lines inherited from the chosen document into
    ''' List.ItemData and rebinds the grid behind a wait form.
    ''' </summary>
    Private Sub Inherit_Load(ByVal _DataID As String)
        JS_WaitFormShow()
        List.ItemData.AcceptChanges()
        List.Inherit_Get(_DataID)
        dgcItem.DataSource = List.ItemData
        JS_WaitFormClose()
    End Sub

#End Region

#Region "Tab Common"
    ''' <summary>
    ''' Only while adding or editing and after the step-1 checks. It toggles the barcode popup and,
    ''' when the popup opens, gives the scanner the branch and transaction ID and focuses it.
    ''' </summary>
    Private Sub BarcodeButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        If iStatus <= 1 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        flpBarcode.Options.CloseOnOuterClick = True
        If flpBarcode.IsPopupOpen Then
            flpBarcode.HidePopup()
        Else
            flpBarcode.ShowPopup()
            With BarScan1
                .EnableEntry = False
                .BranchID = cmbBranchID.Text
                .TransID2 = List.Trans.TransID
                .Setfocus()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Each scanned item becomes a new line with its item, color and size. Focus goes to that row,
    ''' and ItemID is set again through the grid so the ItemID handler copies name and units.
    ''' Outer-click closing is off during this, and JS_DelRow runs over the ItemID column
    ''' afterwards.
    ''' </summary>
    Private Sub BarScan1_ItemLoad() Handles BarScan1.ItemLoad
        If BarScan1.ItemID.Equals("") Then Exit Sub
        flpBarcode.Options.CloseOnOuterClick = False
        Dim drDetail As DataRow = List.ItemNew()
        With BarScan1
            drDetail("ItemID") = .ItemID
            drDetail("ColorID") = .ColorID
            drDetail("SizeID") = .SizeID
        End With
        With dgbItem
            Dim RHand As Integer = .GetRowHandle(List.ItemData.Rows.Count - 1)
            .FocusedRowHandle = RHand
            .SetRowCellValue(RHand, "ItemID", BarScan1.ItemID)
            .IsEnterFocus = False
            .HideEditor()
        End With

        JS_DelRow(List.ItemData, "ItemID", "", 4)
        flpBarcode.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
