' Edits documents that hold minimum and maximum quantity and amount limits for items and item
' groups, each header carrying a branch, store, date range and memos. On load the grids and
' lookups are configured and the find bar fills the header list through DataFind; the header
' editors are bound to the same List.ListBind, so moving through the list changes the document
' shown and reloads its two detail tables. The action bar events switch iStatus, which nearly
' every handler reads: 0 means no rows, 1 browsing, 2 adding or copying, 3 editing, and the detail
' grids accept input only above 1. Saving runs BefSave, then writes items, groups and header in
' that order under one fresh session ID.
Option Compare Text

Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.Utils.Win
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Public Class IM_frmSafetyStock
    Inherits JS_Form
    ''' <summary>
    ''' Single holder of the header list (ListData, ListBind) and the detail tables (ItemData,
    ''' GrpData); every grid binding, load and save in the form goes through this instance.
    ''' </summary>
    Private Property List As New IM_clsSafetyStock

#Region "Item Prop and Event"
    ''' <summary>
    ''' Fills the ItemID lookup of the item grid with only those JS_dtItem rows whose iItem is above
    ''' zero, converted into a table with the JS_dtItem schema.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim cls As New CL_slkItemList()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim q = _
            From row In JS_dtItem _
            Where row.Field(Of Byte)("iItem") > 0 _
            Select row
        With cls
            .SearchX = SearchX
            .DataSet(JS_Data.JS_Linq2Table(q, JS_Common.JS_dtItem))
        End With

        ' The handler is attached only while IsShowed is false, so later calls raised by
        ' AftRefresh after the form is shown do not stack a second subscription.
        If Not IsShowed Then
            AddHandler SearchX.AftRefresh, AddressOf Item_DataLoad
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Item_DataLoad for the ColorID column, giving the lookup its own copy of
    ''' JS_dtColor.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim cls As New CL_slkItemColor
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)

        With cls
            .SearchX = SearchX
            .DataSet(JS_dtColor.Copy)
        End With

        If Not IsShowed Then
            AddHandler SearchX.AftRefresh, AddressOf Color_DataLoad
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the SizeID column, using a copy of JS_dtSize.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim cls As New CL_slkItemSize()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)

        With cls
            .SearchX = SearchX
            .DataSet(JS_dtSize.Copy)
        End With

        If Not IsShowed Then
            AddHandler SearchX.AftRefresh, AddressOf Size_DataLoad
        End If
    End Sub
#End Region

#Region "List Prop and Event"
    ''' <summary>
    ''' The checkbox row selection set here is what ClickPrint reads through GetSelectedRows to
    ''' print several documents at once.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' The default condition Date2 &gt;= current date makes the first search list only documents
    ''' whose end date is today or later, and Find runs that search immediately.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim F1 As New JS_Find()

        With F1
            .DataField = "Date2"
            .DataFunc = ">="
            .DataValue = JS_CurrentDate
        End With

        With JS_FindBar1
            .FindDefaultAdd(F1)
            .Except = ""
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Branch choices are limited to unlocked branches; store choices leave out rows whose iStore
    ''' is 2, 3, 4 or 9.
    ''' </summary>
    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cls As New CL_cmbStoreList
        Dim q = _
            From row In JS_dtStore _
            Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore")) _
            Select row

        With cls
            .IsAllow = True
            .Combo = cmbStoreID
            .DataSet(JS_Data.JS_Linq2Table(q, JS_dtStore))
        End With
    End Sub

    ''' <summary>
    ''' All header editors bind to List.ListBind, so changing its position refreshes them together;
    ''' txtMRowID's TextChanged handler then reloads the details.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        cmbStoreID.DataBindings.Add(New Binding("Text", List.ListBind, "StoreID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub

    ''' <summary>
    ''' Grid and action bar share one binding source, so navigation in either moves both; replacing
    ''' the grid's data source also fires dgvList_DataSourceChanged, which resets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region

#Region "Detail Prop and Event"
    ''' <summary>
    ''' Does nothing until the form is shown; afterwards reloads both detail tables for the current
    ''' header and rebinds both grids.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then
            Exit Sub
        End If
        List.ItemLoad()
        List.GrpLoad()
        dgcItem.DataSource = List.ItemData
        dgcGrp.DataSource = List.GrpData
    End Sub
#End Region

#Region "DataSave"
    ''' <summary>
    ''' Called from the "Bef" events so the action bar works with the current status, menu, document
    ''' key and branch before ActionBarGet.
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
            .Info.DocumentDate = JS_CurrentDate
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' With _Step 1 only the header checks run (store and branch required, start date not after end
    ''' date); any other value also commits pending edits and checks memo and details. Example:
    ''' Date1 on the 10th and Date2 on the 5th give DateDiff -5, so the message is set and False
    ''' returned; equal dates give 0 and pass.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' Or, unlike OrElse, evaluates both calls, so each combo is checked even when the first
        ' already fails.
        If JS_Funs.JS_ErrorValidate(cmbStoreID, "") _
            Or JS_Funs.JS_ErrorValidate(cmbBranchID, "") Then
            Return False
        End If

        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Từ ngày <= Đến ngày."
                .Msg2 = "From date <= To date"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        If _Step = 1 Then
            Return True
        End If

        ' Moving focus and ending the current edits pushes values still being typed into the bound
        ' rows, so the checks below read them.
        txtMemo2.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit()
        Me.BindingContext(List.ItemData).EndCurrentEdit()

        If JS_Funs.JS_ErrorValidate(txtMemo1, "") Then
            Return False
        End If

        If Not IsCheckDetail() Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fails when both detail grids are empty. Otherwise every row with a key is checked: a missing
    ''' UMID is marked and its column shown, and Min &gt;= Max is marked only when Max is above
    ''' zero. Example: MaxQty 0 with MinQty 50 passes, MaxQty 100 with MinQty 100 fails. Both tables
    ''' are always checked before returning, so every bad cell is marked at once.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Allow As Boolean = True
        dgvItem.ErrorReset()
        dgvGrp.ErrorReset()

        If dgvItem.RowCount <= 0 _
            AndAlso dgvGrp.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        List.ItemData.AcceptChanges()
        List.GrpData.AcceptChanges()
        With List.ItemData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                ' Rows whose ItemID is an empty string are skipped entirely, so they never block
                ' saving.
                If .Rows(i).Item("ItemID").Equals("") Then
                    Continue For
                End If

                If JS_IsNull(.Rows(i).Item("UMID"), "").Equals("") Then
                    .Rows(i).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    ' The column may be hidden by layout; showing it lets the user see the cell
                    ' error.
                    dgvItem.Columns("UMID").Visible = True
                End If

                If .Rows(i).Item("MaxQty") > 0 Then
                    If .Rows(i).Item("MinQty") >= .Rows(i).Item("MaxQty") Then
                        .Rows(i).SetColumnError("MinQty", "Tồn tối thiểu < Tồn tối đa.")
                    End If
                End If

                If .Rows(i).Item("MaxAmt") > 0 Then
                    If .Rows(i).Item("MinAmt") >= .Rows(i).Item("MaxAmt") Then
                        .Rows(i).SetColumnError("MinAmt", "Tồn tối thiểu < Tồn tối đa.")
                    End If
                End If

                ' The row-level text is added so the grid flags the row; the table's HasErrors
                ' below then turns Allow off.
                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            If .HasErrors Then
                Allow = False
            End If
        End With

        ' Same rules as the item loop, keyed on ItemGrpID.
        With List.GrpData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                If .Rows(i).Item("ItemGrpID").Equals("") Then
                    Continue For
                End If

                If JS_IsNull(.Rows(i).Item("UMID"), "").Equals("") Then
                    .Rows(i).SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvGrp.Columns("UMID").Visible = True
                End If

                If .Rows(i).Item("MaxQty") > 0 Then
                    If .Rows(i).Item("MinQty") >= .Rows(i).Item("MaxQty") Then
                        .Rows(i).SetColumnError("MinQty", "Tồn tối thiểu < Tồn tối đa.")
                    End If
                End If

                If .Rows(i).Item("MaxAmt") > 0 Then
                    If .Rows(i).Item("MinAmt") >= .Rows(i).Item("MaxAmt") Then
                        .Rows(i).SetColumnError("MinAmt", "Tồn tối thiểu < Tồn tối đa.")
                    End If
                End If

                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            If .HasErrors Then
                Allow = False
            End If
        End With
        Return Allow
    End Function
#End Region

#Region "Items Event"
    ''' <summary>
    ''' Layout is stored under the menu ID plus "I". Sorting is off so row handles follow table
    ''' order, which ItemAddRow and btnMulti_Click rely on when they compare or compute the last
    ''' row.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With

        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("ItemID").MinWidth = 150
        End With

        Dim UMID As JS_ComboX = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim ComboLoad As New CL_cmbItemUM()
        With ComboLoad
            .ComboX = UMID
            .DataSet(JS_dtUnit.Copy)
        End With
    End Sub

    ''' <summary>
    ''' Appends a blank item row only while adding or editing, with no active grid filter and with
    ''' ItemData loaded. _Step 1 always appends; other values append only when the grid is empty or
    ''' the focused row is the last one and has an ItemID. Example: with 3 rows, focus on handle 2
    ''' holding an item adds a row; focus on handle 1 adds nothing.
    ''' </summary>
    Private Sub ItemAddRow(ByVal _Step As Byte)
        If iStatus <= 1 Then
            Exit Sub
        End If
        If dgvItem.ActiveFilter.Count > 0 Then
            Exit Sub
        End If
        If List.ItemData Is Nothing Then
            Exit Sub
        End If

        List.ItemData.AcceptChanges()
        dgvItem.UpdateTotalSummary()

        ' The empty branch lets _Step 1 skip the position checks.
        If _Step = 1 Then
        ElseIf dgvItem.RowCount > 0 Then
            If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then
                Exit Sub
            End If
            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then
                Exit Sub
            End If
        End If
        List.ItemNew()
    End Sub

    ''' <summary>
    ''' Public overload that appends with none of the status, filter or position checks and hands
    ''' back the new row.
    ''' </summary>
    Public Function ItemAddRow() As DataRow
        Return List.ItemNew()
    End Function

    ''' <summary>
    ''' After an ItemID is chosen, copies its name and both units from the lookup row, makes UMID1
    ''' the default unit, then calls ItemAddRow(0) so a blank row follows the last filled one.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then
            Exit Sub
        End If
        Dim Row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If Row Is Nothing Then
            Exit Sub
        End If

        Select Case e.Column.Name
            Case "ItemID"
                Dim Combo As JS_SearchX = _
                    TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If Combo Is Nothing Then
                    Exit Sub
                End If

                ' A null cell becomes an empty key; a key the lookup does not know returns
                ' Nothing, and the row is left unchanged.
                Dim KeyFieldName As String = _
                    CType(JS_Funs.JS_IsNull(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name), ""), String)
                Dim SearchX = Combo.GetRowByKeyValue(KeyFieldName)
                If SearchX Is Nothing Then
                    Exit Sub
                End If
                Select Case e.Column.Name
                    Case "ItemID"
                        With Row
                            .Item("ItemName1") = SearchX.Item("ItemName1")
                            .Item("UMID") = SearchX.Item("UMID1")
                            .Item("UMID1") = SearchX.Item("UMID1")
                            .Item("UMID2") = SearchX.Item("UMID2")
                        End With
                        ItemAddRow(0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Clicking the grid, or its SetAddRow event below, makes sure a trailing blank row exists.
    ''' </summary>
    Private Sub dgvItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvItem.Click
        ItemAddRow(0)
    End Sub

    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemAddRow(0)
    End Sub

    ''' <summary>
    ''' Enter or Tab in the last header memo moves the user straight into the item grid.
    ''' </summary>
    Private Sub txtMemo2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtMemo2.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Tab
                dgvItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub

#End Region

#Region "Groups Event"
    ''' <summary>
    ''' Same setup as GridItem, stored under menu ID plus "G"; the group lookup lists only unlocked
    ''' groups with iItem above zero.
    ''' </summary>
    Private Sub GridGrp()
        dgcGrp.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "G"
            .GridView = dgvGrp
            .Layout()
        End With

        With dgvGrp
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim ComboX As JS_ComboX = TryCast(dgvGrp.Columns("ItemGrpID").ColumnEdit, JS_ComboX)
        Dim ComboLoad As New CL_cmbItemGrp()
        With ComboLoad
            .ComboX = ComboX
            .Where = " WHERE ((IsLocked=0) AND (iItem>0))"
            .DataLoad()
        End With

        Dim UMID As JS_ComboX = TryCast(dgvGrp.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim ComboLoad1 As New CL_cmbItemUM()
        With ComboLoad1
            .ComboX = UMID
            .DataSet(JS_dtUnit.Copy)
        End With
    End Sub

    ''' <summary>
    ''' Same rules as ItemAddRow, keyed on ItemGrpID and appending through GrpNew.
    ''' </summary>
    Private Sub GrpAddRow(ByVal _Step As Byte)
        If iStatus <= 1 Then
            Exit Sub
        End If
        If dgvGrp.ActiveFilter.Count > 0 Then
            Exit Sub
        End If
        If List.GrpData Is Nothing Then
            Exit Sub
        End If

        List.GrpData.AcceptChanges()
        dgvGrp.UpdateTotalSummary()

        If _Step = 1 Then
        ElseIf dgvGrp.RowCount > 0 Then
            If dgvGrp.FocusedRowHandle < dgvGrp.RowCount - 1 Then
                Exit Sub
            End If
            If dgvGrp.GetRowCellValue(dgvGrp.FocusedRowHandle, "ItemGrpID").Equals("") Then
                Exit Sub
            End If
        End If
        List.GrpNew()
    End Sub

    ''' <summary>
    ''' Group counterpart of dgvItem_CellValueChanged: copies group name and units from the combo's
    ''' data row, then calls GrpAddRow(0).
    ''' </summary>
    Private Sub dgvGrp_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvGrp.CellValueChanged
        If iStatus <= 1 Then
            Exit Sub
        End If
        Dim Row As DataRow = dgvGrp.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "ItemGrpID"
                Dim Combo As JS_ComboX = _
                    TryCast(dgvGrp.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If Combo Is Nothing Then
                    Exit Sub
                End If

                Dim KeyFieldName As String = _
                    CType(dgvGrp.GetRowCellValue(e.RowHandle, e.Column.Name), String)
                Dim ComboX = Combo.GetDataSourceRowByKeyValue(KeyFieldName)
                If ComboX Is Nothing Then
                    Exit Sub
                End If

                Select Case e.Column.Name
                    Case "ItemGrpID"
                        With Row
                            .Item("ItemGrpName1") = ComboX.Item("ItemGrpName1")
                            .Item("UMID") = ComboX.Item("UMID1")
                            .Item("UMID1") = ComboX.Item("UMID1")
                            .Item("UMID2") = ComboX.Item("UMID2")
                        End With
                        GrpAddRow(0)
                End Select
        End Select
    End Sub

    Private Sub dgvGrp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvGrp.Click
        GrpAddRow(0)
    End Sub

    Private Sub dgcGrp_SetAddRow() Handles dgcGrp.SetAddRow
        GrpAddRow(0)
    End Sub

#End Region

#Region "List Event"
    ''' <summary>
    ''' Selects every tab page of both tab controls from last to first, so each ends on its first
    ''' page.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
        Next
        For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = i
        Next
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then dgcItem.SetFocus()
    End Sub

    ''' <summary>
    ''' Grids are configured before the lookups that read their column editors, and combos are
    ''' filled before DataBind binds their text. The zero width keeps txtMRowID bound, and its
    ''' TextChanged firing, while hidden.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridList()
        GridItem()
        GridGrp()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()

        ComboLoad()
        FindBarLoad()
        DataBind()
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' The header key changes when the list position moves; details are reloaded only while
    ''' browsing and on the document page, so unsaved detail rows are never replaced during add or
    ''' edit.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then
            Exit Sub
        End If
        If tabList.SelectedTabPage IsNot pageDoc Then
            Exit Sub
        End If
        DetailLoad()

    End Sub

    ''' <summary>
    ''' On the list page the filter is active only while browsing; on the document page it is turned
    ''' off and details are loaded unless a document is being edited.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then
                    Exit Sub
                End If
                DetailLoad()
        End Select
    End Sub

    ''' <summary>
    ''' Whenever the list is replaced, status becomes 1 if it has rows, otherwise 0.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Adds a header row, switches to adding (2) so the detail grids become editable, then loads
    ''' its details and refreshes the action bar.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A "Deny" tag or a failed ListDel stops here. After removal the position stays on the same
    ''' index, or moves to the last row when it passed the end. Example: 5 rows, deleting index 4
    ''' leaves 4 rows, 4 &gt;= 4, so MoveLast selects index 3; deleting index 1 selects the row that
    ''' followed. An emptied list reloads details to clear the grids.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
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
        If iStatus = 0 Then
            DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Switches to editing (3) and marks the current header row's iApp as 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        Dim R As DataRow = List.ListPosition()
        R.Item("iApp") = 3
    End Sub

    ''' <summary>
    ''' With one selected row or on the document page, the current document key is passed; with
    ''' several rows selected on the list page the key stays empty and ListPrt gets the grid with
    ''' its selection.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim sFind As String = ""
        If dgvList.GetSelectedRows.Count <= 1 _
        OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            sFind = txtMRowID.Text
        End If
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, sFind, "MRowID")
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' One new SessionID is shared by the item, group and header saves; the first failure stops the
    ''' chain, and only a successful header save returns to browsing and reloads details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With List
            .SessionID = JS_NewID()

            If Not .ItemSave() Then Exit Sub
            If Not .GrpSave() Then Exit Sub
            If .ListSave Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Undoing an add removes the new row at the current position and sets status from the rows
    ''' left; undoing an edit rejects header changes and re-runs ListEdit. Details are reloaded
    ''' either way to drop unsaved rows.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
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

    ''' <summary>
    ''' The list grid and find bar follow CanClose; the item grid is read-only at status 1 or below.
    ''' Its filter and sorting are cleared because ItemAddRow refuses to add under an active filter
    ''' and expects unsorted row order.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus <= 1, True, False)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
            Case 2, 3
                cmbStoreID.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim Tag As Object = Sender.Tag
        If Tag = "Copy" Then
            Copy()
        End If
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    ''' <summary>
    ''' Copying needs the add action enabled and a current document (status above 0); status is set
    ''' to adding before ListCopy runs.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then
            Exit Sub
        End If
        If iStatus <= 0 Then
            Exit Sub
        End If
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub

    ''' <summary>
    ''' Toggles the tools popup; item balance works whenever a document exists, while Excel import
    ''' and multi-select need add or edit mode.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
            Exit Sub
        End If

        flpTools.ShowPopup()
        btnItemBal.Enabled = iStatus >= 1
        btnExcel.Enabled = iStatus > 1
        btnMulti.Enabled = iStatus > 1
    End Sub

    ''' <summary>
    ''' In add or edit mode the unsaved items are written under a new session ID first; when
    ''' browsing the document key serves as the session ID. The popup is kept open while the balance
    ''' window is shown.
    ''' </summary>
    Private Sub btnItemBal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnItemBal.Click
        If iStatus > 1 Then
            List.SessionID = JS_NewID()
            If Not List.ItemSave() Then
                Exit Sub
            End If
        Else
            List.SessionID = txtMRowID.Text
        End If

        flpTools.Options.CloseOnOuterClick = False
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The empty Then branch ignores a cancelled dialog; after OK the items are imported and the
    ''' grid rebound.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        flpTools.Options.CloseOnOuterClick = False
        Using Excel As New AP_ImportExcel() With {.Excel = "IML.xlsx"}
            If Excel.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Else
                JS_WaitFormShow()
                List.ItemExcel()
                dgcItem.DataSource = List.ItemData
                JS_WaitFormClose()
            End If
        End Using
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Each selected ID gets a new row through ItemAddRow(1), and setting its ItemID fires
    ''' dgvItem_CellValueChanged, which fills names and units and may append a blank row. JS_DelRow
    ''' afterwards removes rows whose ItemID is empty.
    ''' </summary>
    Private Sub btnMulti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemMulti()
        With frm
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "((IsLocked=0) AND (iItem>0))"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim ItemIDs = .SelectedList
                For i As Integer = 0 To ItemIDs.Count - 1
                    Me.ItemAddRow(1)
                    ' The last table row's handle is used; this holds because the grid has no
                    ' filter or sorting in this mode.
                    dgvItem.SetRowCellValue(dgvItem.GetRowHandle(List.ItemData.Rows.Count - 1), "ItemID", ItemIDs(i))
                Next
                JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
