' Maintains inventory confirmation documents: a find bar loads document headers into the list
' grid, and the focused header's detail lines load into the item grid, both bound through the
' shared List object. The form-level iStatus drives the whole workflow: 0 means an empty list, 1
' browsing, 2 adding and 3 editing. Action bar events move between these states, and StatusChanged
' then locks or unlocks the controls. Detail lines can be pulled from a source document picked
' through IM_frmConfirmGet and then loaded by IV_Load. Saving runs BefSave validation, a temporary
' item save with a reload and checks, and finally the header save. Option Compare Text makes "="
' string comparisons case-insensitive, but the many .Equals calls here still compare exactly.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab.Buttons
Public Class IM_frmConfirm

    ''' <summary>
    ''' Holds the header and detail data plus their binding sources; every load, save, print and
    ''' delete in this form goes through it.
    ''' </summary>
    Private Property List As New IM_clsConfirm
    ''' <summary>
    ''' Shared by the batch calculation button and the cell-change handler, whose IsCalculating flag
    ''' keeps the two from re-entering each other.
    ''' </summary>
    Private Property CalcQty As New IM_Calc
#Region " LOAD DATA LISTS "
    ''' <summary>
    ''' Feeds a copy of the shared object table to the search editor, so filtering in the editor
    ''' leaves the shared table untouched.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim cls As New CL.CL_slkObjectList
        With cls
            .Search = slkObjectID
            .DataSet(JS_dtObject.Copy)
        End With

        ' The refresh handler is attached only while IsShowed is false, during form load. A later
        ' call from AftRefresh with IsShowed set therefore rebinds the data without adding a
        ' second handler.
        If IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub

    Private Sub Abc_DataLoad()
        Dim cls As New CL.CL_slkItemAbc, SearchX As JS_SearchX
        ' The AbcID column's repository editor is cast to JS_SearchX. The same editor instance
        ' serves every row of the item grid.
        SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        With cls
            .SearchX = SearchX
            .DataSet(JS_dtAbc.Copy)
        End With

        ' Same one-time handler attachment as in Object_DataLoad.
        If IsShowed Then Exit Sub
        AddHandler SearchX.AftRefresh, AddressOf Abc_DataLoad
    End Sub
#End Region
#Region " GRID LIST "
    Private Sub GridList()
        With dgcList
            .Dock = DockStyle.Fill
        End With

        ' The list grid's layout is keyed by the menu ID alone. The item grid uses the menu ID
        ' plus "D", so the two layouts are stored separately.
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub FindBarLoad()

        Dim Fnd As New JS_Find
        With Fnd
            ' The default filter depends on the transaction's iLoad. When iLoad is 2 it matches
            ' the current period; for any other value it matches today's entry date.
            Select Case List.Trans.iLoad
                Case 2
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                Case Else
                    .DataField = "EntryDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
            End Select
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(Fnd)
            ' Restricts every search to rows of this menu's transaction. Single quotes are doubled
            ' so the ID cannot break the SQL literal.
            .Except = "(G.TransID='" & Replace(MenuAllow.MenuID, "'", "''") & "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Runs on each activation. It does nothing unless another screen has left an EntryID to open,
    ''' and nothing while a document is being added or edited.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") OrElse iStatus > 1 Then Exit Sub

        Dim Fnd As New JS_Find
        With Fnd
            .DataField = "EntryID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' The default filters are replaced, not added to, so the search returns only the
            ' requested entry.
            .FindDefaultClear()
            .FindDefaultAdd(Fnd)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing the EntryID makes the drill-down run once; later activations fall through at
        ' the first check.
        MenuAllow.EntryID = ""
    End Sub
#End Region

    Private Sub ComboLoad()
        Object_DataLoad()
        Abc_DataLoad()

        Dim _Branch As New CL.AD_cmbBranchList
        With _Branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = ""
            .DataLoad()
        End With

        Dim _Trans As New CL.AD_cmbTransList
        With _Trans
            .Combo = cmbTransIV
            ' Two fixed sets of source transaction codes are offered, chosen only by whether the
            ' menu ID equals "ID".
            If MenuAllow.MenuID.Equals("ID") Then
                .Where = " WHERE (TransID IN ('SI','PT','IA','IE','IT','IX','ME','OE','OT'))"
            Else
                .Where = " WHERE (TransID IN ('PI','ST','IA','II','IT','IN','MI','OI','MF','OF'))"
            End If
            .DataLoad()
        End With

        Dim _Store As New CL.CL_cmbStoreList
        With _Store
            .IsAllow = True
            .Combo = cmbStoreID
            ' Only stores flagged IsConfirm, and whose iStore is not 2, 3, 4 or 9, are offered.
            ' JS_Linq2Table turns the filtered rows back into a table shaped like JS_dtStore.
            .DataSet(
                JS_Data.JS_Linq2Table(
                    (From row As DataRow In JS_dtStore
                    Where Not ({2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore"))) AndAlso row.Field(Of Boolean)("IsConfirm")
                    Select row),
                    JS_dtStore)
                )
        End With

        Dim _System As New CL.AP_cmbSystemList
        With _System
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim _Closed As New CL.AP_cmbSystemList
        With _Closed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
#Region " DATA BINDING & DATA LOAD MASTER "
    ''' <summary>
    ''' Binds the header controls to the current header row. Moving ListBind's position therefore
    ''' refreshes every field, including the hidden txtMRowID, whose TextChanged then reloads the
    ''' detail.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtEntryID.DataBindings.Add(New Binding("Text", List.ListBind, "EntryID", True))
        cldEntryDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "EntryDate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        txtObjectName.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectName1", True))

        cmbTransIV.DataBindings.Add(New Binding("Text", List.ListBind, "TransIV", True))
        cmbStoreID.DataBindings.Add(New Binding("Text", List.ListBind, "StoreID", True))

        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub

    ''' <summary>
    ''' Rebinding the list grid raises dgvList_DataSourceChanged, which recomputes iStatus from the
    ''' new row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

#End Region

    ''' <summary>
    ''' Switches to the document page and copies the current state, row ID, branch and date into the
    ''' action bar before it re-evaluates which actions apply.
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
            .Info.DocumentDate = cldEntryDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' With isGetID true, the next number is shown in txtEntryID and written to the header row at
    ''' once. With false, the number object is kept on List.Code, and the save presumably uses it.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim Cls As New AP.AD_clsTransCode
        With Cls
            .TransID = MenuAllow.MenuID
            .EntryDate = cldEntryDate.DateTime
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text

            If isGetID Then
                .GetNextID()
                txtEntryID.Text = Cls.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = Cls
            End If
        End With
    End Sub

    ''' <summary>
    ''' With bStep 1, only the branch, source transaction and store are checked; the entry-ID and
    ''' source-document paths use this before a full save. With bStep 0, the object, the detail
    ''' lines and the entry number are also checked.
    ''' </summary>
    Private Function BefSave(ByVal bStep As Byte) As Boolean
        Dim iCheck As Boolean
        JS_Common.JS_ErrorPro.Clear()

        ' Pushes the control values into the header row first, so every later check and the save
        ' see the edited values.
        List.ListWrite()
        List.iSave = iStatus
        'Branch, TransIV, StoreID
        If Not (JS_ErrorValidate(cmbBranchID) Or JS_ErrorValidate(cmbTransIV) Or JS_ErrorValidate(cmbStoreID)) Then
            If bStep = 1 Then Return True
            'ObjectID
            If Not JS_ErrorValidate(slkObjectID) Then
                'Memo2
                txtMemo2.Focus()

                ' A detail failure returns before the generic save alert. The message is carried
                ' instead by the action bar or by the row errors.
                If Not IsCheckDetail() Then Return iCheck

                ' When adding with automatic numbering, the typed entry number is not checked,
                ' because SetAutoID supplies a fixed number instead.
                If List.Trans.IsAuto AndAlso iStatus = 2 Then
                    SetAutoID(False)
                    'Pass Valide
                    iCheck = True
                ElseIf Not JS_ErrorValidate(txtEntryID) Then
                    ' A manually entered number that already exists is flagged on the field and
                    ' blocks the save.
                    If List.ListExists Then
                        JS_Common.JS_ErrorPro.SetIconAlignment(txtEntryID, ErrorIconAlignment.MiddleLeft)
                        JS_Common.JS_ErrorPro.SetError(txtEntryID, "Số chứng từ bị trùng.")
                    Else
                        'Pass Valide
                        iCheck = True
                    End If
                End If
            End If
        End If

        If Not iCheck Then AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return iCheck
    End Function
#Region " GRID DETAIL "
    ''' <summary>
    ''' Configures the editable detail grid. The cell hint reads from CellHint and ItemName1.
    ''' </summary>
    Private Sub GridItem()

        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvItem
            .Layout()
        End With

        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            ' Sorting stays off while editing. StatusChanged turns it back on only when CanClose
            ' allows it.
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    Private Sub ItemBind()
        ' Bindings are added once. Without this guard, each reload would add duplicate bindings to
        ' the same controls.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
        nudFactor3.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor3", True))
    End Sub

    ''' <summary>
    ''' Does nothing until the form is shown, so the TextChanged and tab events raised during
    ''' Me_Load do not query detail. IsTemp is passed through to List.ItemLoad, and the save path
    ''' passes True after writing the temporary lines.
    ''' </summary>
    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        If Not IsShowed Then Exit Sub
        List.ItemLoad(IsTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
    End Sub

    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvItem.ErrorReset()

        ' An empty grid is rejected outright with a bilingual message placed on the action bar.
        If Not dgvItem.RowCount > 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        ' Committing pending row states first lets the loop clear and set errors on settled rows.
        List.ItemData.AcceptChanges()

        For Each Item As DataRow In List.ItemData.Rows
            With Item
                .ClearErrors()

                'Check Empty Row
                If .Item("ItemID").Equals("") AndAlso .Item("QtyUM1") = 0 Then Continue For
                'Check Store
                If Not .Item("StoreID").Equals(cmbStoreID.Text) Then
                    .SetColumnError("StoreID", "Mã kho sử dụng không đúng.")
                    dgvItem.Columns("StoreID").Visible = True
                End If

                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next

        ' The result comes from the table's aggregate error flag, so one bad cell in any row fails
        ' the check.
        If List.ItemData.HasErrors Then IsCheckDetail = False
    End Function

    ''' <summary>
    ''' Recalculates every line from QtyUM1, and only while adding or editing. Setting IsCalculating
    ''' first makes the cell handler ignore the value changes the calculation produces. The flag is
    ''' cleared before the footer totals are refreshed.
    ''' </summary>
    Private Sub btnQtyCalc_Click(sender As Object, e As EventArgs) Handles btnQtyCalc.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemData.AcceptChanges()

        CalcQty.IsCalculating = True
        For Each ItemRow As DataRow In List.ItemData.Rows
            CalcQty.CalcQty(ItemRow, "QtyUM1")
        Next

        CalcQty.IsCalculating = False
        dgvItem.UpdateSummary()
    End Sub

    Private Sub dgvItem_ButtonEditClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        Dim Row As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        ' The pickers open only for lines that already have an item and an IvmAcctID.
        If Row("ItemID").Equals("") Then Exit Sub
        If Row("IvmAcctID").Equals("") Then Exit Sub

        ' The LotNo column opens the lot balance list for the line's item and branch. Both LotID
        ' and LotNo are copied from the chosen row, and the focused cell is set so the grid shows
        ' the new number.
        If dgvItem.FocusedColumn.Name.Equals("LotNo") Then
            'Lot Bal
            Dim frmList As New AP.AP_frmLotBal
            With frmList
                .List.BranchID = cmbBranchID.Text
                .List.iData = 1
                .List.IsBal = True
                .List.ItemID = Row("ItemID")
                .ItemName1 = Row("ItemName1")
                .UMID1 = Row("UMID1")
                .UMID2 = Row("UMID2")

                If .ShowDialog() = DialogResult.OK Then
                    Dim RowX As DataRow = .SelectedRow
                    If RowX Is Nothing Then Exit Sub

                    Row("LotID") = RowX("LotID")
                    Row("LotNo") = RowX("LotNo")
                    dgvItem.SetFocusedValue(RowX("LotNo"))
                End If
            End With
        Else
            ' Any other button column needs the header store's IsLocal flag. The picker then lists
            ' only entries whose StoreID is blank or equals the header store, with quotes doubled,
            ' and the chosen entry becomes the line's LocalID.
            If Not cmbStoreID.GetColumnValue("IsLocal", 0) Then Exit Sub
            Dim frmList As New AP.AP_frmPrintList
            With frmList
                .IsFindWhenOpen = True
                .Listed.IsMultiSelect = False
                .Listed.FilterID = "CLL"
                .Listed.MenuID = "CLL"
                .Listed.Except = "(StoreID IN ('','" & Replace(cmbStoreID.Text, "'", "''") & "'))"

                If .ShowDialog = DialogResult.OK Then
                    Row("LocalID") = .EntryID
                    dgvItem.SetFocusedValue(.EntryID)
                End If
            End With
        End If
    End Sub

    Private Sub dgvItem_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.RowCopied
        With TryCast(sender, DataRow)
            ' Blanks RowID on the copied row, so the copy does not carry the source row's
            ' identifier.
            .Item("RowID") = ""
            .EndEdit()
        End With
    End Sub

    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' Calculation runs only while adding or editing, and only for the quantity and cost
        ' columns listed below.
        If iStatus <= 1 Then Exit Sub

        Dim Row As DataRow = DirectCast(sender, ColumnView).GetDataRow(e.RowHandle)
        If Row Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3", "CostUM1", "CostUM2", "CostAmt"
                ' The ErrCalc label is reached both by normal fall-through and on any error, so
                ' IsCalculating is always reset after a calculation this call started.
                On Error GoTo ErrCalc
                ' A nested call, or one made while the batch button runs, exits without touching
                ' the flag, because the outer caller still owns it.
                If CalcQty.IsCalculating Then Exit Sub
                CalcQty.IsCalculating = True
                CalcQty.CalcQty(Row, e.Column.Name)
ErrCalc:
                CalcQty.IsCalculating = False
        End Select
    End Sub
#End Region
    'MODULE Occur
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each tab page is selected once in reverse, so every page is activated and the first page
        ' is left selected. Both tab controls are handled the same way.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
        Next

        For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = i
        Next
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F8 moves focus into the detail grid.
        If e.KeyCode = Keys.F8 Then
            dgcItem.SetFocus()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The transaction settings must be loaded first, because FindBarLoad reads
        ' List.Trans.iLoad and later code reads IsAuto and IsApp. DataBind comes after ComboLoad,
        ' so the bound combos already have their data.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridItem()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' A zero width hides the row ID field while keeping it bound, since its TextChanged drives
        ' the detail reloads.
        txtMRowID.Width = 0
        ' The "ID" menu keeps the designer caption; every other menu is retitled.
        If MenuAllow.MenuID.Equals("ID") Then Exit Sub
        Me.Text = "Xác nhận thực nhập"
        grbList.Text = "XÁC NHẬN THỰC NHẬP"
    End Sub

    ''' <summary>
    ''' Fires as the header position moves. Detail is reloaded only while browsing on the document
    ''' page; the list page defers loading until the document tab is selected.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        btnAutoID.Enabled = (iStatus = 1) AndAlso cmbBranchID.GetColumnValue("IsEdit", 0)
        DetailLoad(False)
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is live only while browsing. It is switched off on the document
                ' page and during add or edit, so a filter cannot hide the row being worked on.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any rebind resets the state to browse (1) if there are rows, or to empty (0) if there
        ' are none.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' Changing the source transaction while adding or editing discards all detail lines, which
    ''' were built for the previous value. The store and branch handlers below do the same.
    ''' </summary>
    Private Sub cmbTransIV_TextChanged(sender As Object, e As EventArgs) Handles cmbTransIV.TextChanged
        txtTransName.Text = cmbTransIV.GetColumnValue("TransName1")
        If iStatus <= 1 Then Exit Sub
        List.ItemData.Rows.Clear()
    End Sub

    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub cmbStoreID_TextChanged(sender As Object, e As EventArgs) Handles cmbStoreID.TextChanged
        If iStatus <= 1 Then Exit Sub
        List.ItemData.Rows.Clear()
    End Sub

    Private Sub cmbBranchID_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged
        ' In browse mode the renumber button follows the selected branch's IsEdit flag.
        If iStatus = 1 Then btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
        If iStatus <= 1 Then Exit Sub
        List.ItemData.Rows.Clear()
    End Sub

    ''' <summary>
    ''' While browsing, this opens the renumbering dialog for the saved document and shows the new
    ''' number if confirmed. While adding or editing, it first checks branch, transaction and store,
    ''' then takes the next automatic number.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim frmAutoID As New AP_frmReID
            With frmAutoID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = False
                .EntryDate = cldEntryDate.DateTime
                .EntryID1 = txtEntryID.Text
                .IsAuto = List.Trans.IsAuto

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtEntryID.Text = .EntryID2
                End If
                .Dispose()
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)
        End If
    End Sub

    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Task and entry panels are available only while browsing an existing document. The Task
        ' tag opens the task panel; every other button tag opens the entry panel.
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim Cls As New AP.AP_clsTasks
                With Cls
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtEntryID.Text
                End With
                AP.Func.AP_ShowTaskPanel(Cls)
            Case Else
                If iStatus <> 1 Then Exit Sub
                Dim Cls As New JS_ParaFR
                With Cls
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .SessionID = ""
                End With
                AP.Func.AP_ShowEntryPanel(Cls, tabList)
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False

        ' The state is set to adding before ListAdd, so handlers fired by the new row's position
        ' change see iStatus 2 and skip their browse-only detail reloads.
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag on the action bar means the action was refused, so nothing is deleted.
        If sender.Tag.Equals("Deny") Then Exit Sub

        If List.ListDel Then
            ' The removed header is dropped from the binding at its pre-delete position, and
            ' AcceptChanges keeps the removal from remaining pending.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Keeps the cursor at the same index when possible. For example, deleting index 4 of 5
            ' leaves 4 rows, and 4 is not less than 4, so it moves to the last row, index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' When the list becomes empty, no position change follows, so the detail is reloaded
            ' explicitly.
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        iStatus = 3
        List.ListEdit()
        With List.ListPosition
            ' If the transaction does not use approval (IsApp false), editing sets the current
            ' header's iApp to 3.
            If List.Trans.IsApp Then Exit Sub
            .Item("iApp") = 3
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim whereX As String = ""
        ' Prints the current document alone when at most one list row is selected or the document
        ' page is open. Otherwise whereX stays empty and the grid's selection is passed to
        ' ListPrt.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            whereX = txtMRowID.Text
        End If

        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, whereX, "MRowID")
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Saving proceeds in order. The detail lines are written under a fresh session ID and
        ' reloaded from that temporary copy. The save stops if ItemErrors or ItemLimit reports a
        ' problem. The header is saved last, and only a successful header save returns to
        ' browsing.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave Then Return
            DetailLoad(True)
            If .ItemErrors Then Return
            If .ItemLimit Then Return
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the unsaved header at the current position, then falls
                ' back to browse or empty depending on how many rows remain.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                ' Undoing an edit restores the original header values and refreshes the entry
                ' before returning to browsing.
                List.ListData.RejectChanges()
                'Update Entry
                List.ListEdit()
                iStatus = 1
        End Select

        DetailLoad(False)
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Runs after each state change. List navigation and searching are enabled only when
        ' CanClose is true, and the batch calculation button only when it is false.
        JS_Common.JS_ErrorPro.Clear()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        btnQtyCalc.Enabled = Not CanClose

        With dgvItem
            ' The detail grid is editable only while adding or editing. Filters and sorting are
            ' cleared on every change so no line is hidden.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                'UnLock AutoID
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' With automatic numbering the entry number cannot be typed, so focus goes to the
                ' entry date instead.
                txtEntryID.Enabled = Not List.Trans.IsAuto
                If txtEntryID.Enabled Then txtEntryID.Focus() Else cldEntryDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                'Lock
                txtEntryID.Enabled = False
                cmbTransIV.Enabled = False
                cmbBranchID.Enabled = False
                cmbStoreID.Enabled = False
                cldEntryDate.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles the tools flyout over the current detail page. Item balance is offered in any state
    ''' except empty, while fetching a source document is allowed only while adding or editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnItemBal.Enabled = (iStatus >= 1)
            txtIVID.Enabled = (iStatus > 1)
            btnEntryID.Enabled = (iStatus > 1)
            txtIVID.Focus()
        End If
    End Sub

    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' While adding or editing, the unsaved lines are first written under a new session ID so
        ' the balance view includes them. While browsing, the saved document's row ID is used as
        ' the session.
        If iStatus > 1 Then
            'Temp Save
            List.SessionID = JS_NewID()

            If Not List.ItemSave() Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If

        ' Closing on an outer click is suspended while the balance panel is open, so the flyout
        ' survives clicks in that panel.
        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnEntryID_Click(sender As Object, e As EventArgs) Handles btnEntryID.Click
        ' Loads the source document typed in txtIVID once branch, transaction and store pass the
        ' step-1 check.
        If Not BefSave(1) Then Exit Sub

        'Find Request
        List.SessionID = txtIVID.Text
        IV_Load()
    End Sub

    Private Sub txtIVID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIVID.ButtonClick
        ' Opens the source-document picker, filtered by this menu's transaction and the header's
        ' source transaction, branch and store. A new session ID is passed to it, and the chosen
        ' entry is loaded on OK.
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = JS_NewID()
        Dim Cls As New IM_frmConfirmGet
        With Cls
            .List.TransID = MenuAllow.MenuID
            .List.TransIV = cmbTransIV.Text
            .List.BranchID = cmbBranchID.Text
            .List.StoreID = cmbStoreID.Text
            .MenuAllow.ParaFR.SessionID = List.SessionID

            If .ShowDialog(Me) = DialogResult.OK Then
                txtIVID.Text = .MenuAllow.EntryID
                IV_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Loads the source header and its items into List and rebinds the detail grid. The source
    ''' transaction, branch and store are then locked, because changing any of them would clear the
    ''' loaded lines.
    ''' </summary>
    Private Sub IV_Load()
        JS_WaitFormShow()
        List.List_Get(txtIVID.Text)
        List.ItemGet()
        JS_WaitFormClose()
        dgcItem.DataSource = List.ItemBind

        cmbTransIV.Enabled = False
        cmbBranchID.Enabled = False
        cmbStoreID.Enabled = False
    End Sub

    Private Sub txtEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIVID.KeyDown
        ' Enter in the source-document box behaves like the fetch button.
        If e.KeyCode = Keys.Enter Then
            btnEntryID_Click(btnEntryID, New EventArgs())
        End If
    End Sub
End Class
