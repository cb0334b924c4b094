' Maintains a list of documents, each with a header and three detail tables: items, employees and
' shifts. The find bar's Where clause feeds List.ListLoad. The list grid, the action bar and the
' bound header controls all share List.ListBind, so moving the current row changes txtMRowID, and
' its TextChanged handler reloads the detail tables. iStatus sets the mode: 0 for an empty list, 1
' for browsing, 2 for adding or copying, 3 for editing. The action bar handlers set it, and
' StatusChanged makes the grids read-only or editable from it. Saving runs BefSave, then writes
' items, employees, shifts and finally the header, and stops at the first failure.
Imports Welvotro.CL
Imports Welvotro.AP
Imports Welvotro.HR
Imports Welvotro.SVR

Imports Welvotro.Libs

Public Class HT_frmItemGroup2
    Inherits JS_Form

    ''' <summary>
    ''' Shared state for the whole form: the header binding source plus the ItemData, EmpData and
    ''' ShiftData tables that the grids display.
    ''' </summary>
    Private Property List As New HT_clsItemGroup
    Private Property HT As New HT_clsSetup

#Region "Grid's Functions"
    '   Lưới danh sách và chứng từ
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        ' The saved layout is keyed by the menu ID. The detail grids use the same ID with the
        ' suffixes I, E and S, so their layouts are stored separately.
        Dim VL As New JS_GridLayout With {.GridID = MenuAllow.MenuID, .GridView = dgvList}
        VL.Layout()
        VL = Nothing

        With dgvList
            ' Check Box
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' The default condition limits the search to the current period. Except restricts rows to
    ''' those whose H.MenuID equals this menu. Find at the end runs the first search while the form
    ''' loads.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim dtFindObj As New JS_Find With {.DataField = "PeriodID", .DataFunc = "Like", .DataValue = JS_PeriodID}
        With JS_FindBar1
            .IsCustomImp = True
            .IsLockNoneFind = True
            .DockPanel = DockPanel1
            .FindDefaultAdd(dtFindObj)
            .Except = "(H.MenuID='" + MenuAllow.MenuID + "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Fills the header lookups. The department search gets a copy of JS_dtDepart, so changes made
    ''' through the control stay off the shared table. The branch combo lists only unlocked
    ''' branches.
    ''' </summary>
    Private Sub ComboLoad()

        Dim cboSlkDepartList As New CL_slkDepartList
        With cboSlkDepartList
            .IsAllow = True
            .Search = Me.slkDepartID
            .DataSet(JS_dtDepart.Copy)
        End With
        Dim cboBranchList As New AD_cmbBranchList With {
            .MenuID = MenuAllow.MenuID,
            .Combo = cmbBranchID,
            .IsAllow = True,
            .iMRP = 2,
            .Where = " WHERE (IsLocked=0)"
        }
        cboBranchList.DataLoad()

        Dim cmbPeriodIDList As New AD_cmbPeriodList With {
            .Combo = cmbPeriodID,
            .iRange = 0,
            .iPeriodic = 1
        }
        cmbPeriodIDList.DataLoad()
    End Sub
#End Region

#Region "Bind's Functions"
    '   Liên kết dữ liệu
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))

        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "WorkDate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        chkIsShift.DataBindings.Add(New Binding("Checked", List.ListBind, "IsShift", True))

    End Sub
    ''' <summary>
    ''' Reloads the header list from the given WHERE text and reattaches it to both the grid and the
    ''' action bar. dgvList_DataSourceChanged then resets iStatus to 0 or 1 from the row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown, so binding changes made during Load trigger no
    ''' detail queries. After that it loads all three detail tables for the MRowID in txtMRowID and
    ''' points each detail grid at its table again.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.MRowID = txtMRowID.Text
        List.ItemLoad()
        List.EmpLoad()
        List.ShiftLoad()
        dgcItem.DataSource = List.ItemData
        dgcEmp.DataSource = List.EmpData
        dgcShift.DataSource = List.ShiftData
    End Sub
#End Region

#Region "Custome's Functions"
    ''' <summary>
    ''' Two levels of checking. With _Step 1, used by the tools buttons, it writes the header into
    ''' List and checks only that branch, department and period are filled and that the period is
    ''' not locked. With _Step 0, used by Save, it also sets the date, commits pending grid edits
    ''' and checks the detail rows.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        '   Kiểm tra nhập liệu trước khi lưu chứng từ
        JS_ErrorPro.Clear()
        List.iSave = iStatus
        List.ListWrite()

        ' Or, unlike OrElse, evaluates all three calls, so each empty control gets checked even
        ' after the first failure.
        If JS_ErrorValidate(cmbBranchID, "") Or
            JS_ErrorValidate(slkDepartID, "") Or
            JS_ErrorValidate(cmbPeriodID, "") Then Return False

        If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Return False

        If _Step = 1 Then Return True
        '   Lỗi trong quá trình nhập liệu
        cldDate2.DateTime = CType(cmbPeriodID.GetColumnValue("Date2", Today), Date)
        txtMemo2.Focus()

        ' EndCurrentEdit pushes any half-edited employee or item row into its table, so the
        ' row-count checks below and IsCheckDetail see it.
        BindingContext(List.EmpData).EndCurrentEdit()
        BindingContext(List.ItemData).EndCurrentEdit()
        ' A document needs at least one item row and at least one employee row. The message is
        ' shown on the action bar in Vietnamese and English.
        If dgvItem.RowCount <= 0 OrElse dgvEmp.RowCount <= 0 Then
            JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chấm công."
            JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        ' A shift list is required only when chkIsShift is checked.
        If chkIsShift.Checked Then
            If dgvShift.RowCount <= 0 Then
                JS_Msg.Msg1 = "Anh/Chị chưa nhập Danh sách ca."
                JS_Msg.Msg2 = "Please input detail"
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                Return False
            End If
        End If
        If Not IsCheckDetail() Then Return False

        Return True
    End Function
    ''' <summary>
    ''' Runs on every activation. It acts only when MenuAllow.EntryID holds a document ID and the
    ''' form is not adding or editing. It replaces the default period condition with MRowID =
    ''' EntryID, so only that document is found. Clearing EntryID afterwards stops the next
    ''' activation from repeating the jump.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim dtFindObj As New JS_Find With {.DataField = "MRowID", .DataFunc = "=", .DataValue = MenuAllow.EntryID}
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(dtFindObj)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        MenuAllow.EntryID = ""
    End Sub
#End Region

#Region "Grid Item's Function "
    ''' <summary>
    ''' HT.DataGet runs first because the column visibility below depends on iItemWork.
    ''' </summary>
    Private Sub GridItem()
        HT.DataGet()
        dgcItem.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID & "I"
            .BandGrid = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            ' iItemWork 1 hides the series columns and 2 hides the item columns; any other value
            ' shows both. The tools popup enables btnItem and btnSeries by the same rule.
            .Columns("SeriesID").Visible = Not (HT.iItemWork = 1)
            .Columns("SeriesName1").Visible = Not (HT.iItemWork = 1)
            .Columns("ItemID").Visible = Not (HT.iItemWork = 2)
            .Columns("ItemName1").Visible = Not (HT.iItemWork = 2)
        End With

        '   Nhóm sản phẩm chung
        Dim slkMachineID As New EM_slkMachine With {
            .SearchX = TryCast(dgvItem.Columns("MachineID").ColumnEdit, JS_SearchX),
			.Where = " WHERE ((IsCap=1) AND (IsLocked=0))"
		}
		slkMachineID.DataLoad()

		Dim slkSeriesID As New CL_slkItemSeries With {
            .SearchX = TryCast(dgvItem.Columns("SeriesID").ColumnEdit, JS_SearchX),
			.Where = " WHERE (IsLocked=0)"
		}
		slkSeriesID.DataLoad()

		Dim slkItemList As New CL_slkItemList With {
			.SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
		}
		' The item lookup is built in memory from JS_dtItem, keeping rows whose iItem is 0, 7, 8
		' or 9. JS_dtItem is also passed as the second argument of JS_Linq2Table. btnItem's dialog
		' narrows this to 0, 7 and 8.
		Dim dtLinq = From row In JS_dtItem Where {0, 7, 8, 9}.Contains(row.Field(Of Byte)("iItem")) Select row
		slkItemList.DataSet(JS_Data.JS_Linq2Table(dtLinq, JS_dtItem))


		Dim slkStepIDList As New CL_slkPMStep With {
			.SearchX = TryCast(dgvItem.Columns("StepID").ColumnEdit, JS_SearchX),
			.Where = " WHERE (IsLocked=0)"
		}
		slkStepIDList.DataLoad()

		Dim cmbUMIDList As New CL_cmbItemUM With {
			.ComboX = TryCast(dgvItem.Columns("UMID").ColumnEdit, JS_ComboX)
		}
		' Units come from a copy of JS_dtUnit.
		cmbUMIDList.DataSet(JS_dtUnit.Copy)
	End Sub
    ''' <summary>
    ''' Validates every item row, sets column and row errors for the grid to show, and returns False
    ''' when any row has an error. Otherwise the True assigned at the start stays as the result.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        ' Kiểm tra dòng chi tiết
        IsCheckDetail = True
        dgvItem.ErrorReset()
        ' AcceptChanges commits the table, so every row state is Unchanged from here on.
        List.ItemData.AcceptChanges()
        For Each oRow As DataRow In List.ItemData.Rows
            With oRow
                .ClearErrors()
                ' A row with neither a series nor an item counts as blank and is skipped without
                ' error.
                If JS_IsNull(.Item("SeriesID"), "").Equals("") AndAlso JS_IsNull(.Item("ItemID"), "").Equals("") Then
                    Continue For
                End If

                ' A row may name a series or an item, not both; both columns are flagged, and
                ' shown again if they were hidden.
                If Not JS_IsNull(.Item("SeriesID"), "").Equals("") AndAlso Not JS_IsNull(.Item("ItemID"), "").Equals("") Then
                    .SetColumnError("SeriesID", "Anh/Chị chỉ được nhập Dòng sản phẩm hoặc Sản phẩm")
                    .SetColumnError("ItemID", "Anh/Chị chỉ được nhập Dòng sản phẩm hoặc Sản phẩm")
                    dgvItem.Columns("SeriesID").Visible = True
                    dgvItem.Columns("ItemID").Visible = True
                End If


                If JS_IsNull(.Item("UMID"), "").Equals("") Then
                    .SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("UMID").Visible = True
                End If
                ' CheckText comes from the chosen step. When it is set, the row's item code must
                ' contain it, or the series code when there is no item. For example, CheckText
                ' "AB" accepts item "X-AB-1", but item "XY1" flags StepID.
                If Not oRow("CheckText").Equals("") Then
                    If JS_IsNull(oRow("ItemID"), "").Equals("") Then
                        If Not oRow("SeriesID").Contains(oRow("CheckText")) Then
                            oRow.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")
                            dgvItem.Columns("StepID").Visible = True
                        End If
                    Else
                        If Not oRow("ItemID").Contains(oRow("CheckText")) Then
                            oRow.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")
                            dgvItem.Columns("StepID").Visible = True
                        End If
                    End If
                End If
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        If List.ItemData.HasErrors Then Return False
    End Function
    ''' <summary>
    ''' In add or edit mode, copies display fields from the lookup row of whichever key column
    ''' changed. SeriesID fills the unit from UMID, ItemID from UMID1, and StepID overwrites the
    ''' unit only when the step has a non-empty UMID.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
		' Thay đổi giá trị chi tiết
		If iStatus <= 1 Then Exit Sub

		Dim oRow As DataRow = dgvItem.GetDataRow(e.RowHandle)
		If oRow Is Nothing Then Exit Sub

		' The empty Case lets the four key columns continue; any other column leaves at once.
		Select Case e.Column.Name
			Case "MachineID", "SeriesID", "ItemID", "StepID"
			Case Else
				Exit Sub
		End Select

		Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
		If SearchX Is Nothing Then Exit Sub
		Dim sKey As String = Convert.ToString(dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name))
		' When the typed key has no lookup row, the row's other fields keep their current values.
		Dim RowSeek As Object = SearchX.GetRowByKeyValue(sKey)
		If RowSeek Is Nothing Then Exit Sub

		Select Case e.Column.Name
			Case "MachineID"
				With oRow
					.Item("MachineName1") = RowSeek.Item("MachineName1")
				End With
			Case "SeriesID"
				With oRow
					.Item("SeriesName1") = RowSeek.Item("SeriesName1")
					.Item("UMID") = RowSeek.Item("UMID")
				End With
			Case "ItemID"
				With oRow
					.Item("ItemName1") = RowSeek.Item("ItemName1")
					.Item("UMID") = RowSeek.Item("UMID1")
				End With
			Case "StepID"
				With oRow
					.Item("StepName1") = RowSeek.Item("StepName1")
					.Item("CheckText") = RowSeek.Item("CheckText")
					If Not RowSeek.Item("UMID").Equals("") Then .Item("UMID") = RowSeek.Item("UMID")
				End With
		End Select
	End Sub
#End Region

#Region "Grid Emp's Function "
	''' <summary>
	''' The employee grid is editable in place with sorting off. StatusChanged later turns off
	''' adding rows, so employee rows come from btnEmp or the Excel import.
	''' </summary>
	Private Sub GridEmp()
		dgcEmp.Dock = DockStyle.Fill
		With New JS_BandLayout
			.GridID = MenuAllow.MenuID & "E"
			.BandGrid = dgvEmp
			.Layout()
		End With
		With dgvEmp
			.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
			.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
			.OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
			.OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
			.OptionsSelection.MultiSelect = True
			.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
			.OptionsCustomization.AllowSort = False
		End With
	End Sub
#End Region

#Region "Grid Shift's Function "
    ''' <summary>
    ''' The shift grid uses a plain grid layout, keyed by the menu ID plus S, rather than a band
    ''' layout. As with employees, StatusChanged disables adding rows, and rows come from btnShift.
    ''' </summary>
    Private Sub GridShift()
		dgcShift.Dock = DockStyle.Fill
		With New JS_GridLayout
			.GridID = MenuAllow.MenuID & "S"
			.GridView = dgvShift
			.Layout()
		End With
		With dgvShift
			.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
			.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
			.OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
			.OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
			.OptionsSelection.MultiSelect = True
			.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
			.OptionsCustomization.AllowSort = False
		End With
	End Sub
#End Region

#Region "Form's Functions"
	Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
		Thrilldown()
	End Sub

    ''' <summary>
    ''' Steps through every page of the three tab controls from last to first, so each page is
    ''' selected once and the first page of each control ends up selected.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For ic As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = ic
            Next
            For id As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = id
            Next
        Next
    End Sub

    ''' <summary>
    ''' Order matters here. List.MenuID is set before any load, and the grids and lookups are built
    ''' before the first search. DataBind runs after FindBarLoad, so the header controls attach to
    ''' ListBind once it holds the search result.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID

        GridList()
        GridItem()
        GridEmp()
		GridShift()

		ComboLoad()
		FindBarLoad()
		DataBind()
		' A zero width hides txtMRowID while keeping it on the form, where its TextChanged still
		' drives detail loading.
		txtMRowID.Width = 0


		' Adds a Copy item under the Add button. Its tag "Copy" is handled in
		' JS_ActionBar1_MenuClick.
		JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
	End Sub
#End Region

#Region "Custome's Event"
	''' <summary>
	''' Details reload on a row change only while browsing and while the document page is shown. On
	''' the list page, loading waits until the user switches pages.
	''' </summary>
	Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
		' Thay đổi giá trị Mã phiếu
		If iStatus > 1 Then Exit Sub
		If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
		DetailLoad()
	End Sub
	''' <summary>
	''' The list grid's filter works only on the list page while browsing. Opening the document page
	''' turns it off and, while browsing, loads the current details.
	''' </summary>
	Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
		' Thay đổi giá trị Tab
		Select Case tabList.SelectedTabPage.Name
			Case pageList.Name
				dgvList.ActiveFilterEnabled = (iStatus <= 1)
			Case pageDoc.Name
				dgvList.ActiveFilterEnabled = False
				If iStatus > 1 Then Exit Sub
				DetailLoad()
		End Select
	End Sub
	''' <summary>
	''' Any reload of the list returns the form to browse mode, or to the empty state when nothing
	''' was found.
	''' </summary>
	Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
		'   Thay đổi dữ liệu
		iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
	End Sub
	Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
		' Khi DoubleClick vào dữ liệu
		tabList.SelectedTabPage = pageDoc
	End Sub


	Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
		'	Khi click nút Tìm kiếm
		DataFind(JS_FindBar1.Where)
	End Sub


	''' <summary>
	''' Picking a department sets the branch from the department's BranchID column, or clears it
	''' when the column gives nothing.
	''' </summary>
	Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
		cmbBranchID.Text = CType(slkDepartID.GetColumnValue("BranchID", ""), String)
	End Sub
	''' <summary>
	''' An empty period puts the current date in both date controls. Otherwise they take the
	''' period's Date1 and Date2. ListWrite then copies the header into List.
	''' </summary>
	Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
		' Thay đổi giá trị Kỳ
		If cmbPeriodID.Text.Equals("") Then
			cldDate1.DateTime = JS_CurrentDate
			cldDate2.DateTime = JS_CurrentDate
		Else
			cldDate1.DateTime = CType(cmbPeriodID.GetColumnValue("Date1", Today), Date)
			cldDate2.DateTime = CType(cmbPeriodID.GetColumnValue("Date2", Today), Date)
		End If

		List.ListWrite()
	End Sub
	''' <summary>
	''' Header buttons work only while browsing. The "Task" tag opens the task panel with the
	''' department as EntryID; any other tag opens the entry panel for the current document.
	''' </summary>
	Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
		If iStatus <> 1 Then Exit Sub
		Select Case e.Button.Properties.Tag
			Case "Task"
				Dim objTask As New AP_clsTasks With {
					.IsRef = False,
					.MenuID = MenuAllow.MenuID,
					.MRowID = txtMRowID.Text,
					.EntryID = slkDepartID.Text
				}
				Func.AP_ShowTaskPanel(objTask)
			Case Else
				Dim PrtPara As New JS_ParaFR With {
					.MenuID = MenuAllow.MenuID,
					.OptionText = Text,
					.BranchID = cmbBranchID.Text,
					.MRowID = txtMRowID.Text,
					.SessionID = ""
				}
				Func.AP_ShowEntryPanel(PrtPara, tabList)
		End Select
	End Sub
#End Region

#Region "Action's Events"
    ''' <summary>
    ''' Shared by the Delete, Edit and Save before-handlers. It switches to the document page and
    ''' passes the mode, menu, document ID, branch and date to the action bar before ActionBarGet.
    ''' </summary>
    Private Sub SetActionBar()
        '   Chi tiết chứng từ
        tabList.SelectedTabPage = pageDoc
        List.MRowID = txtMRowID.Text



        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = List.MRowID
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = CType(cldDate2.DateTime, Date)
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' The filter is turned off before ListAdd, so the new row is not filtered out of view. iStatus
    ''' 2 marks add mode, and DetailLoad runs for the new row's ID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        '   Thêm mới chứng từ
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        '   Trước khi xóa
        SetActionBar()

    End Sub
    ''' <summary>
    ''' A "Deny" tag on the sender means the action bar refused the delete.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        '  Xóa chứng từ
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.MRowID = txtMRowID.Text

        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
            ' Keeps the cursor near the deleted row. With 5 rows and row 4 deleted, 4 remain, 4 is
            ' not less than 4, so it moves to the last row, index 3. Deleting row 1 stays at index
            ' 1, which is now the next row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' When rows remain, the new position updates txtMRowID and its handler reloads
            ' details; with none left, details are cleared directly.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        '   Trước khi sửa
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        '   Sửa chứng từ
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        List.ListEdit()
        iStatus = 3
    End Sub
    ''' <summary>
    ''' With one or no ticked rows, or from the document page, the current document is printed.
    ''' Otherwise sRowID stays empty and Func.ListPrt gets the grid with its ticked rows. The
    ''' session ID it returns is handed to ListPrint.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        '   In chứng từ
        Dim sRowID As String = ""
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then sRowID = txtMRowID.Text
        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, sRowID, "MRowID")
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        ' Trước khi ghi
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Each save gets a new session ID. Items, employees and shifts are written before the header,
    ''' and any False return stops the save in edit mode with the entered data kept.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        '   Ghi chứng từ
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            .MRowID = txtMRowID.Text

            If Not .ItemSave() Then Exit Sub
            If Not .EmpSave() Then Exit Sub
            If Not .ShiftSave() Then Exit Sub

            If .ListSave Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undoing an add removes the new row at the current position and sets the mode from how many
    ''' rows remain. Undoing an edit rejects the header changes and calls ListEdit again. Either way
    ''' DetailLoad reloads the details and drops unsaved detail edits.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        '   Hủy bỏ quá trình nhập liệu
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

        DetailLoad()
    End Sub
    ''' <summary>
    ''' Runs whenever the mode changes. The list grid and find bar are usable only when CanClose
    ''' allows it, and the detail grids are editable only in modes 2 and 3. Filters and sorting on
    ''' the detail grids are cleared on each change.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        '   Thay đổi tình trạng của nút
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        '   Lưới Chứng từ
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvEmp
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        With dgvShift
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With


        ' Focus goes to the department when adding and to the period when editing.
        Select Case iStatus
            Case 1
            Case 2
                slkDepartID.Focus()
            Case 3
                cmbPeriodID.Focus()
        End Select


	End Sub
	Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
		Select Case Sender.Tag
			Case "Copy"
				Copy()
		End Select
	End Sub
	''' <summary>
	''' The menu text names Ctrl+N; this handler checks only for the N key.
	''' </summary>
	Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
		If e.KeyCode = Keys.N Then Copy()
	End Sub
	''' <summary>
	''' Copying needs the Add right and browse mode. iStatus is set to 2 before ListCopy, so the
	''' copy is treated like a new document.
	''' </summary>
	Private Sub Copy()
		If Not JS_ActionBar1.AddEnable Then Exit Sub
		If iStatus <> 1 Then Exit Sub
		tabList.SelectedTabPage = pageDoc
		iStatus = 2
		List.ListCopy()
	End Sub
	''' <summary>
	''' Tool buttons are enabled only in add or edit mode. The item and series buttons follow
	''' iItemWork the same way as the item grid's columns.
	''' </summary>
	Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
		Select Case e.Button.Tag
			Case "Tool"
				flpTools.Options.CloseOnHidingOwner = False
				flpTools.Options.CloseOnOuterClick = True
				If flpTools.IsPopupOpen Then
					flpTools.HidePopup()
				Else
					flpTools.ShowPopup()
					btnExcel.Enabled = (iStatus > 1)
					btnItem.Enabled = (iStatus > 1) AndAlso HT.iItemWork <> 2
					btnSeries.Enabled = (iStatus > 1) AndAlso HT.iItemWork <> 1
					btnShift.Enabled = (iStatus > 1)
					btnEmp.Enabled = (iStatus > 1)
				End If
		End Select
	End Sub
    ''' <summary>
    ''' BefSave(1) makes sure branch, department and period are filled, because the branch and
    ''' department are passed to the employee dialog. The popup's outer-click closing is turned off
    ''' while the dialog is open and turned back on afterwards.
    ''' </summary>
    Private Sub btnEmp_Click(sender As Object, e As EventArgs) Handles btnEmp.Click
        '   Chọn nhân viên
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frmSelected As New HR_frmEmpMulti
        With frmSelected
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = slkDepartID.Text

            If .ShowDialog() = DialogResult.OK Then
                ' One new employee row is added for each picked employee.
                For i As Integer = 0 To .Listed.Count - 1
                    Dim oItem As DataRow = List.EmpNew()
                    oItem.Item("EmpRowID") = .Listed(i).EmpRowID
                    oItem.Item("EmpID") = .Listed(i).EmpID
                    oItem.Item("EmpName") = .Listed(i).EmpName
                Next
                tabDetail.SelectedTabPage = pageEmp
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Blank item rows are removed before and after the loop. Each chosen series code is set
    ''' through the grid on the last row, so dgvItem_CellValueChanged fills its name and unit from
    ''' the lookup.
    ''' </summary>
    Private Sub btnSeries_Click(sender As Object, e As EventArgs) Handles btnSeries.Click
		'   Chọn dòng sản phẩm
		If Not BefSave(1) Then Exit Sub
		flpTools.Options.CloseOnOuterClick = False
		Dim frmPrintList As New AP_frmPrintList
		With frmPrintList
			.Listed.FilterID = "CLID"
			.Listed.ListID = "CLID"
			.Listed.Except = "(IsLocked=0)"
			.Listed.IsMultiSelect = True

			If .ShowDialog() = DialogResult.OK Then
				List.ItemDelEmpty()
				For Each wRow As DataRow In .Listed.DataSaved.Rows
					List.ItemNew()
					dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "SeriesID", wRow("PrintID"))
				Next
				List.ItemDelEmpty()
			End If

		End With

		flpTools.Options.CloseOnOuterClick = True
	End Sub
	''' <summary>
	''' The dialog offers unlocked items with iItem 0, 7 or 8. Each chosen code goes into a new
	''' row's ItemID through the grid, so its name and unit are filled from the lookup.
	''' </summary>
	Private Sub btnItem_Click(sender As Object, e As EventArgs) Handles btnItem.Click
		' Chọn sản phẩm
		If Not BefSave(1) Then Exit Sub
		flpTools.Options.CloseOnOuterClick = False

		Dim frmSelected As New AP_frmItemMulti
		With frmSelected

			.List.ListID = "CLI"
			.List.FilterID = "CLI"
			.List.MenuID = "CLI"
			.List.Except = "((IsLocked=0) AND (iItem IN (0,7,8)))"

			If .ShowDialog() = DialogResult.OK Then
				Dim arrCode As List(Of String) = .SelectedList
				For i As Integer = 0 To arrCode.Count - 1
					List.ItemNew()
					dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", arrCode(i))
				Next
				List.ItemDelEmpty()
				tabDetail.SelectedTabPage = pageDetail
			End If
		End With

		flpTools.Options.CloseOnOuterClick = True

	End Sub
	''' <summary>
	''' Shift rows are filled directly in the table, with no grid event. JS_DelRow then drops rows
	''' whose ShiftID is empty.
	''' </summary>
	Private Sub btnShift_Click(sender As Object, e As EventArgs) Handles btnShift.Click
		'   Chọn ca làm việc
		If Not BefSave(1) Then Exit Sub
		flpTools.Options.CloseOnOuterClick = False
		Dim frmPrintList As New AP_frmPrintList
		With frmPrintList
			.Listed.ListID = "HT41"
			.Listed.FilterID = "HT41"
			.Listed.MenuID = "HT41"
			.Listed.Except = "((IsLocked=0) AND (iShift=1))"

			If .ShowDialog() = DialogResult.OK Then
				For Each wRow As DataRow In .Listed.DataSaved.Rows
					Dim oRow As DataRow = List.ShiftNew()
					oRow("ShiftID") = wRow("PrintID")
					oRow("ShiftName1") = wRow("PrintName")
				Next
				JS_Data.JS_DelRow(List.ShiftData, "ShiftID", "", 4)
				tabDetail.SelectedTabPage = pageShift
			End If
		End With
		flpTools.Options.CloseOnOuterClick = True
	End Sub
    ''' <summary>
    ''' After a successful Excel import from the find bar menu, the search runs again so the list
    ''' shows the imported documents.
    ''' </summary>
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                Dim frmImport As New HT_frmImport With {.MenuAllow = MenuAllow}
                If frmImport.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then JS_FindBar1.Find()
        End Select
    End Sub
    ''' <summary>
    ''' Uses the HT24D.xlsx template. ItemExcel and Emp_Excel fill the item and employee tables, and
    ''' the grids are pointed at them again. The wait form is shown while this runs.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        '   Nhận từ Excel
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frmExcel As New AP_ImportExcel With {.Excel = "HT24D.xlsx"}
        If frmExcel.ShowDialog() = DialogResult.OK Then
            JS_WaitFormShow()
            List.ItemExcel()
            List.Emp_Excel()
            dgcItem.DataSource = List.ItemData
            dgcEmp.DataSource = List.EmpData
            JS_WaitFormClose()
        End If
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region


End Class
