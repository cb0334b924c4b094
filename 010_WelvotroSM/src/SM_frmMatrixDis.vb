' Maintains discount matrix documents. One tab holds a searchable list of headers. The document
' tab holds a header form and two editable detail grids, one of items (with color and size) and
' one of customer objects. All of them read from the shared List object: moving ListBind's
' position changes the bound txtMRowID, and its TextChanged reloads the detail grids. The action
' bar handlers move iStatus between 0 (no record), 1 (viewing), 2 (adding) and 3 (editing), and
' many grid and tab handlers act only above 1 or only at 1 or below. Option Compare Text makes the
' =, <> and Select Case string comparisons here case-insensitive.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class SM_frmMatrixDis

    '--dgvObj
    Private Sub Object_DataLoad()
        ' Fills the ObjectID lookup editor of the object grid with only the rows of JS_dtObject
        ' whose IsCustomer is true. The handler is added only while IsShowed is false, so the call
        ' from Me_Load attaches it, and later runs raised by AftRefresh reload the data without
        ' attaching it again.
        Dim objLoad As New CL_slkObjectList
        Dim sChild As JS_SearchX

        sChild = TryCast(dgvObj.Columns("ObjectID").ColumnEdit, JS_SearchX)
        With objLoad
            .SearchX = sChild
            .DataSet(JS_Linq2Table((From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsCustomer") Select row), JS_Common.JS_dtObject))
        End With

        If Not Me.IsShowed Then
            AddHandler sChild.AftRefresh, AddressOf Object_DataLoad
        End If
    End Sub

    Private Sub Item_DataLoad()
        ' Same pattern as Object_DataLoad for the ItemID editor, but with the whole item table.
        ' DataTable.Copy gives the editor its own table with the shared one's schema and rows.
        Dim sChild As JS_SearchX = CType(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim itLoad As New CL_slkItemList
        With itLoad
            .SearchX = sChild
            .DataSet(JS_Common.JS_dtItem.Copy)
        End With

        If Not Me.IsShowed Then
            AddHandler sChild.AftRefresh, AddressOf Item_DataLoad
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the ColorID editor of the item grid, fed with a copy of JS_dtColor.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim sChild As JS_SearchX = CType(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim itLoad As New CL_slkItemColor
        With itLoad
            .SearchX = sChild
            .DataSet(JS_Common.JS_dtColor.Copy)
        End With

        If Not Me.IsShowed Then
            AddHandler sChild.AftRefresh, AddressOf Color_DataLoad
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the SizeID editor, fed with a copy of JS_dtSize.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim sChild As JS_SearchX = CType(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim itLoad As New CL_slkItemSize
        With itLoad
            .SearchX = sChild
            .DataSet(JS_Common.JS_dtSize.Copy)
        End With

        If Not Me.IsShowed Then
            AddHandler sChild.AftRefresh, AddressOf Size_DataLoad
        End If
    End Sub

    ''' <summary>
    ''' The one SM_clsMatrixDis instance behind the form. ListBind and ListData hold the headers,
    ''' and ItemData and ObjData hold the two detail tables. Every load, save, print and copy goes
    ''' through it.
    ''' </summary>
    Private Property List As New SM_clsMatrixDis
    ''' <summary>
    ''' Applies the layout stored under the menu id, then turns on check-box row selection so
    ''' several headers can be ticked for printing; the dock panel starts auto-hidden.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim gLay As New JS_GridLayout
        With gLay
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
    ''' Sets the default search to headers with Date2 on or after today and iClosed equal to 0. It
    ''' then loads the search settings stored for this menu and runs the search at once.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim f2 As New JS_Find
        With f2
            .DataField = "Date2"
            .DataFunc = ">="
            .DataValue = Today
        End With
        Dim f3 As New JS_Find
        With f3
            .DataField = "iClosed"
            .DataFunc = "="
            .DataValue = 0
        End With
        With JS_FindBar1
            .FindDefaultAdd(f2)
            .FindDefaultAdd(f3)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' The branch combo gets the menu's permission check and only unlocked branches; the other four
    ''' combos are filled from the system code list chosen by each FilterID.
    ''' </summary>
    Private Sub ComboLoad()
        Dim bLoad As New AD_cmbBranchList
        With bLoad
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim aLoad As New AP_cmbSystemList
        With aLoad
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim cLoad As New AP_cmbSystemList
        With cLoad
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        Dim pLoad As New AP_cmbSystemList
        With pLoad
            .Combo = cmbApplyID
            .FilterID = "ApplyID"
            .DataLoad()
        End With

        Dim gLoad As New AP_cmbSystemList
        With gLoad
            .Combo = cmbCalcID
            .FilterID = "CalcIDD"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Binds the header controls to List.ListBind with formatting on, so a position change repaints
    ''' the header; the change to txtMRowID then reloads the details.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add("Text", List.ListBind, "MRowID", True)
        txtMatrixID.DataBindings.Add("Text", List.ListBind, "MatrixID", True)
        cldDate1.DataBindings.Add("DateTime", List.ListBind, "Date1", True)
        cldDate2.DataBindings.Add("DateTime", List.ListBind, "Date2", True)
        cmbBranchID.DataBindings.Add("Text", List.ListBind, "BranchID", True)

        cmbApplyID.DataBindings.Add("Text", List.ListBind, "ApplyID", True)
        cmbCalcID.DataBindings.Add("Text", List.ListBind, "CalcID", True)
        txtMemo1.DataBindings.Add("Text", List.ListBind, "Memo1", True)
        txtMemo2.DataBindings.Add("Text", List.ListBind, "Memo2", True)

        cmbiApp.DataBindings.Add("Text", List.ListBind, "iApp", True)
        ' _List is the backing field of the auto-implemented List property, so these bindings use
        ' the same ListBind as the ones above.
        cmbiClosed.DataBindings.Add("Text", _List.ListBind, "iClosed", True)

        nudiDec.DataBindings.Add("Value", _List.ListBind, "iDec", True)
    End Sub

    ''' <summary>
    ''' Reloads the headers matching the find bar's WHERE text and rebinds the list grid and action
    ''' bar. The grid's DataSourceChanged handler then sets iStatus from the row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

#Region "ActionBar"
    ''' <summary>
    ''' Switches to the document tab and hands the action bar the current record's status, menu, row
    ''' id, branch and document date before it runs its own checks. Each ...Bef handler calls this
    ''' before Delete, Edit or Save.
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
#End Region

    ''' <summary>
    ''' Step 1 checks only the header and is used before any detail row is started. Step 0, used by
    ''' Save, also commits pending edits and checks the item rows. Returns True only when each check
    ''' passes.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        Dim b As Boolean
        ' Or, unlike OrElse, runs every JS_ErrorValidate call, so all failing header controls are
        ' marked in one pass instead of only the first.
        b = JS_ErrorValidate(cmbBranchID)
        b = b Or JS_ErrorValidate(cmbApplyID)
        b = b Or JS_ErrorValidate(cmbCalcID)
        b = b Or JS_ErrorValidate(txtMatrixID)
        b = b Or JS_ErrorValidate(txtMemo1)
        If b Then Return False

        ' A negative day difference means Date2 is earlier than Date1. Date1 on the 10th and Date2
        ' on the 9th gives -1 and fails; the same day gives 0 and passes.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            JS_Common.JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            Return False
        End If

        If _Step = 1 Then Return True

        ' txtMemo2 takes focus and EndCurrentEdit is called on the three binding managers, so
        ' unfinished edits reach ListData, ItemData and ObjData before IsCheckDetail reads them.
        txtMemo2.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit()
        Me.BindingContext(List.ItemData).EndCurrentEdit()
        Me.BindingContext(List.ObjData).EndCurrentEdit()

        If Not IsCheckDetail() Then Return False
        Return True
    End Function

#Region "dgvItem"
    ''' <summary>
    ''' The layout is stored under the menu id plus "I". Sorting is off so the view's row order
    ''' stays the table's order, which the last-row checks in ItemAddRow and the row-handle
    ''' arithmetic in btnMulti_Click depend on.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        Dim gLay As New JS_GridLayout
        With gLay
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("ItemID").MinWidth = 120
        End With

    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown, so binding changes during Me_Load load no
    ''' details. Otherwise it reloads the current header's details and rebinds both detail grids.
    ''' </summary>
    Private Sub DetailLoad()
        If Not Me.IsShowed Then Return

        List.ItemLoad()
        dgcItem.DataSource = List.ItemData
        dgcObj.DataSource = List.ObjData
    End Sub

    ''' <summary>
    ''' Keeps one blank row at the end of the item grid while adding or editing. Without _Step = 1,
    ''' a row is added only when focus is on the last row and that row has an ItemID. With three
    ''' rows, focus on the third with ItemID filled adds a fourth, and focus on the second adds
    ''' nothing. _Step = 1 skips these checks.
    ''' </summary>
    Private Sub ItemAddRow(Optional ByVal _Step As Byte = 0)
        If iStatus <= 1 Then Return
        If List.ItemData Is Nothing Then Return
        List.ItemData.AcceptChanges()
        If _Step = 1 Then GoTo L001
        If dgvItem.RowCount > 0 Then
            If dgvItem.FocusedRowHandle < dgvItem.RowCount - 1 Then Return
            If dgvItem.GetRowCellValue(dgvItem.FocusedRowHandle, "ItemID").Equals("") Then Return
        End If
L001:
        Dim nRow As DataRow = List.ItemNew
    End Sub

    ''' <summary>
    ''' Checks each item row against the selected calculation code, clears the fields that do not
    ''' belong to it and marks bad cells. An empty grid is reported through the action bar message
    ''' instead.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim IsOK As Boolean = True
        dgvItem.ErrorReset()
        dgvObj.ErrorReset()

        If dgvItem.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        List.ItemData.AcceptChanges()
        With List.ItemData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                ' A last row with no ItemID is the blank row kept by ItemAddRow and is skipped. A
                ' blank ItemID on any earlier row is an error, and its column is made visible so
                ' the mark can be seen.
                If .Rows(i)("ItemID").Equals("") AndAlso i = .Rows.Count - 1 Then
                    Continue For
                ElseIf .Rows(i)("ItemID").Equals("") Then
                    .Rows(i).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("ItemID").Visible = True
                End If
                ' For C01 and C04, only one of UnitDis1 and UnitDis2 may be set. Both 0 marks both
                ' cells, both above 0 marks both, and 5000 with 0 passes. BaseAmt and PerDis are
                ' then cleared to 0.
                If {"C01", "C04"}.Contains(cmbCalcID.Text) Then
                    If .Rows(i)("UnitDis1") = 0 AndAlso .Rows(i)("UnitDis2") = 0 Then
                        .Rows(i).SetColumnError("UnitDis1", "Anh/Chị phải nhập Giá theo ĐVT 1 hoặc Giá theo ĐVT 2")
                        .Rows(i).SetColumnError("UnitDis2", "Anh/Chị phải nhập Giá theo ĐVT 1 hoặc Giá theo ĐVT 2")
                        dgvItem.Columns("UnitDis1").Visible = True
                        dgvItem.Columns("UnitDis2").Visible = True
                    End If
                    If .Rows(i)("UnitDis1") > 0 AndAlso .Rows(i)("UnitDis2") > 0 Then
                        .Rows(i).SetColumnError("UnitDis1", "Anh/Chị chỉ nhập Giá theo ĐVT 1 hoặc Giá theo ĐVT 2")
                        .Rows(i).SetColumnError("UnitDis2", "Anh/Chị chỉ nhập Giá theo ĐVT 1 hoặc Giá theo ĐVT 2")
                    End If
                    .Rows(i).Item("BaseAmt") = 0
                    .Rows(i).Item("PerDis") = 0
                Else
                    ' For any other code the quantity and unit-price fields are cleared and PerDis
                    ' must be non-zero.
                    .Rows(i).Item("QtyUM1") = 0
                    .Rows(i).Item("QtyUM2") = 0
                    .Rows(i).Item("UnitDis1") = 0
                    .Rows(i).Item("UnitDis2") = 0
                    If .Rows(i)("PerDis") = 0 Then .Rows(i).SetColumnError("PerDis", "Anh/Chị phải nhập tỉ lệ % chiết khấu")
                End If
                ' With C03 or C06, the row's iItem (copied from the item lookup when ItemID was
                ' picked) must not be above 0.
                If {"C03", "C06"}.Contains(cmbCalcID.Text) Then
                    If .Rows(i).Item("iItem") > 0 Then
                        .Rows(i).SetColumnError("ItemID", "Anh/Chị phải chọn mã hàng chiết khấu là loại Dịch vụ")
                    End If
                End If
                ' RowError gives the row itself an error mark in the grid besides the marked
                ' cells.
                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            ' DataTable.HasErrors is True when any row has an error, so one bad row fails the
            ' whole check.
            If .HasErrors Then IsOK = False
        End With

        IsCheckDetail = IsOK
    End Function
#End Region

#Region "dgvObj"
    ''' <summary>
    ''' Same editing setup as GridItem for the object grid, with its layout stored under the menu id
    ''' plus "O".
    ''' </summary>
    Private Sub GridObj()
        dgcObj.Dock = DockStyle.Fill
        Dim gLay As New JS_GridLayout
        With gLay
            .GridID = MenuAllow.MenuID & "O"
            .GridView = dgvObj
            .Layout()
        End With
        With dgvObj
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    ''' <summary>
    ''' Object-grid counterpart of ItemAddRow, without the forced mode. A blank row is appended only
    ''' in add or edit mode, and only when focus is on the last row and that row has an ObjectID.
    ''' The footer totals are refreshed first.
    ''' </summary>
    Private Sub ObjAddRow()
        If iStatus <= 1 Then Return
        If List.ObjData Is Nothing Then Return
        List.ObjData.AcceptChanges()
        dgvObj.UpdateTotalSummary()
        If dgvObj.RowCount > 0 Then
            If dgvObj.FocusedRowHandle < dgvObj.RowCount - 1 Then Exit Sub
            If dgvObj.GetRowCellValue(dgvObj.FocusedRowHandle, "ObjectID").Equals("") Then Exit Sub
        End If

        List.ObjNew()
    End Sub
#End Region

#Region "dgvItem"
    ''' <summary>
    ''' When an ItemID is picked, the matching row of the lookup editor supplies the name, both
    ''' units and iItem. A key that is not found leaves the row unchanged. ItemAddRow then appends
    ''' the next blank row if this was the last one.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Return
        Dim row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If row Is Nothing Then Return

        Select Case e.Column.Name
            Case "ItemID"
                Dim s As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If s Is Nothing Then Return
                Dim key As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim rS As Object = s.GetRowByKeyValue(key)
                If rS Is Nothing Then Return
                With row
                    .Item("ItemName1") = rS.Item("ItemName1")
                    .Item("UMID1") = rS.Item("UMID1")
                    .Item("UMID2") = rS.Item("UMID2")
                    .Item("iItem") = rS.Item("iItem")
                End With
                ItemAddRow()
        End Select
    End Sub

    ''' <summary>
    ''' Focus changes while the mouse is moving are ignored; otherwise reaching a filled last row
    ''' appends a blank one.
    ''' </summary>
    Private Sub dgvItem_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvItem.FocusedRowChanged
        If dgvItem.MouseMoving Then Exit Sub
        ItemAddRow()
    End Sub

    ''' <summary>
    ''' Clicking an empty item grid in add or edit mode starts the first row, but only once the
    ''' header passes BefSave(1).
    ''' </summary>
    Private Sub dgvItem_Click(sender As Object, e As EventArgs) Handles dgvItem.Click
        If iStatus <= 1 Then Exit Sub
        If dgvItem.RowCount > 0 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        ItemAddRow()
    End Sub
#End Region

#Region "dgvObj"
    ''' <summary>
    ''' Same lookup as for items, copying only ObjectName1 and then appending a blank object row
    ''' when needed.
    ''' </summary>
    Private Sub dgvObj_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvObj.CellValueChanged
        If iStatus <= 1 Then Return
        Dim row As DataRow = dgvObj.GetDataRow(e.RowHandle)
        If row Is Nothing Then Return

        Select Case e.Column.Name
            Case "ObjectID"
                Dim s As JS_SearchX = TryCast(dgvObj.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If s Is Nothing Then Return
                Dim key As String = dgvObj.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim rS As Object = s.GetRowByKeyValue(key)
                If rS Is Nothing Then Return
                With row
                    .Item("ObjectName1") = rS.Item("ObjectName1")
                End With
                ObjAddRow()
        End Select
    End Sub

    Private Sub dgvObj_RowCopied(sender As Object, e As EventArgs) Handles dgvObj.RowCopied
    End Sub

    Private Sub dgvObj_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvObj.FocusedRowChanged
        If dgvObj.MouseMoving Then Exit Sub
        ObjAddRow()
    End Sub

    ''' <summary>
    ''' Same rule as dgvItem_Click, for the object grid.
    ''' </summary>
    Private Sub dgvObj_Click(sender As Object, e As EventArgs) Handles dgvObj.Click
        If iStatus <= 1 Then Exit Sub
        If dgvObj.RowCount > 0 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        ObjAddRow()
    End Sub
#End Region

    ''' <summary>
    ''' Selects every page of tabList from last to first, and for each one walks every page of
    ''' tabCommon and tabDetail the same way. This leaves the first page of each control selected;
    ''' only then is the tools popup set to close on an outside click.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For m As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = m

            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next

            For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = i
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Order matters here. The transaction settings are fetched for the menu and shared with List
    ''' first. Grid layouts are applied before the *_DataLoad calls read the ColumnEdit of named
    ''' columns. The combos are filled before DataBind binds their Text.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
#Region ""
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
#End Region

        GridList()
        GridItem()
        GridObj()
        Object_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the row id box while keeping it on the form and bound, so its
        ' TextChanged still drives DetailLoad.
        txtMRowID.Width = 0

        ' Adds a Copy entry under the Add button; its "Copy" tag is handled in
        ' JS_ActionBar1_MenuClick.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Fires when ListBind moves to another header. Details reload only while viewing and only on
    ''' the document tab, so rows being typed in add or edit mode are not replaced here.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not Me.tabList.SelectedTabPage Is pageDoc Then Exit Sub
        DetailLoad()
    End Sub

    ''' <summary>
    ''' On the list tab the grid filter applies only outside add and edit mode. On the document tab
    ''' the filter is off, and the details reload when viewing.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()

        End Select
    End Sub

    ''' <summary>
    ''' Any loaded header means viewing (1); none means 0.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    ''' <summary>
    ''' Selecting pageDoc raises tabList_SelectedPageChanged, which loads the details when viewing.
    ''' </summary>
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Each of these four handlers shows the CodeName of the selected code in the text box beside
    ''' its combo.
    ''' </summary>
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
    ''' <summary>
    ''' Works only while viewing. The "Task" button opens the task panel for this header's row id
    ''' and MatrixID; any other button opens the entry panel for the header and its branch.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim aTask As New AP_clsTasks

                With aTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMatrixID.Text
                End With

                AP.Func.AP_ShowTaskPanel(aTask)
            Case Else
                Dim pFR As New JS_ParaFR
                With pFR
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .SessionID = ""
                End With
                AP.Func.AP_ShowEntryPanel(pFR, tabList)
        End Select
    End Sub

#Region "ToolBar"
    ''' <summary>
    ''' iStatus becomes 2 before ListAdd, so a TextChanged raised while the new header becomes
    ''' current returns early. DetailLoad is then called directly to bind the new record's details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()

        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A "Deny" tag on the sender skips the delete. After ListDel succeeds, the header at the old
    ''' position is removed from the binding and the status is recomputed from what remains.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)

            ' The position stays on the same index if a record still occupies it; otherwise it
            ' moves to the last record. Deleting index 2 of 5 shows the next one at index 2;
            ' deleting index 4 of 5 moves to the new last, index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' With no header left, DetailLoad is called directly to rebind the detail grids.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' As with Add, the status is set to 3 before ListEdit so the text-change reload is skipped.
    ''' The details are then loaded for editing and focus goes to MatrixID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        iStatus = 3
        List.ListEdit()

        DetailLoad()
        txtMatrixID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' One row ticked, or the document page shown: the shown policy alone; else the ticked ones.
        Dim sFilter As String = ""
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then sFilter = txtMRowID.Text
        ' The value ListPrt returns for this grid, filter and MRowID key is stored as
        ' List.SessionID before ListPrint runs.
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, sFilter, "MRowID")
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Runs the full check first, then one new session id is shared by the three saves: items,
    ''' objects, then the header. A failed step stops with the form still in add or edit mode. Only
    ''' a successful header save returns to viewing and reloads the saved details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            If Not .ObjSave() Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Undoing an add drops the new header at the current position and returns to 1, or to 0 if
    ''' none remain. Undoing an edit restores the header's values with RejectChanges. Details are
    ''' reloaded in both cases, discarding unsaved detail rows.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount() >= 1 Then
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
    ''' Runs on each status change. It clears error marks, closes the tools popup, enables the list
    ''' grid and find bar only when CanClose is true, and makes the detail grids editable only in
    ''' add or edit mode. Filters and sorting are cleared so detail rows show in table order.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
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

        With dgvObj
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 2, 3
                tabList.SelectedTabPage = pageDoc
                txtMatrixID.Focus()
            Case Else

        End Select

    End Sub

#Region "Menu Kho"
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    ''' <summary>
    ''' The N key of the action bar's control shortcut runs Copy, matching the "Ctrl+N" label given
    ''' in Me_Load.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Needs Add to be allowed and a current header (iStatus above 0). It switches to the document
    ''' tab and enters add mode before ListCopy, so the text-change reload is skipped.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub
        tabList.SelectedTabPage = pageDoc

        iStatus = 2
        List.ListCopy()
    End Sub
#End Region
#End Region

#Region "Tiện ích"
    ''' <summary>
    ''' Toggles the tools popup; Excel import is enabled only in add or edit mode.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = iStatus > 1
        End If
    End Sub

    '--btnExcel
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' The header must pass first. The popup is kept open while the dialog is up and is set
        ' back to close on an outside click at the end.
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim fExcel As New AP_ImportExcel With {.Excel = MenuAllow.MenuID & ".xlsx"}
        If fExcel.ShowDialog = DialogResult.OK Then
            ' Both paths reach L001. On success Err.Description is empty and no message shows; on
            ' an error the rebinding and popup hide are skipped. The wait form is closed either
            ' way.
            On Error GoTo L001
            JS_WaitFormShow()
            List.ItemExcel()
            dgcItem.DataSource = List.ItemData
            flpTools.HidePopup()
L001:
            Dim sErr As String = Err.Description
            JS_WaitFormClose()
            If sErr <> "" Then MsgBox(sErr, MsgBoxStyle.Exclamation, Me.Text)
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Opens the multi-item picker, limited to unlocked items outside the listed iItem values. Each
    ''' chosen id gets a forced row from ItemAddRow(1) and has its ItemID set through the view. That
    ''' raises CellValueChanged, so the name, units and iItem are filled as for a typed entry.
    ''' </summary>
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim jM As New AP_frmItemMulti
        With jM.List
            .ListID = "CLI"
            .FilterID = "CLI"
            .MenuID = "CLI"
            .Except = "(IsLocked=0) AND (iItem NOT IN (3,4,5))"
        End With

        If jM.ShowDialog = DialogResult.OK Then
            ' A filter typed in the filter row is cleared first, so that the last row is the
            ' appended one.
            dgvItem.ActiveFilter.Clear()
            With jM.SelectedList
                For i As Integer = 0 To .Count - 1
                    ItemAddRow(1)
                    ' The new row's handle is taken as the table's last index, which holds only
                    ' because the filter was just cleared and sorting is off in GridItem.
                    dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", .Item(i))
                Next
            End With

            JS_DelRow(List.ItemData, "ItemID", "", 4)
        End If

        jM = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region

End Class
