' Provides a form for browsing, adding, editing, deleting, printing and saving result documents.
' Each document has a master record plus two child grids, one of services (detail) and one of
' items. The List object holds the master table, detail table and item table, and its ListBind is
' the one binding source shared by the list grid, the action bar and every bound control. Moving
' the current master row changes the hidden txtERmRowID, which reloads detail and items while the
' document page is showing. The inherited iStatus drives editing: 0 means no rows, 1 viewing, 2
' adding and 3 editing. Saving runs BefSave validation and then writes detail, items and master
' under one new session ID; Option Compare Text makes =, Like and Select Case string tests here
' case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class EM_frmResult : Inherits JS_Form
    ''' <summary>
    ''' List is shared by nearly every method below. Its ListBind position is the current document
    ''' for the grid, the action bar and all bound editors at once.
    ''' </summary>
    Private Property List As New EM_clsResult
    ''' <summary>
    ''' Applies the saved layout stored under the menu ID, then turns on checkbox multi-selection.
    ''' ClickPrint reads that selection when more than one row is checked.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim GridList As New JS_GridLayout
        With GridList
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    ''' <summary>
    ''' The default filter comes from List.Trans.iLoad, which Me_Load fills before this runs. A
    ''' value of 1 shows today's ResultDate, 2 shows the current PeriodID, and any other value shows
    ''' rows whose iResult is 0. The search then runs at once so the list is filled when the form
    ''' opens.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _FindBy As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With _FindBy
                    .DataField = "ResultDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                With _FindBy
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With _FindBy
                    .DataField = "iResult"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select
        With Me.JS_FindBar1
            .IsCustomImp = True
            .DockPanel = Me.DockPanel1
            .FindDefaultAdd(_FindBy)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Hides the find panel after the first search so it does not cover the list.
        Me.DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Runs on every activation. It lets another form open a specific document by putting its
    ''' number into MenuAllow.EntryID.
    ''' </summary>
    Private Sub Thrilldown()
        ' An empty EntryID means no request is pending.
        If MenuAllow.EntryID.Equals("") Then Return
        ' Skipped while adding or editing so the current unsaved document is not replaced. The
        ' EntryID stays set and is used on a later activation in view mode.
        If iStatus > 1 Then Return
        Dim FindBy As New JS_Find
        With FindBy
            .DataField = "ResultID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        ' Clears the default filters so only the ResultID match applies to this search.
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(FindBy)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing the request means it is served only once, not on every later activation.
        MenuAllow.EntryID = ""
    End Sub
    ''' <summary>
    ''' Fills the lookups: branches that are not locked, three system-code combos chosen by
    ''' FilterID, and models that are not locked and whose category has IsMaint=1. The branch
    ''' combo's IsEdit column is read later to enable btnAutoID.
    ''' </summary>
    Private Sub ComboLoad()
        Dim Branch As New AD_cmbBranchList
        With Branch
            .MenuID = MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim iApp As New AP_cmbSystemList
        With iApp
            .Combo = Me.cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim iClosed As New AP_cmbSystemList
        With iClosed
            .Combo = Me.cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
        Dim ItemResult As New AP_cmbSystemList
        With ItemResult
            .Combo = Me.cmbiResult
            .FilterID = "iResultER"
            .DataLoad()
        End With

        Dim Model As New EM_slkModel
        With Model
            .Search = Me.slkModelID
            .Where = " WHERE ((M.IsLocked=0) AND (C.IsMaint=1))"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds every editor to List.ListBind with formatting turned on. The hidden txtERmRowID bound
    ''' to MRowID acts as the row-change signal, and txtEOmRowID keeps the linked order's MRowID
    ''' that EO_Load uses.
    ''' </summary>
    Private Sub DataBind()
        Me.txtERmRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        Me.txtResultID.DataBindings.Add(New Binding("Text", List.ListBind, "ResultID", True))
        Me.cldResultDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "ResultDate", True))

        Me.txtDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        Me.txtObjectName.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectName1", True))
        Me.slkModelID.DataBindings.Add(New Binding("Text", List.ListBind, "ModelID", True))
        Me.txtMachineID.DataBindings.Add(New Binding("Text", List.ListBind, "MachineID", True))
        Me.txtWorkID.DataBindings.Add(New Binding("Text", List.ListBind, "WorkID", True))
        Me.txtWorkName.DataBindings.Add(New Binding("Text", List.ListBind, "WorkName1", True))
        Me.txtEOmRowID.DataBindings.Add(New Binding("Text", List.ListBind, "EOMRowID", True))
        Me.txtEOID.DataBindings.Add(New Binding("Text", List.ListBind, "OrderID", True))

        Me.cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        Me.txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        Me.txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        Me.cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        Me.cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        Me.txtReview.DataBindings.Add(New Binding("Text", List.ListBind, "Review", True))
        Me.txtReviewer.DataBindings.Add(New Binding("Text", List.ListBind, "Reviewer", True))
        Me.cmbiResult.DataBindings.Add(New Binding("Text", List.ListBind, "iResult", True))
    End Sub
    ''' <summary>
    ''' Reloads the master table with the find bar's where clause and rebinds the grid and action
    ''' bar. The new grid source raises dgvList_DataSourceChanged, which resets iStatus to 0 or 1.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown, so binding changes during Load do not trigger
    ''' queries. After that it loads detail and item rows for the current master row and rebinds
    ''' both child grids.
    ''' </summary>
    Private Sub DetailLoad()
        If Me.IsShowed = False Then Return
        List.DetailLoad()
        List.ItemLoad()
        dgcDetail.DataSource = List.DetailData
        dgcItem.DataSource = List.ItemData
    End Sub
    ''' <summary>
    ''' Brings the document page forward and gives the action bar the current status, menu, MRowID,
    ''' branch and date. The Bef handlers call this before delete, edit and save, so the action bar
    ''' acts on the document that is on screen.
    ''' </summary>
    Private Sub SetActionBar()
        Me.tabList.SelectedTabPage = pageDoc
        With Me.JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = Me.txtERmRowID.Text
            .Info.BranchID = Me.cmbBranchID.Text
            .Info.DocumentDate = Me.cldResultDate.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' With isGetID True, it takes the next number now, shows it in txtResultID and writes the
    ''' controls into the row (btnAutoID outside view mode). With False, it only fixes the number
    ''' rule and hands Code to List, so the number is assigned during saving (BefSave when adding
    ''' with automatic numbering).
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim Code As New AD_clsTransCode
        With Code
            .TransID = MenuAllow.MenuID
            .EntryDate = Me.cldResultDate.DateTime
            .DataID = 1
            .BranchID = Me.cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""
            If isGetID Then
                .GetNextID()
                Me.txtResultID.Text = Code.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = Code
            End If
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when every check passes. iStep 1 checks only branch and model, which is
    ''' the minimum needed before numbering, order picking or multi-item entry. Any other step also
    ''' checks memo, machine, result, both child grids and the document number.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ErrorPro.Clear()
        ' Control values are written into the row first so that ListExists and later saving see
        ' what is on screen.
        List.ListWrite()
        List.iSave = iStatus
        BefSave = False
        ' Each result is stored before the test so that both controls get checked, not only the
        ' first empty one.
        Dim erBranchID As Boolean = JS_ErrorValidate(Me.cmbBranchID, "")
        Dim erModelID As Boolean = JS_ErrorValidate(Me.slkModelID, "")
        If erBranchID Or erModelID Then GoTo Done
        If iStep <> 1 Then
            Me.txtMemo2.Focus()
            Dim erMemo1 As Boolean = JS_ErrorValidate(Me.txtMemo1, "")
            Dim erMachineID As Boolean = JS_ErrorValidate(Me.txtMachineID, "")
            Dim erResult As Boolean = JS_ErrorValidate(Me.cmbiResult, "")
            If erMemo1 Or erMachineID Or erResult Then GoTo Done

            If IsCheckDetail() = False Then GoTo Done
            If IsCheckItem() = False Then GoTo Done

            ' When numbering is automatic and a new document is being added, the number is fixed
            ' here and no typed number is needed. Otherwise a typed number is required and must
            ' not already exist. ListExists returning true puts a duplicate-number error on
            ' txtResultID.
            If List.Trans.IsAuto = True AndAlso Me.iStatus = 2 Then
                SetAutoID(False)
            Else
                Dim erSoChungTu As Boolean = JS_ErrorValidate(Me.txtResultID, "")
                If erSoChungTu Then GoTo Done
                If List.ListExists() Then
                    JS_ErrorPro.SetIconAlignment(Me.txtResultID, ErrorIconAlignment.MiddleLeft)
                    JS_ErrorPro.SetError(Me.txtResultID, "Số chứng từ bị trùng.")
                    GoTo Done
                End If
            End If
        End If
        BefSave = True
' Every failed check jumps here past BefSave = True, so the function returns False and the error
' alert panel is shown.
Done:
        If Not BefSave Then Func.AP_ShowAlertPanel("ErrorSave")
    End Function

    ''' <summary>
    ''' Feeds the ItemID search editor with the shared item table, filtered to rows whose iItem is
    ''' 3, 4 or 5.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim slkItemList As New Welvotro.CL.CL_slkItemList()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim ItemQuery As EnumerableRowCollection(Of DataRow) =
            From row In JS_Common.JS_dtItem.AsEnumerable()
            Where {3, 4, 5}.Contains(row.Field(Of Byte)("iItem"))
            Select row
        With slkItemList
            .SearchX = SearchX
            .DataSet(JS_Data.JS_Linq2Table(ItemQuery, JS_Common.JS_dtItem))
        End With

        ' The first call comes during Load, before the form is shown, and subscribes this method
        ' to AftRefresh. Later calls from that event find IsShowed true and return here, so the
        ' handler is never added twice.
        If IsShowed Then Return

        AddHandler SearchX.AftRefresh, AddressOf Item_DataLoad
    End Sub
    ''' <summary>
    ''' Works the same way as Item_DataLoad, but for colors. Copy gives the editor its own table,
    ''' separate from the shared JS_dtColor.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim slkItemColor As New CL_slkItemColor
        With slkItemColor
            .SearchX = SearchX
            .DataSet(JS_Common.JS_dtColor.Copy)
        End With

        If IsShowed Then Return

        With SearchX
            AddHandler .AftRefresh, AddressOf Color_DataLoad
        End With
    End Sub
    ''' <summary>
    ''' Works the same way as Color_DataLoad, using a copy of the shared size table.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim slkItemSize As New CL_slkItemSize
        With slkItemSize
            .SearchX = SearchX
            .DataSet(JS_Common.JS_dtSize.Copy)
        End With

        If IsShowed Then Return

        With SearchX
            AddHandler .AftRefresh, AddressOf Size_DataLoad
        End With
    End Sub
    '{Detail}
#Region "Detail"
    '[GRID]
    Private Sub GridDetail()
        ' The layout key is the menu ID plus "D", which keeps it apart from the list layout and
        ' from the item grid's "I" layout.
        dgcDetail.Dock = DockStyle.Fill
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        ' The service lookup offers only services that are not locked.
        Dim SearchX As JS_SearchX = TryCast(dgvDetail.Columns("ServiceID").ColumnEdit, JS_SearchX)
        Dim slkService As New EM_slkService
        With slkService
            .SearchX = SearchX
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    '[EVENTS]
    Private Function IsCheckDetail() As Boolean
        ' AcceptChanges runs first and marks every current detail row as unchanged before the
        ' checks.
        IsCheckDetail = True
        List.DetailData.AcceptChanges()
        ' An empty grid fails at once, and the message is shown through the action bar instead of
        ' cell markers.
        If Not (dgvDetail.RowCount > 0) Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            IsCheckDetail = False : Exit Function
        End If
        dgvDetail.ErrorReset()
        ' Rows whose ServiceID is "" count as blank entry rows and are skipped. A DBNull ServiceID
        ' does not equal "", so such a row is still checked.
        For Each row As DataRow In List.DetailData.Rows
            row.ClearErrors()
            If row("ServiceID").Equals("") Then Continue For

            If (JS_Funs.JS_IsNull(row("StructureText"), "").Equals("")) Then
                row.SetColumnError("StructureText", "Ô (Cell) này bắt buộc nhập.")
                ' The column is made visible so the user can see the cell marker, even if the
                ' layout had hidden it.
                dgvDetail.Columns("StructureText").Visible = True
            End If

            If row.HasErrors = False Then Continue For
            row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        ' The result depends on the table's HasErrors, so any row marked in the loop makes the
        ' check fail.
        If List.DetailData.HasErrors Then IsCheckDetail = False
    End Function
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' Lookups fill in names only while adding or editing. In view mode, values come from the
        ' database.
        If Me.iStatus <= 1 Then Return
        Dim row As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        If row Is Nothing Then Return

        Select Case e.Column.Name
            Case "ServiceID"
                Dim SearchX As JS_SearchX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If SearchX Is Nothing Then Return
                ' If the key is not found in the service editor, the row is left as it is.
                Dim Key As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim row1 As Object = SearchX.GetRowByKeyValue(Key)
                If row1 Is Nothing Then Return
                With row
                    .Item("ServiceName1") = row1.Item("ServiceName1")
                End With
            Case Else
        End Select
    End Sub
    Private Sub dgvDetail_ButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvDetail.ButtonEditClick
        ' The ellipsis on StructureText opens the structure browser in view mode for the current
        ' model, using a clone of MenuAllow pointed at menu EMLS. On OK, both the text and ID are
        ' copied into the focused row.
        If dgvDetail.FocusedColumn.Name.Equals("StructureText") Then
            Dim MenuChild As JS_MenuAllow = MenuAllow.Clone
            With MenuChild
                .MenuID = "EMLS"
                .EntryID = Me.slkModelID.Text
                .iStatus = 1
            End With
            Dim [Structure] As New EM_frmStructure
            With [Structure]
                .IsView = True
                .MenuAllow = MenuChild
                If .ShowDialog(Me) = DialogResult.OK Then
                    Dim _List As DataRow = .ListRow
                    Dim _row As DataRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
                    _row.Item("StructureText") = _List.Item("ChildText1")
                    _row.Item("StructureID") = _List.Item("ChildID")
                    ' SetFocusedValue updates the open cell editor too, so closing the editor does
                    ' not write the old text back over the new one.
                    dgvDetail.SetFocusedValue(_List.Item("ChildText1"))
                End If
            End With
            [Structure].Dispose()
        End If
    End Sub
    ''' <summary>
    ''' StructureID is copied together with StructureText, so a row filled by copy-down gets the ID
    ''' that matches the text it shows.
    ''' </summary>
    Private Sub dgvDetail_CopyDowned(row1 As DataRow, row2 As DataRow) Handles dgvDetail.CopyDowned
        If row1 Is Nothing Then Return
        If row2 Is Nothing Then Return
        row2.Item("StructureID") = row1.Item("StructureID")
        row2.Item("StructureText") = row1.Item("StructureText")
    End Sub
#End Region
    '{Item}
#Region "Item"
    '[GRID]
    Private Sub GridItem()
        ' Uses the same settings as the detail grid, with layout key menu ID plus "I" and a wider
        ' ItemID column.
        dgcItem.Dock = DockStyle.Fill
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .Columns("ItemID").MinWidth = 150
        End With
    End Sub
    '[EVENTS]
    Private Function IsCheckItem() As Boolean
        ' Unlike IsCheckDetail, this has no empty-grid check, so a document with no item rows
        ' passes.
        IsCheckItem = True
        dgvItem.ErrorReset()
        List.ItemData.AcceptChanges()
        For Each row As DataRow In List.ItemData.Rows
            row.ClearErrors()
            ' Item rows with ItemID "" are treated as blank and skipped.
            If row("ItemID").Equals("") Then Continue For

            '{IsColor}
            If CBool(row("IsColor")) = True Then
                If (JS_Funs.JS_IsNull(row("ColorID"), "").Equals("")) Then
                    row.SetColumnError("ColorID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("ColorID").Visible = True
                End If
            End If

            '{IsSize}
            If CBool(row("IsSize")) = True Then
                If (JS_Funs.JS_IsNull(row("SizeID"), "").Equals("")) Then
                    row.SetColumnError("SizeID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("SizeID").Visible = True
                End If
            End If
            ' StructureText is required on every item row that is not blank, whatever the item's
            ' flags are.
            If (JS_Funs.JS_IsNull(row("StructureText"), "").Equals("")) Then
                row.SetColumnError("StructureText", "Ô (Cell) này bắt buộc nhập.")
                dgvItem.Columns("StructureText").Visible = True
            End If

            If row.HasErrors = False Then Continue For
            row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If List.ItemData.HasErrors Then IsCheckItem = False
    End Function
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' Only active while adding or editing, like the detail handler.
        If iStatus <= 1 Then Return
        Dim row As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If row Is Nothing Then Return

        Select Case e.Column.Name
            Case "ItemID"
                Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If SearchX Is Nothing Then Return
                Dim Key As String = dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim row1 As Object = SearchX.GetRowByKeyValue(Key)
                If row1 Is Nothing Then Return
                ' The unit and the IsColor/IsSize flags copied here are what IsCheckItem later
                ' enforces.
                With row
                    .Item("ItemName1") = row1.Item("ItemName1")
                    .Item("UMID1") = row1.Item("UMID1")
                    .Item("IsColor") = row1.Item("IsColor")
                    .Item("IsSize") = row1.Item("IsSize")
                End With
            Case Else
        End Select
    End Sub
    Private Sub dgvItem_ButtonEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        ' Mirrors dgvDetail_ButtonEditClick for the item grid: it picks a structure of the current
        ' model and writes the text and ID into the focused item row.
        If dgvItem.FocusedColumn.Name.Equals("StructureText") Then
            Dim MenuChild As JS_MenuAllow = MenuAllow.Clone
            With MenuChild
                .MenuID = "EMLS"
                .EntryID = Me.slkModelID.Text
                .iStatus = 1
            End With
            Dim [Structure] As New EM_frmStructure
            With [Structure]
                .IsView = True
                .MenuAllow = MenuChild
                If .ShowDialog(Me) = DialogResult.OK Then
                    Dim _List As DataRow = .ListRow
                    Dim _row As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
                    _row.Item("StructureText") = _List.Item("ChildText1")
                    _row.Item("StructureID") = _List.Item("ChildID")
                    dgvItem.SetFocusedValue(_List.Item("ChildText1"))
                End If
            End With
            [Structure].Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Keeps StructureID matched to StructureText when a value is copied down between item rows.
    ''' </summary>
    Private Sub dgvItem_CopyDowned(row1 As DataRow, row2 As DataRow) Handles dgvItem.CopyDowned
        If row1 Is Nothing Then Return
        If row2 Is Nothing Then Return
        row2.Item("StructureID") = row1.Item("StructureID")
        row2.Item("StructureText") = row1.Item("StructureText")
    End Sub
#End Region

    ''' <summary>
    ''' Each activation checks whether another form has asked to open a specific document.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Selects every page of tabList from last to first. Within each one, it also cycles
        ' tabCommon and tabDetail from last to first, so every page gets selected once and each
        ' tab control ends on its first page.
        For iRow As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            Me.tabList.SelectedTabPageIndex = iRow
            For jRow As Integer = Me.tabCommon.TabPages.Count - 1 To 0 Step -1
                Me.tabCommon.SelectedTabPageIndex = jRow
            Next
            For kRow As Integer = Me.tabDetail.TabPages.Count - 1 To 0 Step -1
                Me.tabDetail.SelectedTabPageIndex = kRow
            Next
        Next
    End Sub
    ''' <summary>
    ''' Order matters here. Trans must be loaded before FindBarLoad reads iLoad. The grids must be
    ''' laid out before the lookup loaders read their column editors. Data binding comes last, once
    ''' the combos have their sources.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridDetail()
        GridItem()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' The two row-ID boxes have zero width, so they stay invisible but still hold bound values
        ' and raise events.
        txtERmRowID.Width = 0
        txtEOmRowID.Width = 0
    End Sub
    '@THAY ĐỔI VỊ TRÍ CON TRỎ MASTER
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtERmRowID.TextChanged
        ' Reacts only in view or empty mode and only while the document page is showing. Together
        ' with tabList_SelectedPageChanged, this means child rows load only when a document is
        ' actually displayed.
        If Me.iStatus > 1 Then Return
        If Not Me.tabList.SelectedTabPage Is pageDoc Then Return
        ' Reads the branch into the combo from the binding now, so IsEdit below is taken from the
        ' new row's branch and not the previous one.
        Me.cmbBranchID.DataBindings("Text").ReadValue()
        ' Renumbering in view mode is allowed only when the branch's IsEdit column is true. A
        ' missing value defaults to 0, which disables it.
        Me.btnAutoID.Enabled = Me.iStatus = 1 AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0))
        DetailLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' Going back to the list re-enables its filter only outside add or edit mode.
                dgvList.ActiveFilterEnabled = Me.iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                ' While adding or editing, the child grids already hold the working rows, so they
                ' are not reloaded.
                If Me.iStatus > 1 Then Return
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any rebinding of the list returns the form to view mode (1), or to empty mode (0) when
        ' no rows came back.
        Me.iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    ''' <summary>
    ''' Colors only the ResultID cell of data rows: iResult 0 is shown in tomato, 2 in dark gray,
    ''' and any other value keeps the default look.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(ByVal sender As Object, ByVal e As Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        If e.Column.Name.Equals("ResultID") Then
            Dim row As DataRow = dgvList.GetDataRow(e.RowHandle)
            Select Case row.Item("iResult")
                Case 0
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                Case 2
                    e.Appearance.BackColor = Color.DarkGray
                    e.Appearance.BackColor2 = Color.DarkGray
            End Select
        End If
    End Sub

    '{TOOL}
#Region "[FINDBAR]"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        ' The find bar builds the where clause, and DataFind loads and rebinds the list with it.
        DataFind(Me.JS_FindBar1.Where)
    End Sub
#End Region
#Region "[COMBO CHANGE]"
    '@Add tên theo mã cho Lookup Combo
    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        ' Shows the code's description next to the combo whenever its value changes, including
        ' changes that come from binding.
        Me.txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        Me.txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiResult_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiResult.TextChanged
        Me.txtiResult.Text = cmbiResult.GetColumnValue("CodeName")
    End Sub
    Private Sub slkModelID_TextChanged(sender As Object, e As EventArgs) Handles slkModelID.TextChanged
        ' A machine belongs to a model. Changing the model while adding or editing clears the
        ' machine, so it must be picked again through btnEOID.
        If iStatus <= 1 Then Return
        txtMachineID.Text = ""
    End Sub
#End Region

    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        ' In view mode this opens the renumber dialog for the saved document and shows the new
        ' number on OK. In other modes it validates branch and model, then takes the next number
        ' from the sequence.
        If iStatus = 1 Then
            Dim ReID As New AP_frmReID
            With ReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = Me.txtERmRowID.Text
                .EntryID1 = Me.txtResultID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog() = DialogResult.OK Then Me.txtResultID.Text = .EntryID2
            End With
            ReID.Dispose()
        Else
            If BefSave(1) = False Then Return
            SetAutoID(True)
        End If
    End Sub
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Only in view mode. A "Task" tag opens the task panel for the current document, and any
        ' other tag opens the entry panel for it over tabList.
        If Not iStatus = 1 Then Return
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim TaskList As New AP_clsTasks
                With TaskList
                    .MenuID = MenuAllow.MenuID
                    .MRowID = Me.txtERmRowID.Text
                    .EntryID = Me.txtResultID.Text
                End With
                Welvotro.AP.Func.AP_ShowTaskPanel(TaskList)
            Case Else
                Dim ParaFR As New Libs.JS_ParaFR
                With ParaFR
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = Me.cmbBranchID.Text
                    .MRowID = Me.txtERmRowID.Text
                    .SessionID = ""
                End With
                Func.AP_ShowEntryPanel(ParaFR, Me.tabList)
        End Select
    End Sub

    '{Thanh Action (Toolbar)}
#Region "[Add]"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns the list filter off, so a filter cannot hide the row added next.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        '4.Gán lại trạng thái add hay view
        iStatus = 2
        '5.Chọn tab
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
        SetActionBar()
    End Sub
#End Region
#Region "[Delete]"
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag on the sender means the action bar refused the action, so nothing is done.
        If sender.Tag.Equals("Deny") Then Return
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            Me.iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Keeps the cursor at the same index when possible. For example, deleting index 4 of 5
            ' rows leaves 4 rows, and because 4 is not below 4, the cursor moves to the last row,
            ' index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' When no rows remain, there is no new current row to trigger a reload, so the child
            ' grids are reloaded directly.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
#End Region
#Region "[Edit]"
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Return
        '1.Chuyển form khi cần
        tabList.SelectedTabPage = pageDoc
        '3.Active detail các fields
        iStatus = 3
        Dim r As DataRow = List.ListPosition
        ' When approval is not in use for this transaction, entering edit sets the row's iApp to
        ' 3.
        If Not List.Trans.IsApp Then r.Item("iApp") = 3
    End Sub
#End Region
#Region "[Print]"
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim strID As String = ""
        ' When more than one list row is checked and the document page is not showing, strID stays
        ' empty and ListPrt works from the grid selection. Otherwise, only the displayed
        ' document's MRowID is printed.
        If dgvList.GetSelectedRows.Count > 1 AndAlso Not tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
        Else
            strID = Me.txtERmRowID.Text
        End If
        ' The value returned by ListPrt becomes the SessionID that ListPrint then uses.
        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, strID, "MRowID")
        List.ListPrint()
    End Sub
#End Region
    '[SAVE]
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Step 0 runs the full validation, including both child grids and the document number.
        If BefSave(0) = False Then Return
        '2.Khai báo session mới để lưu vào cơ sở dữ liệu và lưu vào các tables
        With List
            ' One new session ID links the detail, item and master saves. If any of them returns
            ' False, the form stays in add or edit mode.
            .SessionID = JS_NewID()
            If .DetailSave() = False Then Return
            If .ItemSave() = False Then Return
            If .ListSave() Then
                ' After a successful master save, the form returns to view mode and reloads the
                ' child rows as they were stored.
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
#Region "[Undo]"
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the new row at the action bar's Position. Undoing an edit rejects
        ' the master table's changes and calls ListEdit. Either way, DetailLoad then throws away
        ' unsaved child-grid edits by reloading them.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                Me.iStatus = IIf(List.ListCount < 1, 0, 1)
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                Me.iStatus = 1
        End Select
        DetailLoad()
    End Sub
#End Region
#Region "STATUS CHANGED"
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Resets the screen for the new status: error markers and the tools flyout are cleared,
        ' and the list and find bar are usable only while CanClose is true.
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = False
        txtReview.Enabled = Me.iStatus > 1
        With dgvDetail
            ' The child grids are editable only while adding or editing. Filters and sorting are
            ' cleared on every status change.
            .OptionsBehavior.ReadOnly = IIf(Me.iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(Me.iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
                ' Matches the rule in txtMRowID_TextChanged: in view mode, renumbering depends on
                ' the branch's IsEdit column.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                btnAutoID.Enabled = True
                ' When adding, the number box is editable only when numbering is manual, and focus
                ' goes to the first field the user can fill in. While editing, the number box is
                ' always locked.
                txtResultID.Enabled = Not List.Trans.IsAuto
                If txtResultID.Enabled Then txtResultID.Focus() Else cldResultDate.Focus()
            Case 3
                txtResultID.Enabled = False
                cldResultDate.Focus()
        End Select
    End Sub
#End Region
    '[FLYOUT TOOLS]
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                ' The "Tool" button toggles the flyout over the current detail page. The
                ' statements after Else run only when it opens, so btnMulti is enabled only while
                ' adding or editing.
                flpTools.OwnerControl = tabDetail.SelectedTabPage
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then flpTools.HidePopup() Else flpTools.ShowPopup() : btnMulti.Enabled = iStatus > 1
            Case Else
        End Select
    End Sub

    '[EOID Button]
    Private Sub EO_Load()
        ' Any error jumps to L0. Success also reaches L0, so the wait form is closed on both
        ' paths.
        On Error GoTo L0
        JS_WaitFormShow()
        ' SessionID carries the linked order's MRowID into EOID_Load, which refills the item and
        ' detail tables before the grids are rebound.
        List.SessionID = Me.txtEOmRowID.Text
        List.EOID_Load()
        dgcItem.DataSource = List.ItemData
        dgcDetail.DataSource = List.DetailData
L0:
        JS_WaitFormClose()
        ' Err.Number is nonzero only after an error. In that case the machine is cleared and the
        ' error text is shown.
        If Err.Number <> 0 Then
            Me.txtMachineID.Text = ""
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End If
    End Sub
    Private Sub btnEOID_Click(sender As Object, e As EventArgs) Handles btnEOID.Click
        ' Branch and model must be valid first, because the picker is filtered by branch, model
        ' and result date.
        If BefSave(1) = False Then Return
        Dim frm As New EM_frmResultGeo With {.BranchID = Me.cmbBranchID.Text, .ModelID = Me.slkModelID.Text, .ResultDate = Me.cldResultDate.DateTime}
        If frm.ShowDialog = DialogResult.OK Then
            Dim row As DataRow = frm.SelectedRow
            Me.txtDepartID.Text = row.Item("DepartID")
            Me.txtObjectName.Text = row.Item("ObjectName1")
            Me.txtMachineID.Text = row.Item("MachineID")
            Me.txtWorkID.Text = row.Item("WorkID")
            Me.txtWorkName.Text = row.Item("WorkName1")
            Me.txtEOID.Text = row.Item("OrderID")
            Me.txtEOmRowID.Text = row.Item("MRowID")
            Me.txtMemo1.Focus()
            ' The picked values are written into the bound row before EO_Load replaces the child
            ' tables from that order.
            List.ListWrite()
            EO_Load()
        End If
        frm.Dispose()
    End Sub
    'MULTI
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        ' Branch and model are checked before bulk item entry, just as they are for the other
        ' helpers.
        If BefSave(1) = False Then Return
        ' Outer-click closing is switched off while the dialog is open, so clicks inside the
        ' dialog do not close the flyout. It is switched back on at the end.
        flpTools.Options.CloseOnOuterClick = False
        Dim MultiSelected As New AP_frmItemMulti
        With MultiSelected
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            ' The picker offers only items that are not locked and whose iItem is 3, 4 or 5, the
            ' same set the ItemID editor uses.
            .List.Except = "((IsLocked=0) AND (iItem IN (3,4,5)))"
            If .ShowDialog(Me) = DialogResult.OK Then
                Dim _List As List(Of String)
                _List = .SelectedList
                For IRow As Integer = 0 To _List.Count - 1
                    ' Each picked ID gets a new item row, which is filled through the grid so the
                    ' lookup handler runs.
                    List.ItemNew()
                    ' This uses the last row index of the table's default view as the grid row
                    ' handle, so deleted rows are not counted. That holds only
                    ' while the item grid is unsorted and unfiltered; AllowSort is off, and
                    ' StatusChanged clears sorting and filters. Setting the value through the grid
                    ' raises CellValueChanged, which fills the name, unit and the IsColor/IsSize
                    ' flags.
                    dgvItem.SetRowCellValue(List.ItemData.DefaultView.Count - 1, "ItemID", _List(IRow))
                Next
                ' After all picks, JS_DelRow is called on ItemData with the ItemID column and an
                ' empty value, which targets item rows left without an item.
                Welvotro.Libs.JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        MultiSelected.Dispose()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
