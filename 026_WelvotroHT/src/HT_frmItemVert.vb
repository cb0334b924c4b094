' Maintains documents made of a header and a grid of detail rows. The header holds a branch, a
' department, a kind, a from-to date range inside one month, and memos. Each detail row holds an
' employee, a machine, a step, a unit, a work date and either a product series or a product. The
' header controls are bound to List.ListBind, so moving through the list grid shows the current
' document, and the change in txtMRowID reloads its detail rows. iStatus sets the mode: 0 for no
' documents, 1 for browsing, 2 for adding, 3 for editing. The action bar handlers move between
' these modes, and every save or tool button runs BefSave first.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.HR
Public Class HT_frmItemVert
    ''' <summary>
    ''' Holds the list and detail tables and does their load, save, copy and print work; every
    ''' handler below goes through this instance.
    ''' </summary>
    Private Property List As New HT_clsItemVert
    ''' <summary>
    ''' Setup values read once in Me_Load by HT.DataGet; iItemWork decides whether series or product
    ''' columns and tool buttons are offered.
    ''' </summary>
    Private Property HT As New AP.HT_clsSetup
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        ' Restores the saved column layout of the list grid under the menu id; the detail grid
        ' uses the same id with "D" appended.
        Dim oGrd As New JS_GridLayout With {.GridID = MenuAllow.MenuID, .GridView = dgvList}
        oGrd.Layout()
        oGrd = Nothing

        With dgvList
            ' Check-box row selection lets several documents be marked, which ClickPrint reads
            ' through GetSelectedRows.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.[False]
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
    End Sub
    Private Sub FindBarLoad()
        ' The default filter matches PeriodID against the current JS_PeriodID with Like, so the
        ' first search shows the current period's documents.
        Dim oFind As New JS_Find With {.DataField = "PeriodID", .DataFunc = "Like", .DataValue = JS_PeriodID}

        With JS_FindBar1
            .IsCustomImp = True
            .DockPanel = DockPanel1
            .FindDefaultAdd(oFind)
            ' IsLockNoneFind and the default filter are set before FindLoad and Find, so the first
            ' search already uses them.
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    Private Sub ComboLoad()
        With New AP_cmbSystemList With {.Combo = cmbKindID, .FilterID = "KindID"}
            .DataLoad()
        End With

        ' Departments come from a copy of JS_dtDepart, so changes made by this lookup do not reach
        ' the shared table.
        With New CL_slkDepartList With {.IsAllow = True, .Search = slkDepartID}
            .DataSet(JS_dtDepart.Copy)
        End With

        ' Only branches with IsLocked=0 are offered.
        With New AD_cmbBranchList With {.MenuID = MenuAllow.MenuID, .Combo = cmbBranchID, .IsAllow = True, .iMRP = 2, .Where = " WHERE (IsLocked=0)"}
            .DataLoad()
        End With
    End Sub
    Private Sub DataBind()
        ' Every header control binds to the same ListBind, so changing its Position refreshes all
        ' of them together, including the hidden txtMRowID that triggers DetailLoad.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbKindID.DataBindings.Add(New Binding("Text", List.ListBind, "KindID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    Private Sub DataFind(ByVal where As String)
        ' ListLoad refills the list table for the given filter, and then both the grid and the
        ' action bar are pointed at ListBind, so they share one current position.
        List.ListLoad(where)

        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DetailLoad()
        ' Skipped until the form has been shown; bindings fire TextChanged during Me_Load, before
        ' the detail grid is ready.
        If Not IsShowed Then Exit Sub

        ' The detail rows are fetched for the document whose MRowID is in the bound text box.
        List.MRowID = txtMRowID.Text
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
    ''' <summary>
    ''' _Step 1 checks only the header and is used by the tool buttons before they add detail rows.
    ''' Any other value also commits pending edits and checks every detail row, for a full save.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        ' ListWrite runs and iSave is set before validation, so List has the current mode even
        ' when this returns False.
        List.ListWrite()
        List.iSave = iStatus

        ' Or rather than OrElse is used so all three validations run and each empty control gets
        ' its own error mark.
        If JS_ErrorValidate(cmbBranchID) Or _
           JS_ErrorValidate(slkDepartID) Or _
           JS_ErrorValidate(cmbKindID) Then Return False

        ' A negative day difference means the to-date is earlier than the from-date, for example
        ' 10th to 5th gives -5.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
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
        ElseIf _Step = 1 Then
            Return True
        Else
            ' Focus moves off the detail grid and both binding contexts call EndCurrentEdit, so a
            ' cell or header value still being typed is written to the tables before the rows are
            ' counted and checked.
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
            ' Old grid error marks are cleared before IsCheckDetail sets new ones.
            dgvDetail.ErrorReset()
            If Not IsCheckDetail() Then Return False
        End If
        Return True
    End Function
    Private Sub Thrilldown()
        ' EntryID is a one-shot request to open a given document; it is cleared at the end so
        ' later activations do not search again.
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        ' A jump is not allowed while a document is being added or edited, since it would replace
        ' the list under the open edit.
        If iStatus > 1 Then Exit Sub

        Dim oFind As New JS_Find With {.DataField = "MRowID", .DataFunc = "=", .DataValue = MenuAllow.EntryID}

        With JS_FindBar1
            ' The default PeriodID filter is replaced by a single exact MRowID match.
            .FindDefaultClear()
            .FindDefaultAdd(oFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill

        Dim oGrd As New JS_GridLayout With {.GridID = MenuAllow.MenuID & "D", .GridView = dgvDetail}
        oGrd.Layout()
        oGrd = Nothing

        With dgvDetail
            ' Rows cannot be added or deleted in the grid itself; new rows come only from the tool
            ' buttons and Excel import.
            .OptionsBehavior.AllowAddRows = DefaultBoolean.[False]
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.[False]
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .IsCopyRight = True

            ' When iItemWork is 1 the series columns are hidden, and when it is 2 the product
            ' columns are hidden; any other value shows both pairs.
            .Columns("SeriesID").Visible = If(HT.iItemWork = 1, False, True)
            .Columns("SeriesName1").Visible = If(HT.iItemWork = 1, False, True)
            .Columns("ItemID").Visible = If(HT.iItemWork = 2, False, True)
            .Columns("ItemName1").Visible = If(HT.iItemWork = 2, False, True)
        End With

        ' Each lookup editor is taken from its grid column and filled by a loader class; TryCast
        ' yields Nothing if the column's editor is not a JS_SearchX.
        Dim objEmpID As JS_SearchX = TryCast(dgvDetail.Columns("EmpID").ColumnEdit, JS_SearchX)
        With New HR_slkEmp1List With {.IsAllow = True, .SearchX = objEmpID, .MenuID = MenuAllow.MenuID, .Where = " WHERE (IsLocked=0)"}
            .DataSet()
        End With

        Dim objMachineID As JS_SearchX = TryCast(dgvDetail.Columns("MachineID").ColumnEdit, JS_SearchX)
        With New EM_slkMachine With {.SearchX = objMachineID, .Where = " WHERE ((IsCap=1) AND (IsLocked=0))"}
            .DataLoad()
        End With

        Dim objSeriesID As JS_SearchX = TryCast(dgvDetail.Columns("SeriesID").ColumnEdit, JS_SearchX)
        With New CL_slkItemSeries With {.SearchX = objSeriesID, .Where = " WHERE (IsLocked=0)"}
            .DataLoad()
        End With

        With New CL_slkItemList
            Dim objItemID As JS_SearchX = TryCast(dgvDetail.Columns("ItemID").ColumnEdit, JS_SearchX)
            ' Only items whose iItem is 0, 7, 8 or 9 are offered; JS_Linq2Table turns the query
            ' back into a table shaped like JS_dtItem.
            Dim oRow = From row In JS_dtItem Where {0, 7, 8, 9}.Contains(row.Field(Of Byte)("iItem")) Select row
            .SearchX = objItemID
            .DataSet(JS_Data.JS_Linq2Table(oRow, JS_dtItem))
        End With

        Dim objStepID As JS_SearchX = TryCast(dgvDetail.Columns("StepID").ColumnEdit, JS_SearchX)
        With New CL_slkPMStep With {.SearchX = objStepID, .Where = " WHERE (IsLocked=0)"}
            .DataLoad()
        End With

        ' Units come from a copy of JS_dtUnit, like the departments in ComboLoad.
        Dim UMID As JS_ComboX = TryCast(dgvDetail.Columns("UMID").ColumnEdit, JS_ComboX)
        With New CL_cmbItemUM With {.ComboX = UMID}
            .DataSet(JS_dtUnit.Copy)
        End With
    End Sub
    ''' <summary>
    ''' Marks errors on each detail row and returns False if any row has one. Hidden columns that
    ''' hold an error are made visible so the user can see the mark.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim IsCheck As Boolean = True
        Dim cldDate As Date = cldDate1.DateTime
        Dim cldDate2 As Date = Me.cldDate2.DateTime

        ' Changes are accepted first so the row states are plain before errors are set; HasErrors
        ' below then reflects only this pass.
        List.DetailData.AcceptChanges()

        For Each oRow As DataRow In List.DetailData.Rows
            With oRow
                .ClearErrors()

                If .Item("EmpID").Equals("") Then
                    .SetColumnError("EmpID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("EmpID").Visible = True
                End If
                ' Each row needs exactly one of SeriesID or ItemID. Both empty fails here, and
                ' both filled fails in the next block.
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

                ' CheckText comes from the chosen step in CellValueChanged. The step is valid only
                ' if the product id, or the series id when no product is set, contains that text.
                ' For example, CheckText "AB" accepts ItemID "XAB01" and rejects "XC01".
                If Not oRow.Item("CheckText").Equals("") Then
                    If JS_IsNull(oRow.Item("ItemID"), "").Equals("") Then
                        If Not oRow.Item("SeriesID").Contains(oRow.Item("CheckText")) Then
                            oRow.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")
                            dgvDetail.Columns("StepID").Visible = True
                        End If
                    Else
                        If Not oRow.Item("ItemID").Contains(oRow.Item("CheckText")) Then
                            oRow.SetColumnError("StepID", "Ô (Cell) này nhập không đúng.")
                            dgvDetail.Columns("StepID").Visible = True
                        End If
                    End If
                End If

                If JS_IsNull(.Item("UMID"), "").Equals("") Then
                    .SetColumnError("UMID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("UMID").Visible = True
                End If

                'Ngay nhap
                If Not IsDate(oRow.Item("WorkDate")) Then
                    .SetColumnError("WorkDate", "Giá trị ngày nhập không đúng.")
                    dgvDetail.Columns("WorkDate").Visible = True
                Else
                    If DateDiff(DateInterval.Day, cldDate, CDate(.Item("WorkDate"))) < 0 Then
                        .SetColumnError("WorkDate", "Ngày chấm công phải nằm trong khoảng: " & cldDate.ToShortDateString & " - " & cldDate2.ToShortDateString)
                        dgvDetail.Columns("WorkDate").Visible = True
                    ElseIf DateDiff(DateInterval.Day, CDate(.Item("WorkDate")), cldDate2) < 0 Then
                        .SetColumnError("WorkDate", "Ngày chấm công phải nằm trong khoảng: " & cldDate.ToShortDateString & " - " & cldDate2.ToShortDateString)
                        dgvDetail.Columns("WorkDate").Visible = True
                    End If
                End If

                ' A row-level message is set as well, so the grid shows which rows hold flagged
                ' cells.
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        If List.DetailData.HasErrors Then IsCheck = False
        Return IsCheck
    End Function
    ''' <summary>
    ''' Fills name and unit fields of a detail row from the lookup row just picked; this only runs
    ''' while adding or editing.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim oRow As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        ' A cleared cell leaves the copied names as they were.
        If oRow.Item(e.Column.Name) Is DBNull.Value Then Exit Sub

        Select Case e.Column.Name
            Case "MachineID", "SeriesID", "ItemID", "StepID", "EmpID"
                Dim ObjSearchX As JS_SearchX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If ObjSearchX Is Nothing Then Exit Sub

                Dim FieldID As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' The picked key is resolved through the same search editor used in the grid, so
                ' the copied values come from the lookup's own data.
                Dim oRowData As Object = ObjSearchX.GetRowByKeyValue(FieldID)
                If oRowData Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "MachineID"
                        With oRow
                            .Item("MachineName1") = oRowData.Item("MachineName1")
                        End With

                    Case "SeriesID"
                        With oRow
                            .Item("SeriesName1") = oRowData.Item("SeriesName1")
                            .Item("UMID") = oRowData.Item("UMID")
                        End With

                    Case "ItemID"
                        With oRow
                            .Item("ItemName1") = oRowData.Item("ItemName1")
                            ' A product supplies its unit from UMID1, while a series supplies it
                            ' from UMID.
                            .Item("UMID") = oRowData.Item("UMID1")
                        End With

                    Case "StepID"
                        With oRow
                            .Item("StepName1") = oRowData.Item("StepName1")
                            ' CheckText is stored here for IsCheckDetail. The step's unit replaces
                            ' the row's unit only when the step has one.
                            .Item("CheckText") = oRowData.Item("CheckText")
                            If Not oRowData.Item("UMID").Equals("") Then
                                .Item("UMID") = oRowData.Item("UMID")
                            End If
                        End With

                    Case "EmpID"
                        With oRow
                            .Item("EmpRowID") = oRowData.Item("EmpRowID")
                            .Item("EmpName") = oRowData.Item("EmpName")
                        End With
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Day columns are named "Day" plus a two-digit day number. Editing is blocked outside the
    ''' header range: from the 3rd to the 20th, column "Day21" gives 21 &gt; 20 and is cancelled.
    ''' </summary>
    Private Sub dgvDetail_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgvDetail.ShowingEditor
        If dgvDetail.FocusedColumn.Name.StartsWith("Day") Then
            Dim iMin As Byte = 0
            Dim iMax As Byte = 0
            Dim iSet As Byte = 0

            iMin = DatePart(DateInterval.Day, cldDate1.DateTime)
            iMax = DatePart(DateInterval.Day, cldDate2.DateTime)
            iSet = CByte(dgvDetail.FocusedColumn.Name.Substring(3, 2))

            If iSet < iMin OrElse iSet > iMax Then e.Cancel = True
        End If
    End Sub
    Private Sub dgvDetail_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvDetail.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If Not e.Column.Name.StartsWith("Day") Then Exit Sub

        ' With the default first day of week, DatePart Weekday returns 1 for Sunday. Day columns
        ' whose date, as returned by HT_ColDay for the column and the from-date, is a Sunday are
        ' shaded.
        Dim dDate = HT_ColDay(e.Column.Name, cldDate1.DateTime)
        If DatePart(DateInterval.Weekday, dDate) = 1 Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub
    Private Sub Me_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so a jump request left in MenuAllow.EntryID is picked up even
        ' when the form is already open.
        Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Selects every page of each tab control from last to first. Each page is shown once, and
        ' the first page of each control is left selected.
        Dim iCount As Integer = tabList.TabPages.Count - 1

        For i As Integer = iCount To 0 Step -1
            tabList.SelectedTabPageIndex = i

            Dim iCount1 As Integer = tabCommon.TabPages.Count - 1
            For i1 As Integer = iCount1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = i1
            Next

            Dim iCount2 As Integer = tabDetail.TabPages.Count - 1
            For i2 As Integer = iCount2 To 0 Step -1
                tabDetail.SelectedTabPageIndex = i2
            Next
        Next
    End Sub
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Order matters: the setup must be read before GridDetail, which uses iItemWork. Grids and
        ' combos are set up before the find bar searches and before DataBind attaches the
        ' bindings.
        List.MenuID = MenuAllow.MenuID

        HT.DataGet()

        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the key box while keeping its binding and TextChanged event working.
        txtMRowID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub txtMRowID_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMRowID.TextChanged
        ' Detail rows reload on list navigation only while browsing and only when the document
        ' page is open. Otherwise tabList_SelectedPageChanged loads them on arrival.
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        DetailLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list grid filter applies only while browsing or when the list is empty, and
                ' is turned off on the document page.
                dgvList.ActiveFilterEnabled = iStatus <= 1

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As System.Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Sets the mode after each reload: 1 if the search returned documents, 0 if none.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
        ' Picking a department sets the branch to that department's BranchID.
        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID")
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Task and entry panels open only while browsing a saved document.
        If Not iStatus = 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim oTask As New AP_clsTasks With {.IsRef = False, .MenuID = MenuAllow.MenuID, .MRowID = txtMRowID.Text, .EntryID = ""}
                Func.AP_ShowTaskPanel(oTask)

            Case Else
                Dim oPara As New JS_ParaFR With {.MenuID = MenuAllow.MenuID, .OptionText = Me.Text, .BranchID = cmbBranchID.Text, .MRowID = txtMRowID.Text, .SessionID = ""}
                Func.AP_ShowEntryPanel(oPara, tabList)
        End Select
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                Dim oFrm As New HT_frmImport With {.MenuAllow = MenuAllow}
                ' After a successful Excel import the current search runs again to show the new
                ' documents.
                If oFrm.ShowDialog(Me) = DialogResult.OK Then JS_FindBar1.Find()
                oFrm = Nothing
        End Select
    End Sub
    'JS_ActionBar1
    Private Sub SetActionBar()
        ' Called before delete, edit and save so the action bar's rights check sees the current
        ' document, branch, date and mode.
        tabList.SelectedTabPage = pageDoc

        List.MRowID = txtMRowID.Text
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = List.MRowID
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDate1.DateTime
            .ActionBarGet()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' ListAdd adds the new row, then mode 2 and DetailLoad give it an empty detail grid.
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The action bar sets Tag to "Deny" when the rights check in SetActionBar refuses the
        ' action.
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.MRowID = txtMRowID.Text
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' The position returns to the deleted row's index, or to the last row if that index is
            ' now past the end. With 5 rows, deleting index 4 leaves 4 rows, so MoveLast selects
            ' index 3.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' When the last document is gone, the detail grid is cleared here, because no position
            ' change remains to trigger it.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        List.ListEdit()
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim sMRowID As String = ""
        ' The current document id is passed only when at most one list row is checked or the
        ' document page is open. With several rows checked on the list page, an empty id goes with
        ' the grid.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then sMRowID = txtMRowID.Text

        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, sMRowID, "MRowID")
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' The header and all detail rows must validate, the detail must save, and only then the
        ' header. A failure at any step leaves the form in its current mode.
        If Not BefSave(0) Then Exit Sub

        With List
            ' A new session id is taken for each save and passed to List before DetailSave.
            .SessionID = JS_NewID()
            .MRowID = txtMRowID.Text
            If Not .DetailSave Then Exit Sub

            If .ListSave Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the unsaved row at the current position; the mode becomes 0
            ' if no documents remain and 1 otherwise.
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If Not List.ListCount >= 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If

            Case 3
                ' Undoing an edit discards the table's pending changes and calls ListEdit again
                ' before returning to browse mode.
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()

        ' The list grid and find bar are enabled or disabled together with CanClose, so the
        ' document cannot be switched in the middle of an edit.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgvDetail
            ' The detail grid is editable only in modes 2 and 3; its filter and sorting are reset
            ' on every mode change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DefaultBoolean.[False]
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.[False]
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
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Copying is only allowed from browse mode with the add right. The mode is set to 2 before
    ''' ListCopy, and txtMRowID_TextChanged skips reloading the detail while the copy is being made.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If Not iStatus = 1 Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        iStatus = 2

        List.ListCopy()
    End Sub
    'tabDetail
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    ' Tool buttons work only while adding or editing. The product button is hidden
                    ' when iItemWork is 2, and the series button when it is 1, matching the
                    ' columns hidden in GridDetail.
                    btnExcel.Enabled = iStatus > 1
                    btnItem.Enabled = iStatus > 1 AndAlso HT.iItemWork <> 2
                    btnSeries.Enabled = iStatus > 1 AndAlso HT.iItemWork <> 1
                    btnEmp.Enabled = iStatus > 1
                End If
        End Select
    End Sub
    'btnTool
    Private Sub btnEmp_Click(sender As Object, e As EventArgs) Handles btnEmp.Click
        ' The header must be valid first because the new rows are created under the current branch
        ' and department.
        If Not BefSave(1) Then Exit Sub
        ' The popup must stay open while the modal picker is up, or a click in the dialog would
        ' close it; it is restored afterwards.
        flpTools.Options.CloseOnOuterClick = False
        Dim oFrm As New HR_frmEmpMulti With {.MenuAllow = MenuAllow.Clone, .BranchID = cmbBranchID.Text, .DepartID = slkDepartID.Text}
        If oFrm.ShowDialog = DialogResult.OK Then
            For i As Integer = 0 To oFrm.Listed.Count - 1
                ' One detail row is added for each employee picked, with only the employee fields
                ' filled in.
                Dim oRowNew As DataRow = List.DetailNew
                With oRowNew
                    .Item("EmpRowID") = oFrm.Listed(i).EmpRowID
                    .Item("EmpID") = oFrm.Listed(i).EmpID
                    .Item("EmpName") = oFrm.Listed(i).EmpName
                End With
            Next
        End If
        oFrm.Dispose()
        oFrm = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnItem_Click(sender As Object, e As EventArgs) Handles btnItem.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim oFrm As New AP_frmItemMulti
        oFrm.List.ListID = "CLI"
        oFrm.List.FilterID = "CLI"
        oFrm.List.MenuID = "CLI"
        oFrm.List.Except = "((IsLocked=0) AND (iItem IN (0,7,8)))"
        If oFrm.ShowDialog = DialogResult.OK Then
            ' The picked ids go through a selection table under a new session: DataDel is called,
            ' then one entry per id is added with its index as MRowID. After DataSave and
            ' DetailSave, Detail_Get rebuilds the detail rows from it.
            List.SessionID = JS_NewID()
            With New AP.CZ_clsSelectedList With {.SessionID = List.SessionID, .MenuID = MenuAllow.MenuID}
                .DataDel()
                Dim oStep As List(Of String) = oFrm.SelectedList
                For i As Integer = 0 To oStep.Count - 1
                    .MRowID = i
                    .EntryID = oStep(i)
                    .DataAdd()
                Next
                If .DataSave Then
                    If List.DetailSave Then
                        List.Detail_Get(True)
                        dgcDetail.DataSource = List.DetailData
                    End If
                End If
            End With
        End If
        oFrm = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnSeries_Click(sender As Object, e As EventArgs) Handles btnSeries.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim oFrm As New AP_frmPrintList
        oFrm.Listed.FilterID = "CLID"
        oFrm.Listed.ListID = "CLID"
        oFrm.Listed.Except = "(IsLocked=0)"
        oFrm.Listed.IsMultiSelect = True
        If oFrm.ShowDialog = DialogResult.OK Then
            List.SessionID = JS_NewID()
            With New AP.CZ_clsSelectedList With {.SessionID = List.SessionID, .MenuID = MenuAllow.MenuID}
                .DataDel()
                For Each row As DataRow In oFrm.Listed.DataSaved.Rows
                    ' Series rows get a fresh id each as MRowID, rather than an index, and
                    ' Detail_Get(False) is used in place of the product path's Detail_Get(True).
                    .MRowID = JS_NewID()
                    .EntryID = row.Item("PrintID")
                    .DataAdd()
                Next

                If .DataSave Then
                    If List.DetailSave Then
                        List.Detail_Get(False)
                        dgcDetail.DataSource = List.DetailData
                    End If
                End If
            End With
        End If
        oFrm = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' The import expects a workbook named after the menu id; on OK, Detail_Excel fills the
        ' detail rows while the wait form is shown.
        Dim ofrm As New AP_ImportExcel With {.Excel = MenuAllow.MenuID & ".xlsx"}
        If ofrm.ShowDialog = DialogResult.OK Then
            JS_WaitFormShow()
            List.Detail_Excel()
            dgcDetail.DataSource = List.DetailData
            JS_WaitFormClose()
        End If
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
