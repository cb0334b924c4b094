' Manages a header-and-detail document: a list grid of headers, a document tab whose controls are
' bound to the current header, and a detail grid with per-day columns. Me_Load prepares grids,
' lookups, the find bar and bindings. A find fills List through DataFind, and each header row
' change reloads the detail through the bound txtMRowID. Action bar events move iStatus between 0
' (empty list), 1 (browsing), 2 (adding) and 3 (editing), and saving goes through BefSave, then
' DetailSave, then ListSave. The shared List object holds the header binding, header table and
' detail table that every handler reads and writes.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.HR
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports System.ComponentModel
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports Welvotro.FR
Imports DevExpress.Utils

Public Class HT_frmItemHori

    ''' <summary>
    ''' Fills the ItemID lookup with the JS_dtItem rows whose iItem is 0, 7, 8 or 9. The AftRefresh
    ''' handler is attached only while IsShowed is False, so when IsShowed is True a refresh reloads
    ''' the data and returns before attaching the handler a second time.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim cls As New CL_slkItemList
        Dim sLook As JS_SearchX
        sLook = TryCast(dgvDetail.Columns("ItemID").ColumnEdit, JS_SearchX)
        cls.SearchX = sLook
        cls.DataSet(JS_Data.JS_Linq2Table((From row In JS_dtItem Where {0, 7, 8, 9}.Contains(row.Field(Of Byte)("iItem")) Select row), JS_dtItem))
        If IsShowed = True Then Exit Sub
        AddHandler sLook.AftRefresh, AddressOf Item_DataLoad
    End Sub
#Region "Chuẩn bị form"
    ''' <summary>
    ''' Restores the saved list layout under the menu ID and turns on checkbox row selection, which
    ''' ClickPrint reads to print several documents at once.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim cls As New JS_GridLayout
        With cls
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True

            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Starts the find bar with a default PeriodID Like JS_PeriodID filter and loads the saved
    ''' criteria for this menu before calling Find.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim cls As New JS_Find
        With cls
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .IsCustomImp = True

            .FindDefaultAdd(cls)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Loads the kind combo, the department lookup and the branch combo (unlocked branches only).
    ''' </summary>
    Private Sub ComboLoad()
        Dim cmb As New AP_cmbSystemList
        With cmb
            .Combo = cmbKindID
            .FilterID = "KindID"
            .DataLoad()
        End With

        Dim slk As New CL_slkDepartList
        With slk
            .IsAllow = True
            .Search = slkDepartID

            ' The lookup gets its own copy of JS_dtDepart, so anything it does to its table leaves
            ' the shared department table unchanged.
            .DataSet(JS_dtDepart.Copy)
        End With

        Dim cmb1 As New AD_cmbBranchList
        With cmb1
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds the header controls to the current List.ListBind row. The txtMRowID binding lets
    ''' txtMRowID_TextChanged reload the detail whenever the list position moves.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbKindID.DataBindings.Add(New Binding("Text", List.ListBind, "KindID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
#End Region
    Private Property List As New HT_clsItemHori
    ''' <summary>
    ''' Reloads the header list with the find bar's where clause and points both the list grid and
    ''' the action bar at the new binding source.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Loads the detail rows for the current MRowID. It does nothing until the form has been shown,
    ''' so binding events raised during load do not query detail data.
    ''' </summary>
    Private Sub DetailLoad()
        If IsShowed = False Then Exit Sub
        List.MRowID = txtMRowID.Text
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
#Region "Xử lý lưu"
    ''' <summary>
    ''' Validates the header and, unless _Step is 1, the detail too. Step 1 is used by the tool
    ''' buttons, which only need a valid header before they add detail rows. ListWrite runs first so
    ''' List holds the current control values.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' Or, not OrElse, evaluates all three calls, so every control is checked even after one
        ' fails.
        If JS_ErrorValidate(cmbBranchID, "") _
            Or JS_ErrorValidate(slkDepartID, "") _
            Or JS_ErrorValidate(cmbKindID, "") Then
            Return False
        End If
        'Kiểm tra 2 ngày phải cùng tháng
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 _
            Then
            With JS_Msg
                .Msg1 = "Từ ngày phải <= Đến ngày."
                .Msg2 = "From date must be less than To date"
            End With
            JS_ActionBar1.Msg = JS_Msg

            Return False
        ElseIf DateDiff(DateInterval.Month, cldDate1.DateTime, cldDate2.DateTime) <> 0 Then
            With JS_Msg
                .Msg1 = "Từ ngày - Đến ngày phải cùng 1 tháng."
                .Msg2 = "From date and To date must be the same month"
            End With
            JS_ActionBar1.Msg = JS_Msg

            Return False
        End If

        ' Returning here skips the detail checks, so tool buttons can run on a document that has
        ' no detail rows yet.
        If _Step = 1 Then Return True

        ' Moving focus away from the grid and ending the current edit on both tables pushes
        ' pending control and cell edits into the DataTables. Without this, the row count and
        ' IsCheckDetail could miss the last typed value.
        txtMemo2.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit()
        Me.BindingContext(List.DetailData).EndCurrentEdit()
        If dgvDetail.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        dgvDetail.ErrorReset()
        If Not IsCheckDetail() Then Return False
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Opens a document requested through MenuAllow.EntryID. This only happens while browsing or
    ''' when the list is empty, because adding or editing must not be interrupted. The default find
    ''' is replaced with MRowID = EntryID and run, and EntryID is then cleared, so later activations
    ''' do not repeat the search.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim cls As New JS_Find
        With cls
            .DataField = "MRowID"
            .DataFunc = "="
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(cls)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub
    ''' <summary>
    ''' The layout key has a "D" suffix so the detail layout is stored apart from the list layout.
    ''' iItemWork 1 hides the series columns and 2 hides the item columns; any other value shows
    ''' both.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim cls As New JS_GridLayout
        With cls
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False

            .IsCopyRight = True

            .Columns("SeriesID").Visible = (Me.HT.iItemWork <> 1)
            .Columns("SeriesName1").Visible = (Me.HT.iItemWork <> 1)

            .Columns("ItemID").Visible = (Me.HT.iItemWork <> 2)
            .Columns("ItemName1").Visible = (Me.HT.iItemWork <> 2)
        End With

        Dim slk As JS_SearchX
        slk = TryCast(dgvDetail.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim cls1 As New EM_slkMachine
        With cls1
            .SearchX = slk
            .Where = " WHERE ((IsCap=1) AND (IsLocked=0))"
            .DataLoad()
        End With

        slk = TryCast(dgvDetail.Columns("SeriesID").ColumnEdit, JS_SearchX)
        Dim cls3 As New CL_slkItemSeries
        With cls3
            .SearchX = slk
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        slk = TryCast(dgvDetail.Columns("StepID").ColumnEdit, JS_SearchX)
        Dim cls4 As New CL_slkPMStep
        With cls4
            .SearchX = slk
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmb2 As JS_ComboX
        ' The unit combo gets a copy of JS_dtUnit, so the shared unit table stays unchanged.
        cmb2 = TryCast(dgvDetail.Columns("UMID").ColumnEdit, JS_ComboX)
        Dim cls2 As New CL_cmbItemUM
        With cls2
            .ComboX = cmb2
            .DataSet(JS_dtUnit.Copy)
        End With
    End Sub
#Region "Check dột"
    ''' <summary>
    ''' Checks every detail row and marks errors on its cells. Each row needs exactly one of
    ''' SeriesID or ItemID, and it needs a UMID. When CheckText is set, the chosen code must contain
    ''' it. With CheckText "AB", ItemID "XAB1" passes and "XY1" marks StepID. A column holding an
    ''' error is made visible even if the layout hid it.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim IsOk As Boolean = True
        ' AcceptChanges is called before the loop, so the row states are committed whether or not
        ' the checks pass.
        List.DetailData.AcceptChanges()

        For Each row As DataRow In List.DetailData.Rows
            With row
                .ClearErrors()
                If JS_IsNull(.Item("SeriesID"), "").Equals("") Then
                    If JS_IsNull(.Item("ItemID"), "").Equals("") Then
                        .SetColumnError("SeriesID", "Anh/Chị phải nhập Dòng sản phẩm hoặc Sản phẩm")
                        .SetColumnError("ItemID", "Anh/Chị phải nhập Dòng sản phẩm hoặc Sản phẩm")

                        dgvDetail.Columns("SeriesID").Visible = True
                        dgvDetail.Columns("ItemID").Visible = True
                    End If
                End If

                If Not JS_IsNull(.Item("SeriesID"), "").Equals("") Then
                    If Not JS_IsNull(.Item("ItemID"), "").Equals("") Then
                        .SetColumnError("SeriesID", "Anh/Chị chỉ được nhập Dòng sản phẩm hoặc Sản phẩm")
                        .SetColumnError("ItemID", "Anh/Chị chỉ được nhập Dòng sản phẩm hoặc Sản phẩm")

                        dgvDetail.Columns("SeriesID").Visible = True
                        dgvDetail.Columns("ItemID").Visible = True
                    End If
                End If
                If JS_IsNull(.Item("UMID"), "").Equals("") Then
                    .SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("UMID").Visible = True
                End If

                ' SeriesID is compared only when ItemID is empty. The earlier checks have already
                ' flagged rows that have both or neither.
                If Not row.Item("CheckText").Equals("") Then
                    If JS_IsNull(row.Item("ItemID"), "").Equals("") Then
                        If Not row.Item("SeriesID").Contains(row.Item("CheckText")) Then
                            row.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")

                            dgvDetail.Columns("StepID").Visible = True
                        End If
                    Else
                        If Not row.Item("ItemID").Contains(row.Item("CheckText")) Then
                            row.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")

                            dgvDetail.Columns("StepID").Visible = True
                        End If
                    End If
                End If
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next

        ' DataTable.HasErrors is true when any row has a row or column error, so one bad row fails
        ' the whole check.
        If List.DetailData.HasErrors Then IsOk = False
        Return IsOk
    End Function
#End Region

    ''' <summary>
    ''' While adding or editing, a code picked in a lookup column copies the matching lookup row's
    ''' name and unit into the detail row. Items supply UMID1 as the unit. A step supplies CheckText
    ''' for IsCheckDetail and overrides the unit only when its own UMID is not empty.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim dr As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        ' A cleared cell leaves the copied name and unit as they were.
        If dr.Item(e.Column.Name) Is DBNull.Value Then Exit Sub
        Select Case e.Column.Name
            Case "MachineID", "SeriesID", "ItemID", "StepID"
                Dim sLook As JS_SearchX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If sLook Is Nothing Then Exit Sub

                Dim sVal As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim obj As Object = sLook.GetRowByKeyValue(sVal)
                If obj Is Nothing Then Exit Sub
                Select Case e.Column.Name
                    Case "MachineID"
                        With dr
                            .Item("MachineName1") = obj.Item("MachineName1")
                        End With
                    Case "SeriesID"
                        With dr
                            .Item("SeriesName1") = obj.Item("SeriesName1")
                            .Item("UMID") = obj.Item("UMID")
                        End With
                    Case "ItemID"
                        With dr
                            .Item("ItemName1") = obj.Item("ItemName1")
                            .Item("UMID") = obj.Item("UMID1")
                        End With
                    Case "StepID"
                        With dr
                            .Item("StepName1") = obj.Item("StepName1")
                            .Item("CheckText") = obj.Item("CheckText")
                            If Not obj.Item("UMID").Equals("") Then .Item("UMID") = obj.Item("UMID")
                        End With
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Day columns are named "Day" plus a two-digit day, so Substring(3, 2) of "Day07" gives 7.
    ''' With Date1 on the 5th and Date2 on the 20th, Day03 and Day25 cannot be edited. Comparing day
    ''' numbers alone works because BefSave keeps both dates in the same month.
    ''' </summary>
    Private Sub dgvDetail_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvDetail.ShowingEditor
        If dgvDetail.FocusedColumn.Name.StartsWith("Day") Then
            Dim d1 As Byte = DatePart(DateInterval.Day, cldDate1.DateTime)
            Dim d2 As Byte = DatePart(DateInterval.Day, cldDate2.DateTime)
            Dim v As Byte = CByte(dgvDetail.FocusedColumn.Name.Substring(3, 2))

            If v < d1 OrElse v > d2 Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shades the data cells of Day columns whose date, as given by HT_ColDay from the column name
    ''' and Date1, falls on a Sunday. Rows with negative handles are skipped.
    ''' </summary>
    Private Sub dgvDetail_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvDetail.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If Not e.Column.Name.StartsWith("Day") Then Exit Sub

        Dim d As Date = HT_ColDay(e.Column.Name, cldDate1.DateTime)
        If DatePart(DateInterval.Weekday, d) = 1 Then 'Chủ nhật
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub

    ''' <summary>
    ''' Runs on every activation, so a document requested while the form was already open is still
    ''' found.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Steps through every page of the three tab controls from last to first, which leaves page 0
    ''' selected in each. Because tabList passes through pageDoc, its page-change handler runs on
    ''' the way.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        For k As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = k
            For k1 As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = k1
            Next
            For k1 As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Order matters. HT.DataGet must run before GridDetail, which reads iItemWork. GridDetail must
    ''' run before Item_DataLoad, which takes the ItemID editor from dgvDetail. The find bar loads
    ''' the list before DataBind binds the header controls to List.ListBind.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        Me.HT.DataGet()
        GridList()
        GridDetail()
        Item_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' A width of 0 hides the key box while keeping its binding and TextChanged event working.
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Reloads the detail only while browsing and only when the document page is visible. Otherwise
    ''' list navigation would overwrite detail being edited or load data nobody sees.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub

    ''' <summary>
    ''' The list filter applies only while browsing. On the document page it is switched off, and
    ''' the detail is reloaded unless a document is being added or edited.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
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
    ''' 0 means the list is empty and 1 means browsing.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Choosing a department sets the branch from the department's BranchID column.
    ''' </summary>
    Private Sub slkDepartID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slkDepartID.TextChanged
        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")
    End Sub

    ''' <summary>
    ''' Works only while browsing. The "Task" button opens the task panel for the current document,
    ''' with the department as EntryID. Any other button opens the entry panel for it.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Dim ks As Object = e.Button.Properties.Tag
        Select Case ks
            Case "Task"
                Dim cls As New AP_clsTasks
                With cls
                    .IsRef = False
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = slkDepartID.Text
                End With
                AP_ShowTaskPanel(cls)
            Case Else
                Dim cls As New JS_ParaFR
                With cls
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    .SessionID = ""
                End With
                AP_ShowEntryPanel(cls, tabList)
        End Select
    End Sub
    ''' <summary>
    ''' After a successful Excel import, Find is called again so the list shows the imported
    ''' documents.
    ''' </summary>
    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                Dim frm As New HT_frmImport
                With frm
                    .MenuAllow = MenuAllow.Clone
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then JS_FindBar1.Find()
                End With
        End Select
    End Sub

#Region "Sukien actionbar"
    ''' <summary>
    ''' Runs before delete, edit and save. It shows the document page and gives the action bar the
    ''' current state, document key, branch and Date1 so it can decide what is allowed.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        List.MRowID = txtMRowID.Text

        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True

            With .Info
                .iSave = iStatus
                .Trans.TransID = MenuAllow.MenuID
                .MRowID = List.MRowID
                .BranchID = cmbBranchID.Text
                .DocumentDate = cldDate1.DateTime
            End With
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Adds a new header row, switches to adding, and loads the detail for the new row. The list
    ''' filter is turned off first, so the filter does not hide the new row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' After the delete succeeds, the row at the old position is removed from the binding and the
    ''' change is accepted. The position then stays where it was or moves to the last row. With
    ''' PositionOld 4 and four rows left, MoveLast selects index 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.MRowID = txtMRowID.Text
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' When the list is now empty, the detail is reloaded so the grid stops showing the
            ' deleted document's rows.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' A "Deny" tag leaves the state unchanged; otherwise the current header switches into edit
    ''' mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        List.ListEdit()
        iStatus = 3
    End Sub

    ''' <summary>
    ''' With at most one row ticked, or when on the document page, the current MRowID is passed.
    ''' Otherwise cls stays empty and ListPrt receives the list grid and the key field name.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim cls As String = ""
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then cls = txtMRowID.Text
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, cls, "MRowID")
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Runs the full check, then saves under a new SessionID. The detail is saved first, and a
    ''' failed detail save stops before the header is saved. A successful header save returns to
    ''' browsing and reloads the saved detail.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            .MRowID = txtMRowID.Text

            If Not .DetailSave Then Exit Sub
            If .ListSave Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undoing an add removes the new row and returns to browsing, or to 0 if nothing is left.
    ''' Undoing an edit rejects the pending header changes. Either way the detail is reloaded from
    ''' the stored data.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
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
    ''' Re-applies the grid and control state after each iStatus change. The list grid and find bar
    ''' follow CanClose. The detail grid is editable only while adding or editing, and its filter
    ''' and sort are cleared. Focus goes to the first field for adding or editing.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)

            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True

            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
            Case 2
                slkDepartID.Focus()
            Case 3
                cldDate1.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Call Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Call Copy()
    End Sub
#End Region

    ''' <summary>
    ''' Copies the current document into a new one. It needs Add to be allowed and the form to be
    ''' browsing. iStatus is set to 2 before ListCopy.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <> 1 Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub

    ''' <summary>
    ''' Toggles the tool popup. Its buttons are enabled only while adding or editing. Item and
    ''' series are further limited by iItemWork, matching the columns GridDetail shows.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case DirectCast(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    btnExcel.Enabled = iStatus > 1
                    btnItem.Enabled = iStatus > 1 AndAlso Not Me.HT.iItemWork = 2
                    btnSeries.Enabled = iStatus > 1 AndAlso Not Me.HT.iItemWork = 1
                    btnEmp.Enabled = iStatus > 1
                End If
        End Select
    End Sub
    ''' <summary>
    ''' After a header-only check, each employee picked in the dialog becomes a new detail row.
    ''' CloseOnOuterClick is off while the dialog is open, so clicking in the dialog does not close
    ''' the popup.
    ''' </summary>
    Private Sub btnEmp_Click(sender As Object, e As EventArgs) Handles btnEmp.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New HR_frmEmpMulti
        With frm
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = slkDepartID.Text
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                For k As Integer = 0 To .Listed.Count - 1
                    Dim dr As DataRow = List.DetailNew
                    dr.Item("EmpRowID") = .Listed(k).EmpRowID
                    dr.Item("EmpID") = .Listed(k).EmpID
                    dr.Item("EmpName") = .Listed(k).EmpName
                Next
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Picked item codes are written, under a fresh SessionID, to a selection list that is cleared
    ''' first, with the pick index as MRowID. The detail is then saved and rebuilt with
    ''' Detail_Get(True). The item picker offers unlocked items with iItem 0, 7 or 8.
    ''' </summary>
    Private Sub btnItem_Click(sender As Object, e As EventArgs) Handles btnItem.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemMulti
        With frm
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "((IsLocked=0) AND (iItem IN (0,7,8)))"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                List.SessionID = JS_NewID()

                Dim clsSL As New CZ_clsSelectedList
                With clsSL
                    .SessionID = List.SessionID
                    .MenuID = MenuAllow.MenuID
                    .DataDel()

                    Dim Lst As List(Of String) = frm.SelectedList
                    For k As Integer = 0 To Lst.Count - 1
                        .MRowID = k
                        .EntryID = Lst(k)
                        .DataAdd()
                    Next

                    If .DataSave Then
                        If List.DetailSave() Then
                            List.Detail_Get(True)
                            dgcDetail.DataSource = List.DetailData
                        End If
                    End If
                End With
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Works like the item button, but with series PrintID values. Each selection row gets a new ID
    ''' and the detail is rebuilt with Detail_Get(False).
    ''' </summary>
    Private Sub btnSeries_Click(sender As Object, e As EventArgs) Handles btnSeries.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmPrintList
        With frm
            .Listed.FilterID = "CLID"
            .Listed.ListID = "CLID"
            .Listed.Except = "(IsLocked=0)"
            .Listed.IsMultiSelect = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                List.SessionID = JS_NewID()

                Dim clsSL As New CZ_clsSelectedList
                With clsSL
                    .SessionID = List.SessionID
                    .MenuID = MenuAllow.MenuID
                    .DataDel()

                    For Each dr As DataRow In frm.Listed.DataSaved.Rows
                        .MRowID = JS_NewID()
                        .EntryID = dr.Item("PrintID")
                        .DataAdd()
                    Next

                    If .DataSave Then
                        If List.DetailSave() Then
                            List.Detail_Get(False)
                            dgcDetail.DataSource = List.DetailData
                        End If
                    End If
                End With
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Imports detail rows from the workbook named after the menu ID and shows a wait form while
    ''' Detail_Excel runs. The popup is closed afterwards.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_ImportExcel
        With frm
            .Excel = MenuAllow.MenuID & ".xlsx"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                JS_WaitFormShow()
                List.Detail_Excel()
                dgcDetail.DataSource = List.DetailData
                JS_WaitFormClose()
            End If
        End With
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Setup values read at load. GridDetail and the tool buttons use iItemWork.
    ''' </summary>
    Private Property HT As New HT_clsSetup
End Class
